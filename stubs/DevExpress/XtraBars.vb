' Stand-in for DevExpress's XtraBars toolbars, not the real product: each bar shows as a WinForms
' ToolStrip in the dock control of its side, with a button for each of its item links.
Imports System.ComponentModel

Namespace DevExpress.XtraBars

    Public Enum BarDockStyle
        Top = DockStyle.Top
        Bottom = DockStyle.Bottom
    End Enum

    Public Enum BarCanDockStyle
        Bottom
    End Enum

    Public Enum BarItemPaintStyle
        Standard
        CaptionGlyph
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs
        Public ReadOnly Item As BarItem

        Public Sub New(ByVal Item As BarItem)
            Me.Item = Item
        End Sub
    End Class

    Public Class BarItem
        Public Caption, Name As String
        Public Glyph, LargeGlyph As Image
        Public Id As Integer
        Public PaintStyle As BarItemPaintStyle
        Public Event ItemClick(ByVal sender As Object, ByVal e As ItemClickEventArgs)

        Friend Sub PerformClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem
    End Class

    Public Class LinkPersistInfo
        Public ReadOnly Item As BarItem

        Public Sub New(ByVal Item As BarItem)
            Me.Item = Item
        End Sub
    End Class

    Public Class BarOptions
        Public AllowQuickCustomization, DisableClose, DisableCustomization, DrawBorder, DrawDragBorder, MultiLine, UseWholeRow As Boolean
    End Class

    Public Class Bar
        Public BarName, Text As String
        Public DockCol, DockRow As Integer
        Public DockStyle As BarDockStyle
        Public CanDockStyle As BarCanDockStyle
        Public ReadOnly LinksPersistInfo As New List(Of LinkPersistInfo)
        Public ReadOnly OptionsBar As New BarOptions()
    End Class

    Public Class BarDockControl
        Inherits Control
    End Class

    Public Class BarManager
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Bars As New List(Of Bar)
        Public ReadOnly Items As New List(Of BarItem)
        Public ReadOnly DockControls As New List(Of BarDockControl)
        Public Form As Control
        Public MainMenu, StatusBar As Bar
        Public MaxItemId As Integer
        Public AllowMoveBarOnToolbar, AllowQuickCustomization, AllowShowToolbarsPopup As Boolean

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>
        ''' Once the designer has set everything, shows each bar as a tool strip in the dock control
        ''' of its side. Standard paints a glyph alone where there is one; CaptionGlyph paints both.
        ''' </summary>
        Private Sub EndInit() Implements ISupportInitialize.EndInit
            For Each Bar As Bar In Bars
                Dim Strip As New ToolStrip() With {.Dock = DockStyle.Fill, .GripStyle = ToolStripGripStyle.Hidden, .Text = Bar.Text}
                For Each Link As LinkPersistInfo In Bar.LinksPersistInfo
                    Dim Item As BarItem = Link.Item
                    Dim Button As New ToolStripButton(Item.Caption, Item.Glyph, Sub() Item.PerformClick())
                    If Item.PaintStyle = BarItemPaintStyle.Standard AndAlso Item.Glyph IsNot Nothing Then Button.DisplayStyle = ToolStripItemDisplayStyle.Image
                    Strip.Items.Add(Button)
                Next
                ' Every bar's strip goes into the one dock control of its side and fills it.
                ' DockRow, DockCol, CanDockStyle and the OptionsBar flags are never read here,
                ' whereas the real BarManager lays bars out by them.
                DockControls.Find(Function(Dock) Dock.Dock = CType(Bar.DockStyle, DockStyle)).Controls.Add(Strip)
            Next
        End Sub
    End Class
End Namespace
