''' <summary>
''' Shows pages in the embedded browser with Back and Forward buttons that track its history, plus
''' print and print setup. Window settings are loaded at Load and saved at closing under the current
''' user's name. The Accept and Decline buttons start hidden, and nothing in this class shows them.
''' </summary>
Public Class frmBrowser

    Private Sub frmBrowser_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SavePreferences(Me, My.User.Name)
    End Sub

    Private Sub frmBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadPreferences(Me, My.User.Name)
        wb.AllowNavigation = True
        SetNavButtons()
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        wb.GoBack()
        ' Navigation runs asynchronously, so the history flags may not have changed yet;
        ' wb_Navigated refreshes the buttons once the page arrives.
        SetNavButtons()
    End Sub
    Private Sub cmdForward_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdForward.Click
        wb.GoForward()
        SetNavButtons()
    End Sub
    Private Sub SetNavButtons()
        If wb.CanGoBack = True Then
            cmdBack.Enabled = True
        Else
            cmdBack.Enabled = False
        End If
        If wb.CanGoForward = True Then
            cmdForward.Enabled = True
        Else
            cmdForward.Enabled = False
        End If
    End Sub
    Private Sub wb_Navigated(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserNavigatedEventArgs) Handles wb.Navigated
        SetNavButtons()
    End Sub
    Private Sub cmdPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        wb.Print()
    End Sub
    ''' <summary>
    ''' The "Printer Setup" label acts as a button and opens the print dialog for the current page.
    ''' </summary>
    Private Sub ToolStripLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel1.Click
        wb.ShowPrintDialog()
    End Sub

    Private Sub cmdAccept_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAccept.Click
        ' On a modally shown form, this closes it and returns OK from ShowDialog; FormClosing
        ' still runs and saves preferences.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdDecline_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDecline.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub
End Class
