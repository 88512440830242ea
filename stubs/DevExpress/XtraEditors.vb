' Stand-in for DevExpress's XtraEditors controls, not the real product: each is the WinForms control it
' derives from, and its Properties pass the designer's settings straight on to that control.
Imports System.ComponentModel
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        NoBorder = System.Windows.Forms.BorderStyle.None
    End Enum

    Public Enum PictureSizeMode
        Zoom = PictureBoxSizeMode.Zoom
    End Enum

    Public Enum TextEditStyles
        DisableTextEditor = ComboBoxStyle.DropDownList
    End Enum

    Public Enum ButtonPredefines
        Combo
    End Enum

    Public Class EditorButton
        Public ReadOnly Kind As ButtonPredefines

        Public Sub New(ByVal Kind As ButtonPredefines)
            Me.Kind = Kind
        End Sub
    End Class

    Public Class OpenLinkEventArgs
        Inherits EventArgs
    End Class
End Namespace

Namespace DevExpress.XtraEditors

    Public Class AppearanceOptions
        Public UseBackColor As Boolean
    End Class

    ''' <summary>Kept until the control is created, then applied to it.</summary>
    Public Class AppearanceObject
        Public BackColor As Color
        Public Font As Font
        Public ReadOnly Options As New AppearanceOptions()

        ''' <summary>
        ''' The settings are copied once, when the control is created, so later changes to the
        ''' Appearance do not show. Font is applied whenever it is set, whereas DevExpress also
        ''' requires Options.UseFont.
        ''' </summary>
        Friend Sub ApplyTo(ByVal Control As Control)
            If Options.UseBackColor Then Control.BackColor = BackColor
            If Font IsNot Nothing Then Control.Font = Font
        End Sub
    End Class

    Public Class XtraForm
        Inherits Form
        Public ReadOnly Appearance As New AppearanceObject()

        Protected Overrides Sub OnCreateControl()
            Appearance.ApplyTo(Me)
            MyBase.OnCreateControl()
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label
        Public ReadOnly Appearance As New AppearanceObject()

        Public Sub New()
            AutoSize = True
        End Sub

        Protected Overrides Sub OnCreateControl()
            Appearance.ApplyTo(Me)
            MyBase.OnCreateControl()
        End Sub
    End Class

    Public Class SimpleButton
        Inherits Button
    End Class

    Public Class GroupControl
        Inherits GroupBox
        Implements ISupportInitialize

        Private Sub Init() Implements ISupportInitialize.BeginInit, ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Shadows Property BorderStyle As BorderStyles
            Get
                Return CType(MyBase.BorderStyle, BorderStyles)
            End Get
            Set(ByVal value As BorderStyles)
                MyBase.BorderStyle = CType(value, System.Windows.Forms.BorderStyle)
            End Set
        End Property

        Private Sub Init() Implements ISupportInitialize.BeginInit, ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>An editor's Properties, acting on the control that owns them.</summary>
    Public Class RepositoryItem(Of TControl As Control)
        Implements ISupportInitialize
        Protected ReadOnly Owner As TControl

        Friend Sub New(ByVal Owner As TControl)
            Me.Owner = Owner
        End Sub

        Private Sub Init() Implements ISupportInitialize.BeginInit, ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem(Of PictureBox)
        ''' <summary>
        ''' These are only stored; nothing here reads them, unlike DevExpress's PictureEdit.
        ''' </summary>
        Public AllowFocused, [ReadOnly], ShowMenu As Boolean

        Friend Sub New(ByVal Owner As PictureBox)
            MyBase.New(Owner)
        End Sub

        Public Property BorderStyle As BorderStyles
            Get
                Return CType(Owner.BorderStyle, BorderStyles)
            End Get
            Set(ByVal value As BorderStyles)
                Owner.BorderStyle = CType(value, System.Windows.Forms.BorderStyle)
            End Set
        End Property

        Public Property SizeMode As PictureSizeMode
            Get
                Return CType(Owner.SizeMode, PictureSizeMode)
            End Get
            Set(ByVal value As PictureSizeMode)
                Owner.SizeMode = CType(value, PictureBoxSizeMode)
            End Set
        End Property
    End Class

    Public Class PictureEdit
        Inherits PictureBox
        Public ReadOnly Properties As New RepositoryItemPictureEdit(Me)

        Public Property EditValue As Object
            Get
                Return Image
            End Get
            Set(ByVal value As Object)
                ' Only an Image or Nothing casts here, whereas DevExpress's PictureEdit also
                ' accepts image bytes.
                Image = CType(value, Image)
            End Set
        End Property
    End Class

    Public Class RepositoryItemHyperLinkEdit
        Inherits RepositoryItem(Of LinkLabel)

        Friend Sub New(ByVal Owner As LinkLabel)
            MyBase.New(Owner)
        End Sub

        Public Property BorderStyle As BorderStyles
            Get
                Return CType(Owner.BorderStyle, BorderStyles)
            End Get
            Set(ByVal value As BorderStyles)
                Owner.BorderStyle = CType(value, System.Windows.Forms.BorderStyle)
            End Set
        End Property
    End Class

    ''' <summary>Shows EditValue as a link; a click on it raises OpenLink.</summary>
    Public Class HyperLinkEdit
        Inherits LinkLabel
        Public ReadOnly Properties As New RepositoryItemHyperLinkEdit(Me)
        Public Event OpenLink(ByVal sender As Object, ByVal e As OpenLinkEventArgs)

        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = CStr(value)
            End Set
        End Property

        Protected Overrides Sub OnLinkClicked(ByVal e As LinkLabelLinkClickedEventArgs)
            MyBase.OnLinkClicked(e)
            ' This only raises the event, whereas DevExpress's HyperLinkEdit also opens the link
            ' itself unless a handler sets Handled, which these arguments lack.
            RaiseEvent OpenLink(Me, New OpenLinkEventArgs())
        End Sub
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem(Of ComboBox)
        ''' <summary>
        ''' The list is only stored: the ComboBox shows its own drop-down button whatever it holds.
        ''' </summary>
        Public ReadOnly Buttons As New List(Of EditorButton)

        Friend Sub New(ByVal Owner As ComboBox)
            MyBase.New(Owner)
        End Sub

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return Owner.Items
            End Get
        End Property

        ''' <summary>DisableTextEditor lets the user pick from the list only.</summary>
        Public Property TextEditStyle As TextEditStyles
            Get
                Return CType(Owner.DropDownStyle, TextEditStyles)
            End Get
            Set(ByVal value As TextEditStyles)
                Owner.DropDownStyle = CType(value, ComboBoxStyle)
            End Set
        End Property
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox
        Public ReadOnly Properties As New RepositoryItemComboBox(Me)
    End Class
End Namespace
