Imports System.Data.OleDb
Public Class frmAddSetupPayoff

    ''' <summary>
    ''' Must be assigned before SetuporPayoff, because setting that property calls FillList at once,
    ''' and FillList reads the scene card, pay-off and set-up tables from this dataset.
    ''' </summary>
    Private mdsScreenPlay As DataSet
    Private mnSetuporPayoff As SetupPayoff
    ''' <summary>
    ''' Must be assigned before SetuporPayoff, because FillList filters the candidates by this page
    ''' number; if it is never set it stays 0.
    ''' </summary>
    Private mnSceneCardPage As Integer

    Public Enum SetupPayoff As Integer
        Setup = 1
        Payoff = 2
    End Enum

    Public Property ScreenPlayDataSet() As DataSet
        Get
            Return mdsScreenPlay
        End Get
        Set(ByVal value As DataSet)
            mdsScreenPlay = value
        End Set
    End Property

    Public WriteOnly Property SceneCardPageNumber() As Integer
        Set(ByVal value As Integer)
            mnSceneCardPage = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this relabels the form for the chosen mode and fills the list straight away; a value
    ''' other than Setup or Payoff changes nothing.
    ''' </summary>
    Public WriteOnly Property SetuporPayoff() As SetupPayoff
        Set(ByVal value As SetupPayoff)
            mnSetuporPayoff = value
            Select Case mnSetuporPayoff
                Case SetupPayoff.Setup
                    With Me
                        .Text = "Add/Edit Set-up"
                        .lblSetupPayoff.Text = "What is set up in this scene?"
                        .lblSelectScene.Text = "Select the scene where this set-up pays off"
                        .lsvSetupsPayoffs.Columns(0).Text = "Pay-off"
                    End With
                    FillList(SetupPayoff.Setup)
                Case SetupPayoff.Payoff
                    With Me
                        .Text = "Add/Edit Pay-off"
                        .lblSetupPayoff.Text = "What is paid off in this scene?"
                        .lblSelectScene.Text = "Select the scene where this pay-off is set up"
                        .lsvSetupsPayoffs.Columns(0).Text = "Set-up"
                    End With
                    FillList(SetupPayoff.Payoff)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' In Setup mode it lists pay-offs that no set-up row links to yet. In Payoff mode it lists
    ''' set-ups whose ScenePayOffID is still empty. Each candidate is shown only if its scene card's
    ''' page number is on the correct side of mnSceneCardPage.
    ''' </summary>
    Private Sub FillList(ByVal nSetupPayoff As SetupPayoff)
        Dim rowCard As DataRow
        Dim rowSceneCard As DataRow
        Dim rowScenePayoff As DataRow
        Dim rowSceneSetup As DataRow
        Dim blnFound As Boolean
        Dim dtbSceneCards As DataTable
        Dim dtbScenePayoffs As DataTable
        Dim dtbSceneSetups As DataTable

        dtbSceneCards = mdsScreenPlay.Tables("tblSceneCard")
        With lsvSetupsPayoffs
            .Items.Clear()

            dtbScenePayoffs = mdsScreenPlay.Tables("tblScenePayoff")
            dtbSceneSetups = mdsScreenPlay.Tables("tblSceneSetup")

            Select Case nSetupPayoff
                Case SetupPayoff.Setup
                    For Each rowScenePayoff In dtbScenePayoffs.Rows
                        blnFound = False
                        For Each rowSceneSetup In dtbSceneSetups.Rows
                            ' The DBNull test comes first, and AndAlso short-circuits, so an
                            ' unlinked set-up row is never compared with a pay-off ID.
                            If Not rowSceneSetup("ScenePayOffID") Is System.DBNull.Value AndAlso rowSceneSetup("ScenePayOffID") = rowScenePayoff("ScenePayOffID") Then
                                blnFound = True
                                Exit For
                            End If
                        Next
                        If blnFound = False Then
                            If Not rowScenePayoff("SceneCardID") Is System.DBNull.Value Then
                                ' The loop sets rowSceneCard to the matching scene card, or leaves it
                                ' Nothing; that card's heading and page number are used below.
                                rowSceneCard = Nothing
                                For Each rowCard In dtbSceneCards.Rows
                                    If rowCard("SceneCardID") = rowScenePayoff("SceneCardID") Then
                                        rowSceneCard = rowCard
                                        Exit For
                                    End If
                                Next

                                ' A set-up can only pay off at or after its own page. Example: on
                                ' page 10, a pay-off on page 12 or page 10 is listed, but one on
                                ' page 8 is not.
                                If Not rowSceneCard Is Nothing AndAlso rowSceneCard("PageNumber") >= mnSceneCardPage Then

                                    With lsvSetupsPayoffs.Items.Add(rowScenePayoff("PayOff"))
                                        .SubItems.Add(rowSceneCard("Heading") & ": " & rowSceneCard("Description"))
                                        ' The two zero-width columns tagged NoSize hold the row's
                                        ' ID and its scene card ID. They are never shown, but they
                                        ' let a selected item be traced back to its records.
                                        .SubItems.Add(rowScenePayoff("ScenePayoffID"))
                                        .subitems.add(rowScenePayoff("SceneCardID"))
                                    End With
                                End If
                            End If
                        End If
                    Next
                Case SetupPayoff.Payoff
                    For Each rowSceneSetup In dtbSceneSetups.Rows
                        ' Move through and add a list of those that are not paid off
                        If rowSceneSetup("ScenePayOffID") Is System.DBNull.Value Then
                            If Not rowSceneSetup("SceneCardID") Is System.DBNull.Value Then
                                rowSceneCard = Nothing
                                For Each rowCard In dtbSceneCards.Rows
                                    If rowCard("SceneCardID") = rowSceneSetup("SceneCardID") Then
                                        rowSceneCard = rowCard
                                        Exit For
                                    End If
                                Next
                                ' A pay-off can only follow its set-up. Example: on page 10,
                                ' set-ups on page 4 or page 10 are listed, but one on page 11 is
                                ' not.
                                If Not rowSceneCard Is Nothing AndAlso mnSceneCardPage >= rowSceneCard("PageNumber") Then
                                    With lsvSetupsPayoffs.Items.Add(rowSceneSetup("Setup"))
                                        .SubItems.Add(rowSceneCard("Heading") & ": " & rowSceneCard("Description"))
                                        ' In this mode the column headed ScenePayOffID holds
                                        ' SceneSetupID instead.
                                        .SubItems.Add(rowSceneSetup("SceneSetupID"))
                                        .subitems.add(rowSceneSetup("SceneCardID"))
                                    End With
                                End If
                            End If
                        End If
                    Next
            End Select
        End With
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frmAddSetupPayoff_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Preferences are saved on every close, whether through Save, Cancel or the window's close
        ' box.
        ToolKitNET.SavePreferences(Me, My.User.Name)
        If e.CloseReason = CloseReason.UserClosing And Me.DialogResult = DialogResult.None Then
            ' A close started by the user, rather than by a button, is reported to the caller as
            ' Cancel.
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Only a truly empty box is rejected; a description of nothing but spaces passes.
        If txtDescription.Text = String.Empty Then
            MessageBox.Show("Please enter a description.", "Save")
            txtDescription.Focus()
        Else
            ' Make sure a selection has been made
            If Not txtDescription.Enabled AndAlso lsvSetupsPayoffs.SelectedItems.Count = 0 Then
                MessageBox.Show("Please select the pay-off.", "Save")
                lsvSetupsPayoffs.Focus()
                Exit Sub
            End If
            ' Setting DialogResult on a modal dialog closes it, so this line is what ends the
            ' dialog with OK.
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub lsvSetupsPayoffs_ColumnWidthChanging(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles lsvSetupsPayoffs.ColumnWidthChanging
        ' Resizing is cancelled for the hidden ID columns, so the user cannot drag them open.
        If sender.columns.Item(e.ColumnIndex).Tag = "NoSize" Then
            e.NewWidth = 0
            e.Cancel = True
        End If
    End Sub

    Private Sub frmAddSetupPayoff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Restores the layout that FormClosing saved for the current Windows user.
        ToolKitNET.LoadPreferences(Me, My.User.Name)
    End Sub
End Class
