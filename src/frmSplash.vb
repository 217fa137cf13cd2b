''' <summary>
''' The program's title screen, shown at start-up and by About. Start-up waits until bTick is set:
''' by a tick of Timer1, or by Close or Tutorial when the buttons are shown.
''' </summary>
Public Class frmSplash
    Public bTick As Boolean

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling the timer here makes each enable produce exactly one tick.
        bTick = True
        Timer1.Enabled = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        bTick = True
        Me.Close()
    End Sub

    Private Sub cmdTutorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdTutorial.Click
        frmMain.mnuTutorial.PerformClick()
        bTick = True
        Me.Close()
    End Sub
End Class
