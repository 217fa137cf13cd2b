''' <summary>
''' Lets the caller act on a scene card through the DialogResult each button sets: OK saves, Cancel
''' discards, No moves to the next card and Retry to the previous. Window preferences load on Load
''' and save on every close, keyed by the user's name.
''' </summary>
Public Class frmSceneCard

    ''' <summary>
    ''' Handles every close, so preferences save after button choices too; title-bar or Alt+F4
    ''' closes report Cancel.
    ''' </summary>
    Private Sub frmSceneCard_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolKitNET.SavePreferences(Me, My.User.Name)
        If e.CloseReason = CloseReason.UserClosing And Me.DialogResult = Windows.Forms.DialogResult.None Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub


    Private Sub frmSceneCard_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyPreview routes Escape, code 27, here before child controls get it.
        If Asc(e.KeyChar) = 27 Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub frmSceneCard_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ToolKitNET.LoadPreferences(Me, My.User.Name)
    End Sub

    Private Sub SceneCard1_Load(sender As Object, e As System.EventArgs)
    End Sub

    Private Sub cmdNext_Click(sender As System.Object, e As System.EventArgs) Handles cmdNext.Click
        Me.Opacity = 0.5 'Fade it out so they can see it is saving

        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    Private Sub cmdPrev_Click(sender As System.Object, e As System.EventArgs) Handles cmdPrev.Click
        Me.Opacity = 0.5 'Fade it out so they can see it is saving

        ' Retry signals Prev; the caller must read it that way.
        Me.DialogResult = Windows.Forms.DialogResult.Retry
    End Sub

    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

End Class
