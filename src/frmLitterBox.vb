Public Class frmLitterBox
    ''' <summary>
    ''' Never assigned in this class, so whoever opens the form must set it first; both button
    ''' handlers call through it without checking for Nothing.
    ''' </summary>
    Public MyMovieBoard As frmMovieBoard

    Private Sub cmdToTheBoard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdToTheBoard.Click
        Dim myScene As Integer

        ' Exactly one row is needed; with none or several selected, the user only gets the
        ' message.
        If lsvScenes.SelectedItems.Count = 1 Then ' one scene selected
            ' Column 2 is the zero-width SceneCardID column, so each row carries its card ID out
            ' of sight; CInt throws if that text isn't numeric.
            myScene = CInt(lsvScenes.SelectedItems(0).SubItems(2).Text)
            ' This handler does not remove or refresh the row in its own list.
            MyMovieBoard.MoveSceneCardBackToTheBoard(myScene)
        Else
            MessageBox.Show("Select a Scene Card to move back to the Board.", "Move to the Board", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        Dim myPromptResult As DialogResult
        Dim myScene As Integer

        If lsvScenes.SelectedItems.Count = 1 Then ' one scene selected
            myPromptResult = MessageBox.Show(Text:="Are you sure you want to delete the selected scene?", Caption:="Delete Scene", Buttons:=MessageBoxButtons.YesNo)
            ' Any answer other than Yes leaves the card untouched.
            If myPromptResult = Windows.Forms.DialogResult.Yes Then
                myScene = CInt(lsvScenes.SelectedItems(0).SubItems(2).Text)
                MyMovieBoard.DeleteSceneRecord(myScene)
            End If
        Else
            MessageBox.Show("Select a Scene Card to delete.", "Delete Scene", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub frmLitterBox_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saved on every close under the current user's name, so Load restores the same user's
        ' layout next time.
        ToolKitNET.SavePreferences(Me, My.User.Name)
    End Sub

    Private Sub frmLitterBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolKitNET.LoadPreferences(Me, My.User.Name)
    End Sub
End Class
