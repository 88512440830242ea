' Plays Word's part for the add-in: an empty stand-in document, the add-in's start, the message loop
' until frmMain is closed, then each form field of the document in order.
Imports System.Windows.Forms
Imports Word = Microsoft.Office.Interop.Word

Module Program
    <STAThread()>
    Sub Main()
        Dim App As New Word.Application()
        Dim AddIn As New OfficeEditor2010.ThisAddIn(App)
        AddIn.Startup()
        Application.Run(Application.OpenForms(0))
        Dim Fields As Word.FormFields = App.ActiveDocument.FormFields
        For Each Field As Word.FormField In Fields
            With Field.TextInput
                Console.WriteLine("{0}: {1} type={2} default={3} format={4} width={5} status={6}",
                                  Fields.IndexOf(Field), Field.Name, .Type, .Default, .Format, .Width, Field.StatusText)
            End With
        Next
    End Sub
End Module
