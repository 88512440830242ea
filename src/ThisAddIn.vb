' The add-in's start: Word's add-in runtime creates ThisAddIn with its Application and calls Startup,
' which makes the add-in reachable through Globals and opens the floating field window.
Imports Word = Microsoft.Office.Interop.Word

Public Class ThisAddIn
    Public Application As Word.Application

    Public Sub New(ByVal Application As Word.Application)
        Me.Application = Application
    End Sub

    Public Sub Startup()
        Globals.ThisAddIn = Me
        Dim frm As New frmMain()
        frm.Show()
    End Sub
End Class

Friend NotInheritable Class Globals
    Friend Shared ThisAddIn As ThisAddIn
End Class
