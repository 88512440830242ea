' Runs the add-in as Word does: ThisAddIn started on the Word stand-in, the frmMain its start opens,
' and the sample catalogue placed where LoadXML reads it.
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml
Imports Microsoft.VisualBasic.ApplicationServices
Imports OfficeEditor2010
Imports Xunit
Imports Word = Microsoft.Office.Interop.Word

''' <summary>
''' xUnit builds a new instance for each test, so the constructor and Dispose wrap every test: the
''' catalogue is removed before it and the earlier state is put back after it.
''' </summary>
Public Class AddInTests
    Implements IDisposable

    ' Without an entry assembly, as under the test host, My.Application.Info is the add-in's own.
    Private Shared ReadOnly Company As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData),
        New AssemblyInfo(If(Assembly.GetEntryAssembly(), GetType(frmMain).Assembly)).CompanyName)
    Private Shared ReadOnly Catalogue As String = Path.Combine(Company, "BusinessUp", "ODV", "officeeditor.xml")
    Private ReadOnly CompanyExisted As Boolean = Directory.Exists(Company)
    Private ReadOnly Original As Byte() = If(File.Exists(Catalogue), File.ReadAllBytes(Catalogue), Nothing)
    Private ReadOnly App As New Word.Application()
    Private Form As frmMain

    Public Sub New()
        ' Field initializers run before this body, so CompanyExisted and Original already hold the
        ' state from before the test when the catalogue is deleted.
        File.Delete(Catalogue)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The saved bytes are rewritten only if a catalogue existed before, and the company folder
        ' is removed only if this test created it.
        If Form IsNot Nothing Then Form.Close()
        File.Delete(Catalogue)
        If Original IsNot Nothing Then File.WriteAllBytes(Catalogue, Original)
        If Not CompanyExisted AndAlso Directory.Exists(Company) Then Directory.Delete(Company, True)
    End Sub

    ''' <summary>
    ''' With WithCatalogue False, the file the constructor deleted stays absent. File.Copy without
    ''' overwrite works because of that deletion.
    ''' </summary>
    Private Function Start(Optional ByVal WithCatalogue As Boolean = True) As frmMain
        If WithCatalogue Then
            Directory.CreateDirectory(Path.GetDirectoryName(Catalogue))
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "officeeditor.xml"), Catalogue)
        End If
        Call New ThisAddIn(App).Startup()
        ' Startup shows a new frmMain, which is the last one added to OpenForms.
        Form = Application.OpenForms.OfType(Of frmMain)().Last()
        Return Form
    End Function

    Private Shared Function Texts(ByVal Nodes As TreeNodeCollection) As String()
        Return Nodes.Cast(Of TreeNode)().Select(Function(Node) Node.Text).ToArray()
    End Function

    ''' <summary>Selects the node and presses the toolbar's "Ubaci polje u dokument".</summary>
    Private Sub Insert(ByVal Node As TreeNode)
        Form.T1.SelectedNode = Node
        ' The top dock control holds the first bar's strip, whose buttons follow the bar's link
        ' order, so Items(0) is the first link. PerformClick reaches that BarItem's ItemClick.
        DirectCast(Form.barDockControlTop.Controls(0), ToolStrip).Items(0).PerformClick()
    End Sub

    <Fact>
    Public Sub LoadsVisibleGroupsIntoTreeAndCombo()
        Dim frm As frmMain = Start()
        Assert.Equal({"Kupac", "Racun"}, Texts(frm.T1.Nodes))
        ' The combo lists "..." ahead of the group names.
        Assert.Equal({"...", "Kupac", "Racun"}, frm.Grupa.Properties.Items.Cast(Of String)())
        Assert.Equal({"Naziv kupca", "Adresa"}, Texts(frm.T1.Nodes(0).Nodes))
        Assert.Equal("Puni naziv kupca", frm.T1.Nodes(0).Nodes(0).ToolTipText)
    End Sub

    <Fact>
    Public Sub WithoutCatalogueTreeAndComboStayEmpty()
        Dim frm As frmMain = Start(False)
        Assert.Empty(frm.T1.Nodes)
        Assert.Empty(frm.Grupa.Properties.Items)
    End Sub

    <Fact>
    Public Sub ImportedGroupStandsLastWithItsItemsUnderTheNewPrefix()
        ' The imported group is the last child of the second top node, Racun.
        Dim Imported As TreeNode = Start().T1.Nodes(1).LastNode
        Assert.Equal("Primatelj", Imported.Text)
        Assert.Equal({"primNaziv", "primAdresa"}, Imported.Nodes.Cast(Of TreeNode)().Select(Function(Node) DirectCast(Node.Tag, clsAtribut).GetName()))
    End Sub

    <Fact>
    Public Sub PickingAGroupShowsItAloneAndDotsShowAll()
        Dim frm As frmMain = Start()
        ' Index 2 is "Racun", because index 0 is "...".
        frm.Grupa.SelectedIndex = 2
        Assert.Equal({"Racun"}, Texts(frm.T1.Nodes))
        Assert.Equal("Racun", frm.Grupa.Text)
        frm.Grupa.SelectedIndex = 0
        Assert.Equal({"Kupac", "Racun"}, Texts(frm.T1.Nodes))
    End Sub

    <Fact>
    Public Sub InsertsTheSelectedItemAsAFormFieldAndMovesPastIt()
        Dim frm As frmMain = Start()
        Dim Racun As TreeNode = frm.T1.Nodes(1)
        Insert(Racun)
        ' A group node is not an item, so inserting it adds no field.
        Assert.Empty(App.ActiveDocument.FormFields)
        Insert(frm.T1.Nodes(0).Nodes(0))
        Insert(Racun.Nodes(1))
        Insert(Racun.Nodes(3))
        Dim Fields As Word.FormFields = App.ActiveDocument.FormFields
        ' Each name is the item's prefixed name plus 1, the first free number in a document with
        ' no matching bookmarks. The fields stand in the order of insertion.
        Assert.Equal(Fields.Select(Function(Field) (Field.Name, Field.TextInput.Type, Field.TextInput.Default, Field.TextInput.Format, Field.TextInput.Width, Field.StatusText)),
            {("kupNaziv1", Word.WdTextFormFieldType.wdRegularText, "Naziv kupca", "", 40, "Naziv kupca"),
             ("racDatum1", Word.WdTextFormFieldType.wdDateText, Format(Now, "dd.MM.yyyy"), "dd.MM.yyyy", 10, "Datum racuna"),
             ("racIznos1", Word.WdTextFormFieldType.wdNumberText, "0,00", "#.##0,00", 12, "Iznos")})
        ' After three inserts, Start and End both sit at 3, just past the last field.
        Assert.Equal((3, 3), (App.Selection.Start, App.Selection.End))
    End Sub

    <Fact>
    Public Sub AboutBoxOpensWithItsPicture()
        Using About As New frmAbout()
            About.Show()
            Assert.IsAssignableFrom(Of Drawing.Image)(About.PictureEdit1.EditValue)
        End Using
    End Sub

    <Fact>
    Public Sub CreateAtributReadsNamesNumbersDefaultsAndTheParentPrefix()
        Dim Doc As New XmlDocument()
        ' A takes Type by number (1 is Item) and DataType by name without regard to case. B's
        ' DataType 7 is no defined member, yet Enum.Parse accepts the number. With InheritPrefix,
        ' B's Prefix becomes "g" & "b", so its name is "gbB".
        Doc.LoadXml("<G Type='Group' Prefix='g'><A Type='1' DataType='numeric' /><B Prefix='b' InheritPrefix='True' DataType='7' /></G>")
        Dim Group As clsAtribut = Functions.CreateAtribut(Doc.DocumentElement)
        Dim A As clsAtribut = Functions.CreateAtribut(Doc.DocumentElement.ChildNodes(0), Group)
        Dim B As clsAtribut = Functions.CreateAtribut(Doc.DocumentElement.ChildNodes(1), Group)
        ' The group has no parent, so its ParentPrefix stays Nothing. Visible defaults to True.
        Assert.Equal((Functions.eItemType.Group, True, "gG", CStr(Nothing)), (Group.Type, Group.Visible, Group.GetName(), Group.ParentPrefix))
        Assert.Equal((Functions.eItemType.Item, Functions.eDataType.Numeric, "g", "A", ""), (A.Type, A.DataType, A.ParentPrefix, A.GetName(), A.Format))
        Assert.Equal((Functions.eItemType.Item, 7, "g", "gbB", 0), (B.Type, CInt(B.DataType), B.ParentPrefix, B.GetName(), B.DataLength))
    End Sub

    <Fact>
    Public Sub NextFieldNumberIsOneAboveTheLargestInMatchingBookmarks()
        Dim frm As frmMain = Start(False)
        ' Each field goes in at the range start 0, so order does not matter here. "KUPNAZIV3"
        ' matches "kupNaziv" regardless of case, giving 3 + 1 = 4. "racBroj7" does not match, and
        ' "Nema" matches nothing, giving 1.
        For Each Name As String In {"kupNaziv1", "KUPNAZIV3", "racBroj7"}
            App.ActiveDocument.FormFields.Add(App.Selection.Range, Word.WdFieldType.wdFieldFormTextInput).Name = Name
        Next
        Assert.Equal(4, frm.GetNewFormFieldNum("kupNaziv"))
        Assert.Equal(1, frm.GetNewFormFieldNum("Nema"))
    End Sub
End Class
