' Handles the About dialog's link click by opening the vendor web page through the shell, passing
' any exception from the launch to Message.
Imports DevExpress.XtraEditors.Controls

Public Class frmAbout
    Private Sub pb_link_OpenLink(ByVal sender As Object, ByVal e As OpenLinkEventArgs) Handles pb_link.OpenLink
        Try
            System.Diagnostics.Process.Start("http://www.northwindlabs.example")
        Catch ex As Exception
            Message(ex)
        End Try
    End Sub
End Class
