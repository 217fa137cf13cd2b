''' <summary>
''' Only sets DialogResult, OK for Save and Cancel for Cancel; the chosen minutes or None stay in
''' the Friend combo box cmbInterval.
''' </summary>
Public Class frmSetAutoSaveInterval

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
