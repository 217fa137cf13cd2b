''' <summary>
''' The screenplay's scratch pad. The board copies txtNotes into GeneralNotes when it saves and
''' shows the same instance again, so a user's close only hides it.
''' </summary>
Public Class frmGeneralNotes
    ''' <summary>
    ''' Set by any edit of the notes; the board reads it to decide whether to save.
    ''' </summary>
    Public mbIChanged As Boolean

    Public Property ScreenPlay() As System.Data.DataSet

    Private Sub txtNotes_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.TextChanged
        mbIChanged = True
    End Sub

    Private Sub frmGeneralNotes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolKitNET.SavePreferences(Me, My.User.Name)
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Me.Hide()
        End If
    End Sub

    Private Sub frmGeneralNotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolKitNET.LoadPreferences(Me, My.User.Name)
    End Sub
End Class
