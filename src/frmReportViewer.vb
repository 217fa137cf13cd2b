''' <summary>
''' Shows the scene card report in a Crystal viewer, restoring the user's saved size and position on
''' load and saving them on close.
''' </summary>
Public Class frmReportViewer

    Private Sub frmReportViewer_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolKitNET.SavePreferences(Me, My.User.Name)
    End Sub

    Private Sub frmReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolKitNET.LoadPreferences(Me, My.User.Name)
    End Sub


End Class
