Imports System.Windows.Forms
Imports System.Data.SqlClient
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Event Handlers "

    ''' <summary>
    ''' One handler serves both the exit menu item and the exit button, so both ways out go through
    ''' CloseMe.
    ''' </summary>
    Private Sub mnuFExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuFExit.Click, cmdExit.Click
        CloseMe()
    End Sub

    ''' <summary>
    ''' Closes the main window, which ends the program.
    ''' </summary>
    Private Sub CloseMe()
        Me.Close()
    End Sub

    Private Sub mnuFNewScreenPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFNewScreenPlay.Click
        Dim oBoard As New frmMovieBoard
        ' The board asks for title, logline and beats, adds the screenplay to the list and shows
        ' itself; it answers False when the user gives up.
        If oBoard.OpenScreenPlay() Then
            AddToWindowMenu(oBoard)
        End If
    End Sub

    Private Sub mnuFOpenScreenplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFOpenScreenplay.Click, lsvScreenplays.DoubleClick
        Dim oBoard As frmMovieBoard

        If lsvScreenplays.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select a screenplay to Open.", "Open Screenplay")
            Exit Sub
        End If
        ' A screenplay that is already open has its board brought to the front.
        oBoard = OpenBoard(lsvScreenplays.SelectedItems(0).Tag)
        If oBoard IsNot Nothing Then
            If oBoard.WindowState = FormWindowState.Minimized Then
                oBoard.WindowState = FormWindowState.Normal
            End If
            oBoard.BringToFront()
            Exit Sub
        End If
        oBoard = New frmMovieBoard
        If oBoard.OpenScreenPlay(lsvScreenplays.SelectedItems(0).Tag) Then
            AddToWindowMenu(oBoard)
        End If
    End Sub

    Private Sub mnuScreenplayDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScreenplayDelete.Click
        Dim nScreenPlayID As Integer
        Dim oBoard As frmMovieBoard
        Dim sFile As String

        If lsvScreenplays.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select a screenplay to Delete.", "Delete Screenplay")
            Exit Sub
        End If
        If MessageBox.Show("Are you sure you want to delete " & lsvScreenplays.SelectedItems(0).Text & "?", "Delete Screenplay", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If
        nScreenPlayID = lsvScreenplays.SelectedItems(0).Tag
        ' An open board of it is closed first; if the user keeps it open, nothing is deleted.
        oBoard = OpenBoard(nScreenPlayID)
        If oBoard IsNot Nothing Then
            oBoard.Close()
            If oBoard.Visible Then Exit Sub
        End If
        For Each dr As DataRow In dbApplication.Tables("tblScreenPlay").Select("ScreenPlayID = " & nScreenPlayID)
            dbApplication.Tables("tblScreenPlay").Rows.Remove(dr)
        Next
        WriteApplicationDatabase()
        sFile = GetDatabasePath() & "RensaVanScreenPlay" & nScreenPlayID & ".stc"
        If My.Computer.FileSystem.FileExists(sFile) Then
            My.Computer.FileSystem.DeleteFile(sFile)
        End If
        FillList()
    End Sub

    Private Sub mnuSceneCardColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSceneCardColors.Click
        Dim frmLegendForm As New frmLegend
        ' The legend saves changed colours and meanings itself and recolours the open boards.
        frmLegendForm.Purpose = LegendPurpose.ChangeColorScheme
        frmLegendForm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The title screen serves as About, with its Close button.
    ''' </summary>
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim f1 As New frmSplash
        f1.cmdTutorial.Visible = False
        f1.cmdClose.Enabled = True
        f1.StartPosition = FormStartPosition.CenterScreen
        f1.ShowDialog()
    End Sub

    ''' <summary>
    ''' Closes the open boards first, each asking to save its changes; a board the user keeps open
    ''' keeps the program open too.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        For Each oBoard As frmMovieBoard In Application.OpenForms.OfType(Of frmMovieBoard).ToList
            oBoard.Close()
            If oBoard.Visible Then
                e.Cancel = True
                Exit Sub
            End If
        Next
        ToolKitNET.SavePreferences(Me, My.User.Name)
    End Sub

    ''' <summary>
    ''' The open board that holds the screenplay, or Nothing.
    ''' </summary>
    Private Function OpenBoard(ByVal nScreenPlayID As Integer) As frmMovieBoard
        Return Application.OpenForms.OfType(Of frmMovieBoard).FirstOrDefault(Function(b) b.ScreenPlayID = nScreenPlayID)
    End Function

    ''' <summary>
    ''' Gives a board that has opened the first free slot 1-6 of the window menu and shows its title
    ''' there; frmMovieBoard_FormClosing renumbers the slots when a board closes.
    ''' </summary>
    Private Sub AddToWindowMenu(ByVal oBoard As frmMovieBoard)
        For nSlot As Integer = 1 To 6
            If Not mnuScreenplays.MenuItems(nSlot - 1).Visible Then
                oBoard.MenuTag = nSlot
                mnuScreenplays.MenuItems(nSlot - 1).Text = oBoard.Text
                mnuScreenplays.MenuItems(nSlot - 1).Visible = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' Any dialog result other than Cancel counts as acceptance, so the caller gets True unless the
    ''' dialog closes with Cancel.
    ''' </summary>
    Private Function AgreesToLicenseAgreement() As Boolean
        'shows the license agreement, requiring you to say whether
        'you agree or not
        Dim oBrowser As frmBrowser
        ' The agreement HTML comes from the ContextHelp resources under the key
        ' LicensingAgreement, looked up in the assembly that holds My.Resources.ContextHelp.
        Dim oResourceManager As New System.Resources.ResourceManager("MovieBoard.ContextHelp", GetType(My.Resources.ContextHelp).Assembly)
        Dim sHTML As String = oResourceManager.GetString("LicensingAgreement")
        oBrowser = New frmBrowser
        ' The Accept and Decline buttons are made visible for this dialog so the user can give an
        ' answer.
        oBrowser.cmdAccept.Visible = True
        oBrowser.cmdDecline.Visible = True
        oBrowser.Text = "Licensing Agreement"
        oBrowser.wb.DocumentText = sHTML
        'OK, showdialog and show the sucker...
        If oBrowser.ShowDialog = DialogResult.Cancel Then
            oBrowser = Nothing
            'if they hit Decline or Cancel, SayBubye and go away
            Return False
        Else
            oBrowser = Nothing
            'If the clicked Accept, get on with it...
            Return True
        End If

    End Function
#End Region
End Class
