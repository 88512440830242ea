' Reads a shared XML catalogue of fields, expands its IMPORTS elements into copies of the
' referenced groups, and builds a tree of groups and fields, with a combo box of top-level groups
' that filters the tree. Each tree node carries its clsAtribut in Tag, and that object links what
' the tree shows to what gets inserted. Picking a group rebuilds everything from disk through
' Reload, whose flag stops the combo changes made during loading from starting another reload. A
' double-click or the toolbar button inserts a Word text form field for the selected item at the
' cursor. The field is named from the item plus a number one higher than any found in matching
' bookmark names.
Imports System.Xml
Imports Word = Microsoft.Office.Interop.Word

Public Class frmMain

    ''' <summary>
    ''' Shows the about dialog modally, owned by this form; any error is reported through
    ''' Functions.Message.
    ''' </summary>
    Private Sub pb_about_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_about.ItemClick
        Try
            Dim frm As New frmAbout()
            frm.ShowDialog(Me)
        Catch ex As Exception
            Functions.Message(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The first load passes no group, so every visible top-level group is shown.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            Reload()
        Catch ex As Exception
            Functions.Message(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilt on every LoadXML call, so it always holds the folder of the most recent load.
    ''' </summary>
    Private ApplicationDataPath As String = ""
    ''' <summary>
    ''' True only while Reload runs; Grupa_SelectedIndexChanged checks it so that clearing and
    ''' refilling the combo inside LoadXML does not call Reload again.
    ''' </summary>
    Private _Reloading As Boolean = False

    ''' <summary>
    ''' LoadXML catches all of its own exceptions, so the flag is always reset afterwards.
    ''' </summary>
    Public Sub Reload(Optional ByVal sGrupa As String = "")
        _Reloading = True
        LoadXML(sGrupa)
        _Reloading = False
    End Sub

    ''' <summary>
    ''' sGrupa "" or "..." shows all groups; any other value keeps only the top-level group whose
    ''' Text equals it, although every group is still listed in the combo. If the file is missing,
    ''' or anything throws, the method exits silently and leaves whatever is already on screen.
    ''' </summary>
    Private Sub LoadXML(Optional ByVal sGrupa As String = "")
        Try
            ApplicationDataPath = System.Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            ApplicationDataPath = System.IO.Path.Combine(ApplicationDataPath, My.Application.Info.CompanyName)
            ApplicationDataPath = System.IO.Path.Combine(ApplicationDataPath, "BusinessUp")
            ApplicationDataPath = System.IO.Path.Combine(ApplicationDataPath, "ODV")
            ' The file lives under the common application data folder, e.g.
            ' ...\<CompanyName>\BusinessUp\ODV\officeeditor.xml, so all users of the machine share
            ' it.
            Dim sXMLPath As String = ApplicationDataPath & "\officeeditor.xml"
            Dim XmlDoc As New XmlDocument
            XmlDoc.XmlResolver = Nothing
            If (System.IO.File.Exists(sXMLPath)) Then

                XmlDoc.Load(sXMLPath)
                ' kreitaj import node

                Dim _TNode As TreeNode = Nothing
                Dim _At As clsAtribut = Nothing
                Dim x As XmlNode
                ' Imports are expanded before the tree and combo are cleared, so a malformed
                ' IMPORTS element throws to the catch below and leaves the previous tree intact.
                ReplaceImportTags(XmlDoc)
                T1.Nodes.Clear()
                Grupa.Properties.Items.Clear()
                Grupa.Properties.Items.Add("...")
                ' Selecting "..." here fires SelectedIndexChanged, which the _Reloading flag
                ' ignores.
                Grupa.SelectedIndex = 0
                ' Only the children of the document's first child node are read; top-level Item
                ' entries and invisible entries are skipped.
                For Each x In XmlDoc.ChildNodes(0).ChildNodes
                    _At = Functions.CreateAtribut(x)
                    If (_At.Visible) Then
                        Select Case _At.Type
                            Case Functions.eItemType.Group
                                Grupa.Properties.Items.Add(_At.Text)
                                If (sGrupa <> "") Then
                                    If (sGrupa <> "...") Then
                                        ' Skipping to SL still leaves this group in the combo, so
                                        ' the user can switch back to it.
                                        If (sGrupa <> _At.Text) Then GoTo SL ' ne prikazuj nista osim to sto je gurpa
                                    End If
                                End If
                                _TNode = Functions.CreateTreeNode(_At)
                                LoadXML2(x, _TNode, _At)
                                T1.Nodes.Add(_TNode)
                            Case Functions.eItemType.Item
                        End Select
                    End If
SL:
                Next
                ' Restores the chosen group as the combo text after the list has been refilled.
                If (sGrupa <> "") Then Grupa.Text = sGrupa
            Else
                Exit Sub
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Recursively adds every child of ParentNode under ParentTreeNode, passing the parent's
    ''' clsAtribut into CreateAtribut. Visibility is not checked at this level. An exception stops
    ''' the walk quietly and leaves the nodes added so far.
    ''' </summary>
    Sub LoadXML2(ByVal ParentNode As XmlNode, ByVal ParentTreeNode As TreeNode, Optional ByVal ParentAtribut As clsAtribut = Nothing)
        Try
            If (Not ParentNode.HasChildNodes) Then Exit Sub
            Dim _TreeNode As TreeNode = Nothing
            Dim _Atribut As clsAtribut = Nothing
            For Each node As XmlNode In ParentNode.ChildNodes
                _Atribut = Functions.CreateAtribut(node, ParentAtribut)
                _TreeNode = Functions.CreateTreeNode(_Atribut)
                Select Case _Atribut.Type
                    Case Functions.eItemType.Group
                        ' The subtree is filled before the node is attached to its parent.
                        LoadXML2(node, _TreeNode, _Atribut)
                        ParentTreeNode.Nodes.Add(_TreeNode)
                    Case Functions.eItemType.Item
                        ParentTreeNode.Nodes.Add(_TreeNode)
                End Select
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each IMPORTS element is replaced by a new element built by napraviNode. The new element is
    ''' appended as the parent's last child, so for children A, IMPORTS, B the result is A, B, new.
    ''' </summary>
    Private Sub ReplaceImportTags(ByRef Doc As System.Xml.XmlDocument)
        Dim Nodes As System.Xml.XmlNodeList = Doc.SelectNodes("//IMPORTS")
        Dim node As XmlNode
        For Each node In Nodes
            Dim rNode As XmlNode = napraviNode(Doc, node)
            Dim parent As XmlNode = node.ParentNode
            parent.RemoveChild(node)
            parent.AppendChild(rNode)
            Nodes = Doc.SelectNodes("//IMPORTS")
        Next
    End Sub

    ''' <summary>
    ''' Builds the replacement element, named by the value of the IMPORTS element's first attribute.
    ''' It copies the six listed attributes and deep-clones the children of the group named by Tag.
    ''' If any of those attributes is absent, or no group matches, the code throws a
    ''' NullReferenceException that reaches LoadXML's handler.
    ''' </summary>
    Private Function napraviNode(ByRef xmlDok As System.Xml.XmlDocument, ByRef impNode As XmlNode) As XmlNode
        Dim xmNodeStaro As Xml.XmlNode
        Dim xmNode As Xml.XmlNode
        ' gtav grupa tag
        xmNodeStaro = findNode(xmlDok, impNode.Attributes("Tag").Value) ' polje koje želimo importirat
        xmNode = xmlDok.CreateNode("element", impNode.Attributes(0).Value, "")
        ' popuni atribute
        addAttribut(xmlDok, xmNode, impNode.Attributes("Text").Name, impNode.Attributes("Text").Value)
        addAttribut(xmlDok, xmNode, impNode.Attributes("Type").Name, impNode.Attributes("Type").Value)
        addAttribut(xmlDok, xmNode, impNode.Attributes("Tooltip").Name, impNode.Attributes("Tooltip").Value)
        addAttribut(xmlDok, xmNode, impNode.Attributes("Visible").Name, impNode.Attributes("Visible").Value)
        addAttribut(xmlDok, xmNode, impNode.Attributes("Prefix").Name, impNode.Attributes("Prefix").Value)
        addAttribut(xmlDok, xmNode, impNode.Attributes("InheritPrefix").Name, impNode.Attributes("InheritPrefix").Value)
        ' clone
        Dim dijete As XmlNode
        For Each dijete In xmNodeStaro.ChildNodes
            xmNode.AppendChild(dijete.CloneNode(True))
        Next
        napraviNode = xmNode
    End Function

    ''' <summary>
    ''' Searches the whole document for elements whose name equals naziv and returns the first one
    ''' whose Type is "Group", or Nothing. A match that lacks a Type attribute throws.
    ''' </summary>
    Private Function findNode(ByRef xmlDok As System.Xml.XmlDocument, ByVal naziv As String, Optional ByVal arg As String = "") As XmlNode
        Dim vraceniNode As XmlNode = Nothing
        Dim xPath As String = "//" & naziv


        Dim nodes As System.Xml.XmlNodeList = xmlDok.SelectNodes(xPath)
        Dim n As XmlNode
        For Each n In nodes
            If n.Attributes("Type").Value = "Group" Then
                vraceniNode = n
                Exit For
            End If
        Next
        findNode = vraceniNode
    End Function

    ''' <summary>
    ''' SetNamedItem replaces an existing attribute of the same name rather than adding a duplicate.
    ''' </summary>
    Private Function addAttribut(ByVal xDoc As XmlDocument, ByVal currNode As XmlNode, _
    ByVal AttrName As String, ByVal AttrValue As String) As XmlNode
        Dim attr As XmlNode
        attr = xDoc.CreateAttribute(AttrName)
        attr.Value = AttrValue
        addAttribut = currNode.Attributes.SetNamedItem(attr)
    End Function


    Private Sub T1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles T1.DoubleClick
        UbaciAtribut()
    End Sub

    ''' <summary>
    ''' Moves the selection to the node under the mouse, so a double-click or the toolbar button
    ''' acts on the node just clicked. A click on empty space keeps the previous selection.
    ''' </summary>
    Private Sub T1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles T1.MouseClick
        Try

            Dim tn As TreeNode = T1.GetNodeAt(e.X, e.Y)
            If (tn Is Nothing) Then
                Exit Sub
            Else
                T1.SelectedNode = tn
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a text-input form field at the current selection, with a type, default text and
    ''' width taken from the attribute. Returns False only when an exception occurs; an unknown data
    ''' type shows a message but still returns True.
    ''' </summary>
    Friend Function AddFormField(ByVal Atribut As clsAtribut) As Boolean
        Try
            Dim FormField As Word.FormField

            ' E.g. if GetName returns "Kupac" and bookmarks Kupac1 and Kupac3 exist, the next
            ' number is 4 and the field is named Kupac4.
            Dim sName As String = Atribut.GetName() & Me.GetNewFormFieldNum(Atribut.GetName())
            Dim Range As Word.Range = Globals.ThisAddIn.Application.Selection.Range
            Select Case Atribut.DataType
                Case Functions.eDataType.Text
                    With Globals.ThisAddIn.Application

                        FormField = .ActiveDocument.FormFields.Add(Range, Word.WdFieldType.wdFieldFormTextInput)
                        With FormField
                            .Name = sName
                            .EntryMacro = ""
                            .ExitMacro = ""
                            .Enabled = True
                            .OwnHelp = False
                            .HelpText = ""
                            .OwnStatus = True
                            .StatusText = Atribut.Text
                            With .TextInput
                                ' The attribute's Text becomes the default content, and the status
                                ' bar shows the same Text.
                                .EditType(Word.WdTextFormFieldType.wdRegularText, Atribut.Text, "")
                                .Width = Atribut.DataLength
                            End With
                        End With

                        .Selection.MoveEnd()
                        .Selection.Start = .Selection.End()
                    End With

                Case Functions.eDataType.Date
                    With Globals.ThisAddIn.Application

                        FormField = .ActiveDocument.FormFields.Add(Range, Word.WdFieldType.wdFieldFormTextInput)
                        With FormField
                            .Name = sName
                            .EntryMacro = ""
                            .ExitMacro = ""
                            .Enabled = True
                            .OwnHelp = False
                            .HelpText = ""
                            .OwnStatus = True
                            .StatusText = Atribut.Text
                            With .TextInput
                                ' The default is the current date rendered with the attribute's
                                ' Format, and Word uses that same Format for later entries.
                                .EditType(Word.WdTextFormFieldType.wdDateText, Format(Now, Atribut.Format), Atribut.Format)
                                .Width = Atribut.DataLength
                            End With
                        End With

                        .Selection.MoveEnd()
                        .Selection.Start = .Selection.End()
                    End With

                Case Functions.eDataType.Time

                    With Globals.ThisAddIn.Application

                        FormField = .ActiveDocument.FormFields.Add(Range, Word.WdFieldType.wdFieldFormTextInput)
                        With FormField
                            .Name = sName
                            .EntryMacro = ""
                            .ExitMacro = ""
                            .Enabled = True
                            .OwnHelp = False
                            .HelpText = ""
                            .OwnStatus = True
                            .StatusText = Atribut.Text
                            With .TextInput
                                .EditType(Word.WdTextFormFieldType.wdDateText, Format(Now, Atribut.Format), Atribut.Format)
                                .Width = Atribut.DataLength
                            End With
                        End With

                        .Selection.MoveEnd()
                        .Selection.Start = .Selection.End()
                    End With

                Case Functions.eDataType.Numeric
                    With Globals.ThisAddIn.Application

                        FormField = .ActiveDocument.FormFields.Add(Range, Word.WdFieldType.wdFieldFormTextInput)
                        With FormField
                            .Name = sName
                            .EntryMacro = ""
                            .ExitMacro = ""
                            .Enabled = True
                            .OwnHelp = False
                            .HelpText = ""
                            .OwnStatus = True
                            .StatusText = Atribut.Text
                            With .TextInput
                                ' Width allows for the integer digits plus the decimal digits.
                                .EditType(Word.WdTextFormFieldType.wdNumberText, "0,00", Atribut.Format)
                                .Width = Atribut.DataLength + Atribut.DecLength
                            End With
                        End With

                        ' Word's default for MoveEnd is one character; setting Start to End then
                        ' collapses the selection, so the cursor ends up after the new field.
                        .Selection.MoveEnd()
                        .Selection.Start = .Selection.End()
                    End With
                Case Else
                    MsgBox("Ne postoji zadani tip polja (" & Atribut.DataType.ToString & ")!", MsgBoxStyle.Information)
            End Select

            Return True
        Catch ex As Exception
            MsgBox("Došlo je do greške kod izrade polja u dokumentu." & vbNewLine & Err.Description, MsgBoxStyle.Information)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Scans bookmarks, which carry the names of Word form fields, for names containing Name
    ''' without regard to case, and returns the largest number found in them plus one. An empty Name
    ''' matches every bookmark, and no match gives 1.
    ''' </summary>
    Friend Function GetNewFormFieldNum(Optional ByVal Name As String = "") As Integer
        Dim MaxNum As Integer = 0
        Dim iNum As Integer
        For Each bookmark As Object In Globals.ThisAddIn.Application.ActiveDocument.Bookmarks
            ' This is a substring match, so for Name "Adr" a bookmark "Adresa7" also counts.
            If (InStr(1, bookmark.Name, Name, CompareMethod.Text) > 0) Then
                iNum = VratiBroj(bookmark.Name)
                If (iNum > MaxNum) Then
                    MaxNum = iNum
                End If
            End If
        Next
        Return MaxNum + 1
    End Function

    ''' <summary>
    ''' Concatenates every digit in the string, wherever it sits, e.g. "A1B2" gives 12. A string
    ''' with no digits gives 0, and more digits than an Integer can hold makes CInt throw.
    ''' </summary>
    Private Function VratiBroj(ByVal mStr As String) As Integer
        Dim sRet As String = ""
        For i As Integer = 1 To Len(mStr)
            If (IsNumeric(Mid(mStr, i, 1))) Then sRet = sRet & Mid(mStr, i, 1)
        Next
        If (sRet = "") Then Return 0
        Return CInt(sRet)
    End Function

    ''' <summary>
    ''' Only a selected node whose Tag is a clsAtribut of type Item inserts a field. For a group,
    ''' Word is still activated, but the early exits for other cases skip that step.
    ''' </summary>
    Private Sub UbaciAtribut()
        Try
            If T1.SelectedNode Is Nothing Then
                Exit Sub
            Else
                Dim Node As System.Windows.Forms.TreeNode = T1.SelectedNode
                If Node.Tag Is Nothing OrElse Not (TypeOf (Node.Tag) Is clsAtribut) Then Exit Sub
                Dim Atribut As clsAtribut = DirectCast(Node.Tag, clsAtribut)
                If (Atribut.Type = Functions.eItemType.Item) Then
                    AddFormField(Atribut)
                End If
            End If
            ' Gives focus back to Word so the user can keep typing in the document.
            Globals.ThisAddIn.Application.Activate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Private Sub Grupa_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Grupa.SelectedIndexChanged
        Try
            ' Ignores the changes made while LoadXML refills the combo.
            If (_Reloading) Then Exit Sub
            ' Rereads the XML from disk and filters it by the chosen group; "..." shows all
            ' groups.
            Me.Reload(Grupa.Text)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub pb_ubaci_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles pb_ubaci.ItemClick
        UbaciAtribut()
    End Sub
End Class
