' Shared helpers of the add-in: the item and data type enums, error reporting, and the builders that
' turn a catalogue element into a clsAtribut and a clsAtribut into a tree node.
Imports System.Xml

Module Functions

    Enum eItemType
        Group
        Item
    End Enum

    Enum eDataType
        Text
        [Date]
        Time
        Numeric
    End Enum

    ''' <summary>
    ''' Shows the error to the user in a message box.
    ''' </summary>
    Sub Message(ByVal ex As Exception)
        MsgBox(ex.Message, MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Name is the element's name; each attribute present fills the field of its name, and an absent
    ''' one leaves the field's default. Type and DataType take a name or a number. With a parent,
    ''' ParentPrefix is the parent's Prefix, and InheritPrefix puts it before the element's own.
    ''' </summary>
    Function CreateAtribut(ByVal node As XmlNode, Optional ByVal ParentAtribut As clsAtribut = Nothing) As clsAtribut
        Dim Atribut As New clsAtribut()
        Atribut.Name = node.Name
        For Each attr As XmlAttribute In node.Attributes
            Select Case attr.Name
                Case "Text" : Atribut.Text = attr.Value
                Case "Type" : Atribut.Type = [Enum].Parse(GetType(eItemType), attr.Value, True)
                Case "Tooltip" : Atribut.ToolTip = attr.Value
                Case "Visible" : Atribut.Visible = CBool(attr.Value)
                Case "Prefix" : Atribut.Prefix = attr.Value
                Case "InheritPrefix" : Atribut.InheritPrefix = CBool(attr.Value)
                Case "DataType" : Atribut.DataType = [Enum].Parse(GetType(eDataType), attr.Value, True)
                Case "DataLength" : Atribut.DataLength = CInt(attr.Value)
                Case "DecLength" : Atribut.DecLength = CInt(attr.Value)
                Case "Format" : Atribut.Format = attr.Value
            End Select
        Next
        If ParentAtribut IsNot Nothing Then
            Atribut.ParentPrefix = ParentAtribut.Prefix
            If Atribut.InheritPrefix Then Atribut.Prefix = ParentAtribut.Prefix & Atribut.Prefix
        End If
        Return Atribut
    End Function

    ''' <summary>
    ''' The node shows the attribute's Text, its ToolTip as tooltip, and carries the attribute in Tag.
    ''' </summary>
    Function CreateTreeNode(ByVal Atribut As clsAtribut) As TreeNode
        Dim Node As New TreeNode(Atribut.Text)
        Node.ToolTipText = Atribut.ToolTip
        Node.Tag = Atribut
        Return Node
    End Function
End Module
