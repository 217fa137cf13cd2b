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
