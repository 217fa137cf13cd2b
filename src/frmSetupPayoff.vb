Imports System.ComponentModel

''' <summary>
''' Edits one scene's set-ups and pay-offs directly in the shared screenplay DataSet and mirrors
''' each change in two list views whose hidden columns carry row IDs. In lsvSetups the columns are
''' description, linked pay-off text, linked ScenePayOffID, own SceneSetupID and linked scene card
''' ID. lsvPayoffs holds description, linked set-up text, linked SceneSetupID, own ScenePayoffID and
''' linked scene card ID. A "0" in an ID column means no link. Each handler writes the DataSet with
''' WriteScreenPlay before it changes the list, then records the change in SetupPayOffActionTaken.
''' </summary>
Public Class frmSetupPayoff

    ' User changed preferences so save this form's properties
    Private Sub frmSetupPayoff_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Stores the window placement under the current user's name, the same key the Load handler
        ' passes to LoadPreferences.
        SavePreferences(Me, My.User.Name)
    End Sub

    ' Get the stored location of the form when it was displayed
    Private Sub frmSetupPayoff_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores what FormClosing saved for this user, so both handlers must use the same key.
        LoadPreferences(Me, My.User.Name)
    End Sub

#Region " ------------------------------------  Main form code --------------------------------------"

    ''' <summary>
    ''' ID of the scene being edited. New set-up and pay-off rows take it as their SceneCardID, and
    ''' every add, edit or select handler uses it to find this scene's card row, so it must be set
    ''' before any menu command runs.
    ''' </summary>
    Private mnSceneCardID As Integer
    ''' <summary>
    ''' All handlers read and change the tblSceneCard, tblSceneSetup and tblScenePayoff tables of
    ''' this object in place, then persist it with WriteScreenPlay.
    ''' </summary>
    Private mdsScreenPlay As DataSet
    ''' <summary>
    ''' Keeps its default 0, which is not a member of ActionTaken, until a handler saves a change,
    ''' so a non-zero value means something was modified.
    ''' </summary>
    Private mnActionTaken As ActionTaken
    ''' <summary>
    ''' Scene card ID picked by a Go To command; it stays 0 until one of those commands sets it.
    ''' </summary>
    Private mnGoToSceneCardID As Integer

    Public Enum ActionTaken
        SetupPayOffChanged = 1
    End Enum

    Public Property SceneCardID() As Integer
        Get
            Return mnSceneCardID
        End Get
        Set(ByVal Value As Integer)
            mnSceneCardID = Value
        End Set
    End Property

    ''' <summary>
    ''' Handlers edit this DataSet object itself rather than a copy, so whoever set it sees every
    ''' change without reloading.
    ''' </summary>
    Public Property ScreenPlayDataSet() As DataSet
        Get
            Return mdsScreenPlay
        End Get
        Set(ByVal Value As DataSet)
            mdsScreenPlay = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns SetupPayOffChanged once any add, edit, delete, link or unlink has been saved;
    ''' otherwise it returns 0.
    ''' </summary>
    Public ReadOnly Property SetupPayOffActionTaken() As ActionTaken
        Get
            Return mnActionTaken
        End Get
    End Property

    ''' <summary>
    ''' Returns the scene card ID held in mnGoToSceneCardID, which is 0 unless a Go To command was
    ''' used.
    ''' </summary>
    Public ReadOnly Property GoToSceneID() As Integer
        Get
            Return mnGoToSceneCardID
        End Get
    End Property

    ''' <summary>
    ''' Adds a set-up. It shows frmAddSetupPayoff in Setup mode to get a description and an optional
    ''' pay-off to link, appends a tblSceneSetup row, saves, and appends a matching list item. The
    ''' context menu and the menu bar item share this handler.
    ''' </summary>
    Private Sub mnuSetupAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSAddSetup.Click, mnuSetupAdd.Click
        Dim drSceneCard As DataRow
        Dim drSceneSetup As DataRow

        Dim dtSetups As DataTable = mdsScreenPlay.Tables("tblSceneSetup")
        Dim dtCards As DataTable = mdsScreenPlay.Tables("tblSceneCard")

        Dim dlgAddSetupPayoff As New frmAddSetupPayoff
        ' Scans the card rows for this scene so its page number can be passed to the dialog. Exit
        ' For leaves drSceneCard on the matching row.
        For Each drSceneCard In dtCards.Rows
            If drSceneCard.Item("SceneCardID") = mnSceneCardID Then Exit For
        Next

        With dlgAddSetupPayoff
            .SceneCardPageNumber = CInt(drSceneCard.Item("PageNumber"))
            .ScreenPlayDataSet = mdsScreenPlay
            .SetuporPayoff = frmAddSetupPayoff.SetupPayoff.Setup
            .ShowDialog()
        End With

        ' Cancel leaves both the DataSet and the list untouched.
        If dlgAddSetupPayoff.DialogResult = Windows.Forms.DialogResult.Cancel Then
            dlgAddSetupPayoff.Close()
            dlgAddSetupPayoff = Nothing
            Exit Sub
        End If

        drSceneSetup = dtSetups.NewRow
        drSceneSetup.Item("SceneSetupID") = GetNewSetupID(dtSetups)
        drSceneSetup.Item("SceneCardID") = mnSceneCardID
        Dim sSetup As String = dlgAddSetupPayoff.txtDescription.Text
        drSceneSetup.Item("Setup") = sSetup
        ' The link is stored only on the set-up row: ScenePayOffID takes sub-item 2 of the pay-off
        ' picked in the dialog. Without a single selection, the column keeps the new row's default
        ' value.
        If dlgAddSetupPayoff.lsvSetupsPayoffs.SelectedItems.Count = 1 Then
            drSceneSetup.Item("ScenePayOffID") = _
                dlgAddSetupPayoff.lsvSetupsPayoffs.SelectedItems.Item(0).SubItems.Item(2).Text
        End If
        dtSetups.Rows.Add(drSceneSetup)
        ' Saves before the list is updated, so the list shows only what was written.
        WriteScreenPlay(mdsScreenPlay)

        ' Builds the columns in the order the other handlers index them: linked text as
        ' "description in scene", then the linked ScenePayOffID, this row's SceneSetupID and the
        ' linked scene card ID.
        Dim currentSetupItem = lsvSetups.Items.Add(sSetup)
        With dlgAddSetupPayoff.lsvSetupsPayoffs.SelectedItems
            If .Count = 1 Then
                currentSetupItem.SubItems.Add(.Item(0).Text & " in " & .Item(0).SubItems(1).Text)
                currentSetupItem.SubItems.Add(.Item(0).SubItems(2).Text)
                currentSetupItem.SubItems.Add(drSceneSetup("SceneSetupID"))
                currentSetupItem.SubItems.Add(.Item(0).SubItems.Item(3).Text)
            Else
                ' Unlinked items get "" and 0 in the ID columns and red text. The 0 in column 4 is
                ' what later hides Go To and Unlink.
                currentSetupItem.SubItems.Add("")
                currentSetupItem.SubItems.Add(0)
                currentSetupItem.SubItems.Add(drSceneSetup("SceneSetupID"))
                currentSetupItem.SubItems.Add(0)
                currentSetupItem.ForeColor = Color.Red
            End If
        End With
        dlgAddSetupPayoff.Dispose()
        mnActionTaken = ActionTaken.SetupPayOffChanged
    End Sub

    ''' <summary>
    ''' Takes the linked scene card ID from hidden column 4 and ends the dialog, which hides the
    ''' form without closing it, so GoToSceneID stays readable. A 0 in that column means no link,
    ''' and nothing happens.
    ''' </summary>
    Private Sub mnuSetupGotoPayoff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSGoToPayoff.Click, mnuSetupGotoPayoff.Click
        With Me.lsvSetups
            If .SelectedItems.Count = 1 Then
                If CInt(.SelectedItems.Item(0).SubItems(4).Text) > 0 Then
                    mnGoToSceneCardID = CInt(.SelectedItems.Item(0).SubItems(4).Text)
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Sets item visibility each time the menu opens. Items are fetched by name from the strip and
    ''' shown depending on whether the list is empty and whether the single selected set-up has a
    ''' linked scene (column 4 non-zero). When the list has items but not exactly one is selected,
    ''' the visibility from the previous opening is kept.
    ''' </summary>
    Private Sub mnuSetup_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuSetup.Opening
        Dim mnuSetupEdit As ToolStripMenuItem
        Dim mnuSetupDelete As ToolStripMenuItem
        Dim mnuSetupSelectPayoff As ToolStripMenuItem
        Dim mnuSetupGotoPayoff As ToolStripMenuItem

        ' sender is late-bound to the ContextMenuStrip, so these keys must match the Name values
        ' given to the items in the designer.
        mnuSetupEdit = sender.items("mnuSetupEdit")
        mnuSetupDelete = sender.items("mnuSetupDelete")
        mnuSetupGotoPayoff = sender.items("mnuSetupGotoPayoff")
        mnuSetupSelectPayoff = sender.items("mnuSetupSelectPayoff")
        mnuSetupDelete = sender.items("mnuSetupDelete")
        Dim mnuUnlink As ToolStripMenuItem = sender.items("mnuUnlinkPayoffScene")

        With lsvSetups
            If .Items.Count = 0 Then
                mnuSetupDelete.Visible = False
                mnuSetupEdit.Visible = False
                mnuSetupGotoPayoff.Visible = False
                mnuSetupSelectPayoff.Visible = False
                mnuSetupDelete.Visible = False
                mnuUnlink.Visible = False
            ElseIf .SelectedItems.Count = 1 Then
                mnuSetupEdit.Visible = True
                mnuSetupDelete.Visible = True
                ' Select Pay-off stays visible in both branches, so an existing link can be
                ' replaced as well as created.
                If CInt(.SelectedItems.Item(0).SubItems(4).Text) = 0 Then
                    mnuSetupGotoPayoff.Visible = False
                    mnuSetupSelectPayoff.Visible = True
                    mnuUnlink.Visible = False
                Else
                    mnuSetupGotoPayoff.Visible = True
                    mnuSetupSelectPayoff.Visible = True
                    mnuUnlink.Visible = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the selected set-up row and, if the user agrees, the pay-off row
    ''' it links to (hidden column 2). It then saves and removes the list item.
    ''' </summary>
    Private Sub mnuSetupDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSDeleteSetup.Click, mnuSetupDelete.Click
        Dim drPayoff As DataRow
        Dim drSetup As DataRow
        Dim dtPayoffs As DataTable = mdsScreenPlay.Tables("tblScenePayoff")
        Dim dtSetups As DataTable = mdsScreenPlay.Tables("tblSceneSetup")

        If Me.lsvSetups.SelectedItems.Count = 1 Then
            If MessageBox.Show("Are you sure you want to delete " & lsvSetups.SelectedItems.Item(0).Text & "?", "Delete Set-up", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                For Each drSetup In dtSetups.Rows
                    ' Matches on the hidden SceneSetupID in column 3, and Exit For stops the scan
                    ' as soon as the one row is marked deleted.
                    If drSetup.Item("SceneSetupID") = lsvSetups.SelectedItems.Item(0).SubItems(3).Text Then
                        drSetup.Delete()
                        Exit For
                    End If
                Next

                ' Asks about the pay-off only when the set-up had a link, since "0" there means
                ' none.
                If CInt(lsvSetups.SelectedItems.Item(0).SubItems(2).Text) > 0 Then
                    If MessageBox.Show("Do you want to delete the related Pay-off?", "Delete Set-up", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        For Each drPayoff In dtPayoffs.Rows
                            If drPayoff.Item("ScenePayoffID") = _
                                lsvSetups.SelectedItems.Item(0).SubItems(2).Text Then
                                drPayoff.Delete()
                                Exit For
                            End If
                        Next
                    End If
                End If
                ' DataRow.Delete marks existing rows as Deleted and removes newly added ones
                ' outright. One write covers both deletions.
                WriteScreenPlay(mdsScreenPlay)
                lsvSetups.SelectedItems.Item(0).Remove()
                mnActionTaken = ActionTaken.SetupPayOffChanged
            End If
        End If

    End Sub

    ''' <summary>
    ''' Re-links an existing set-up. The dialog opens with the description filled in and disabled,
    ''' so only the chosen pay-off changes; the row's ScenePayOffID and list columns 1, 2 and 4 are
    ''' overwritten.
    ''' </summary>
    Private Sub mnuSetupSelectPayoff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSSelectPayoff.Click, mnuSetupSelectPayoff.Click
        Dim drSceneCard As DataRow
        Dim drSceneSetup As DataRow
        Dim dtCards As DataTable = mdsScreenPlay.Tables("tblSceneCard")
        Dim dtSetups As DataTable = mdsScreenPlay.Tables("tblSceneSetup")
        Dim dlgAddSetupPayoff As New frmAddSetupPayoff

        ' Without a selected set-up there is nothing to link.
        If Me.lsvSetups.SelectedItems.Count = 0 Then Exit Sub

        For Each drSceneCard In dtCards.Rows
            If drSceneCard.Item("SceneCardID") = mnSceneCardID Then Exit For
        Next

        With dlgAddSetupPayoff
            .SceneCardPageNumber = CInt(drSceneCard.Item("PageNumber"))
            .ScreenPlayDataSet = mdsScreenPlay
            .txtDescription.Text = lsvSetups.SelectedItems(0).Text
            .txtDescription.Enabled = False
            .SetuporPayoff = frmAddSetupPayoff.SetupPayoff.Setup
            .ShowDialog()
        End With

        If dlgAddSetupPayoff.DialogResult = Windows.Forms.DialogResult.Cancel Then
            dlgAddSetupPayoff.Close()
            dlgAddSetupPayoff = Nothing
            Exit Sub
        End If

        ' The loop does not exit on a match, so every row carrying this SceneSetupID gets the new
        ' link.
        For Each drSceneSetup In dtSetups.Rows
            If drSceneSetup.Item("SceneSetupID") = CInt(lsvSetups.SelectedItems.Item(0).SubItems(3).Text) Then
                With dlgAddSetupPayoff
                    drSceneSetup.Item("ScenePayOffID") = .lsvSetupsPayoffs.SelectedItems(0).SubItems(2).Text
                End With
            End If
        Next
        WriteScreenPlay(mdsScreenPlay)
        Dim currentSetupItem As ListViewItem = lsvSetups.SelectedItems(0)
        With dlgAddSetupPayoff.lsvSetupsPayoffs.SelectedItems
            currentSetupItem.SubItems(1).Text = .Item(0).Text & " in " & .Item(0).SubItems(1).Text
            currentSetupItem.SubItems(2).Text = .Item(0).SubItems(2).Text
            currentSetupItem.SubItems(4).Text = .Item(0).SubItems(3).Text
        End With

        dlgAddSetupPayoff.Dispose()
        mnActionTaken = ActionTaken.SetupPayOffChanged
    End Sub

    ''' <summary>
    ''' Adds a pay-off in the same way as a set-up, except that the link is written onto the chosen
    ''' set-up's row, because pay-off rows here carry no set-up ID.
    ''' </summary>
    Private Sub mnuPayoffAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPAddPayoff.Click, mnuPayoffAdd.Click
        Dim drPayoff As DataRow
        Dim drSceneCard As DataRow
        Dim drSetup As DataRow
        Dim dtSetups As DataTable = mdsScreenPlay.Tables("tblSceneSetup")
        Dim dtPayoffs As DataTable = mdsScreenPlay.Tables("tblScenePayoff")
        Dim dtCards As DataTable = mdsScreenPlay.Tables("tblSceneCard")
        Dim dlgAddSetupPayoff As New frmAddSetupPayoff

        For Each drSceneCard In dtCards.Rows
            If drSceneCard.Item("SceneCardID") = mnSceneCardID Then Exit For
        Next

        With dlgAddSetupPayoff
            .SceneCardPageNumber = CInt(drSceneCard.Item("PageNumber"))
            .ScreenPlayDataSet = mdsScreenPlay
            .SetuporPayoff = frmAddSetupPayoff.SetupPayoff.Payoff
            .ShowDialog()
        End With

        If dlgAddSetupPayoff.DialogResult = Windows.Forms.DialogResult.Cancel Then
            dlgAddSetupPayoff.Close()
            dlgAddSetupPayoff = Nothing
            Exit Sub
        End If


        drPayoff = dtPayoffs.NewRow
        drPayoff.Item("ScenePayoffID") = GetNewPayoffID(dtPayoffs)
        drPayoff.Item("SceneCardID") = mnSceneCardID
        Dim sPayoff As String = dlgAddSetupPayoff.txtDescription.Text
        drPayoff.Item("Payoff") = sPayoff
        dtPayoffs.Rows.Add(drPayoff)
        If dlgAddSetupPayoff.lsvSetupsPayoffs.SelectedItems.Count = 1 Then
            ' Finds the picked set-up by its SceneSetupID (dialog sub-item 2) and points its
            ' ScenePayOffID at the new pay-off. The change sits between BeginEdit and EndEdit so
            ' it is committed as one edit.
            For Each drSetup In dtSetups.Rows
                If drSetup.Item("SceneSetupID") = _
                    dlgAddSetupPayoff.lsvSetupsPayoffs.SelectedItems(0).SubItems(2).Text Then Exit For
            Next
            If Not drSetup Is Nothing Then
                drSetup.BeginEdit()
                drSetup.Item("ScenePayOffID") = drPayoff.Item("ScenePayOffID")
                drSetup.EndEdit()
            End If
        End If
        WriteScreenPlay(mdsScreenPlay)

        ' Uses the mirror of the set-up layout: linked set-up text, linked SceneSetupID, own
        ' ScenePayoffID and linked scene card ID, with unlinked items drawn red.
        Dim currentPayoffItem = lsvPayoffs.Items.Add(sPayoff)

        With dlgAddSetupPayoff.lsvSetupsPayoffs.SelectedItems
            If .Count = 1 Then
                currentPayoffItem.SubItems.Add(.Item(0).Text & " in " & .Item(0).SubItems(1).Text)
                currentPayoffItem.SubItems.Add(.Item(0).SubItems(2).Text)
                currentPayoffItem.SubItems.Add(drPayoff("ScenePayoffID"))
                currentPayoffItem.SubItems.Add(.Item(0).SubItems(3).Text)
            Else
                currentPayoffItem.SubItems.Add("")
                currentPayoffItem.SubItems.Add(0)
                currentPayoffItem.SubItems.Add(drPayoff("ScenePayoffID"))
                currentPayoffItem.SubItems.Add(0)
                currentPayoffItem.ForeColor = Color.Red
            End If
        End With

        dlgAddSetupPayoff.Dispose()
        mnActionTaken = ActionTaken.SetupPayOffChanged
    End Sub

    ''' <summary>
    ''' Edits the selected pay-off's description and, if a set-up is picked, moves the link. Every
    ''' set-up pointing at this pay-off is cleared first and then the picked set-up is pointed at
    ''' it, so afterwards at most one set-up links to this pay-off.
    ''' </summary>
    Private Sub mnuPayoffEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPEditPayoff.Click, mnuPayoffEdit.Click
        Dim drPayoff As DataRow
        Dim drSceneCard As DataRow
        Dim drSetup As DataRow
        Dim dtSetups As DataTable
        Dim dtPayoffs As DataTable
        Dim dtCards As DataTable = mdsScreenPlay.Tables("tblSceneCard")
        dtSetups = mdsScreenPlay.Tables("tblSceneSetup")
        dtPayoffs = mdsScreenPlay.Tables("tblScenePayoff")
        Dim dlgAddSetupPayoff As New frmAddSetupPayoff

        If Me.lsvPayoffs.SelectedItems.Count = 0 Then Exit Sub
        For Each drSceneCard In dtCards.Rows
            If drSceneCard.Item("SceneCardID") = mnSceneCardID Then Exit For
        Next

        With dlgAddSetupPayoff
            .SceneCardPageNumber = CInt(drSceneCard.Item("PageNumber"))
            .ScreenPlayDataSet = mdsScreenPlay
            .txtDescription.Text = lsvPayoffs.SelectedItems(0).Text
            .SetuporPayoff = frmAddSetupPayoff.SetupPayoff.Payoff
            .ShowDialog()
        End With

        If dlgAddSetupPayoff.DialogResult = Windows.Forms.DialogResult.Cancel Then
            dlgAddSetupPayoff.Close()
            dlgAddSetupPayoff = Nothing
            Exit Sub
        End If

        For Each drPayoff In dtPayoffs.Rows
            ' Column 3 holds this pay-off's own ID. The Exit For after the link work stops the
            ' scan at the one match.
            If drPayoff.Item("ScenePayoffID") = CInt(lsvPayoffs.SelectedItems(0).SubItems(3).Text) Then
                drPayoff.Item("Payoff") = dlgAddSetupPayoff.txtDescription.Text
                With dlgAddSetupPayoff.lsvSetupsPayoffs.SelectedItems
                    If .Count = 1 Then
                        For Each drSetup In dtSetups.Rows
                            ' if the setup is already linked with this payoff then unlink them
                            If Not drSetup.Item("ScenePayoffID") Is System.DBNull.Value AndAlso _
                                    drSetup.Item("ScenePayOffID") = drPayoff.Item("ScenePayoffID") Then
                                drSetup.BeginEdit()
                                drSetup.Item("ScenePayOffID") = System.DBNull.Value
                                drSetup.EndEdit()
                            End If
                        Next

                        ' now link this payoff with the correct setup
                        For Each drSetup In dtSetups.Rows
                            If drSetup.Item("SceneSetupID") = _
                                dlgAddSetupPayoff.lsvSetupsPayoffs.SelectedItems(0).SubItems(2).Text Then
                                Exit For
                            End If
                        Next
                        If Not drSetup Is Nothing Then
                            drSetup.BeginEdit()
                            drSetup.Item("ScenePayOffID") = drPayoff.Item("ScenePayOffID")
                            drSetup.EndEdit()
                        End If
                    End If
                End With
                Exit For
            End If
        Next

        ' drPayoff is the row the loop stopped on, so its ID can be copied into the list item.
        WriteScreenPlay(mdsScreenPlay)
        Dim currentPayoffItem As ListViewItem = lsvPayoffs.SelectedItems(0)
        currentPayoffItem.Text = dlgAddSetupPayoff.txtDescription.Text

        ' With one set-up picked, columns 1, 2 and 4 take its text, ID and scene card ID;
        ' otherwise an unlinked item is drawn red with zero IDs and a linked one keeps its link.
        With dlgAddSetupPayoff.lsvSetupsPayoffs.SelectedItems
            If .Count = 1 Then
                currentPayoffItem.SubItems(1).Text = .Item(0).Text & " in " & .Item(0).SubItems(1).Text
                currentPayoffItem.SubItems(2).Text = .Item(0).SubItems(2).Text
                currentPayoffItem.SubItems(3).Text = drPayoff.Item("ScenePayoffID")
                currentPayoffItem.SubItems(4).Text = .Item(0).SubItems(3).Text
            ElseIf CInt(currentPayoffItem.SubItems(2).Text) = 0 Then
                currentPayoffItem.SubItems(1).Text = String.Empty
                currentPayoffItem.SubItems(2).Text = "0"
                currentPayoffItem.SubItems(3).Text = drPayoff("ScenePayoffID")
                currentPayoffItem.SubItems(4).Text = "0"
                currentPayoffItem.ForeColor = Color.Red
            End If
        End With

        dlgAddSetupPayoff.Dispose()
        mnActionTaken = ActionTaken.SetupPayOffChanged
    End Sub

    ''' <summary>
    ''' Works like Go To Pay-off, but reads column 4 of the pay-off list.
    ''' </summary>
    Private Sub mnuPayoffGotoSetup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPGoToSetup.Click, mnuPayoffGotoSetup.Click

        If Me.lsvPayoffs.SelectedItems.Count = 1 Then
            If CInt(lsvPayoffs.SelectedItems(0).SubItems(4).Text) > 0 Then
                mnGoToSceneCardID = CInt(Me.lsvPayoffs.SelectedItems(0).SubItems(4).Text)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets pay-off menu visibility on the same rules as mnuSetup_Opening. This menu has no Select
    ''' item; linking is done through Edit.
    ''' </summary>
    Private Sub mnuPayoff_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuPayoff.Opening
        Dim mnuPayoffEdit As ToolStripMenuItem
        Dim mnuPayoffDelete As ToolStripMenuItem
        Dim mnuPayoffGotoSetup As ToolStripMenuItem
        Dim mnuPayoffDelete2 As ToolStripMenuItem
        mnuPayoffEdit = sender.items("mnuPayoffEdit")
        mnuPayoffDelete = sender.items("mnuPayoffDelete")
        mnuPayoffGotoSetup = sender.items("mnuPayoffGotoSetup")
        mnuPayoffDelete2 = sender.items("mnuPayoffDelete")
        Dim mnuUnlink As ToolStripMenuItem = sender.items("mnuUnlinkSetupScene")

        With lsvPayoffs
            If .Items.Count = 0 Then
                mnuPayoffGotoSetup.Visible = False
                mnuPayoffDelete2.Visible = False
                mnuPayoffEdit.Visible = False
                mnuPayoffDelete.Visible = False
                mnuUnlink.Visible = False
            ElseIf .SelectedItems.Count = 1 Then
                mnuPayoffEdit.Visible = True
                mnuPayoffDelete.Visible = True
                If CInt(.SelectedItems.Item(0).SubItems(4).Text) = 0 Then
                    mnuPayoffGotoSetup.Visible = False
                    mnuUnlink.Visible = False
                Else
                    mnuUnlink.Visible = True
                    mnuPayoffGotoSetup.Visible = True
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' After confirmation, deletes the selected pay-off. If it had a linked set-up (column 2
    ''' non-zero), the user either deletes that set-up too or keeps it with its ScenePayOffID reset
    ''' to DBNull, so no set-up is left pointing at the deleted pay-off.
    ''' </summary>
    Private Sub mnuPayoffDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPDeletePayoff.Click, mnuPayoffDelete.Click
        Dim drPayoff As DataRow
        Dim drSetup As DataRow
        Dim dtPayoffs As DataTable = mdsScreenPlay.Tables("tblScenePayoff")
        Dim dtSetups As DataTable = mdsScreenPlay.Tables("tblSceneSetup")


        If Me.lsvPayoffs.SelectedItems.Count = 1 Then
            If MessageBox.Show("Are you sure you want to delete " & lsvPayoffs.SelectedItems.Item(0).Text & "?", "Delete Pay-off", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                For Each drPayoff In dtPayoffs.Rows
                    ' Matches the pay-off's own ID in column 3. The row is deleted after the loop,
                    ' through the loop variable.
                    If drPayoff.Item("ScenePayoffID") = lsvPayoffs.SelectedItems.Item(0).SubItems(3).Text Then
                        Exit For
                    End If
                Next
                drPayoff.Delete()
                If CInt(lsvPayoffs.SelectedItems.Item(0).SubItems(2).Text) > 0 Then
                    If MessageBox.Show("Do you want to delete the related Set-up?", "Delete Pay-off", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        For Each drSetup In dtSetups.Rows
                            If drSetup.Item("SceneSetupID") = _
                                lsvPayoffs.SelectedItems.Item(0).SubItems(2).Text Then
                                Exit For
                            End If
                        Next
                        drSetup.Delete()
                    Else
                        For Each drSetup In dtSetups.Rows
                            If drSetup.Item("SceneSetupID") = _
                                lsvPayoffs.SelectedItems.Item(0).SubItems(2).Text Then
                                Exit For
                            End If
                        Next
                        drSetup.BeginEdit()
                        drSetup.Item("ScenePayOffID") = System.DBNull.Value
                        drSetup.EndEdit()
                    End If
                End If
                ' One write covers the pay-off and any set-up change.
                WriteScreenPlay(mdsScreenPlay)
                lsvPayoffs.SelectedItems.Item(0).Remove()
                mnActionTaken = ActionTaken.SetupPayOffChanged
            End If
        End If

    End Sub

    ''' <summary>
    ''' Ends the dialog, which hides rather than closes it, so the instance and its result
    ''' properties stay readable. Under Mono a dialog ended by Hide() leaves the board disabled.
    ''' </summary>
    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Keeps the zero-width ID columns (Tag "NoSize") from being dragged open by forcing the width
    ''' to 0 and cancelling the change.
    ''' </summary>
    Private Sub lsvSetups_ColumnWidthChanging(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles lsvSetups.ColumnWidthChanging
        If sender.columns.Item(e.ColumnIndex).Tag = "NoSize" Then
            e.NewWidth = 0
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Edits the selected set-up. The description is always saved to the row; the link is replaced
    ''' only when a pay-off is picked in the dialog, otherwise the old ScenePayOffID is kept.
    ''' </summary>
    Private Sub mnuSetupEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSEditSetup.Click, mnuSetupEdit.Click
        Dim drSceneCard As DataRow
        Dim drSceneSetup As DataRow
        Dim dtSetups As DataTable = mdsScreenPlay.Tables("tblSceneSetup")
        Dim dtCards As DataTable = mdsScreenPlay.Tables("tblSceneCard")
        Dim dlgAddSetupPayoff As New frmAddSetupPayoff

        If Me.lsvSetups.SelectedItems.Count = 1 Then
            For Each drSceneCard In dtCards.Rows
                If drSceneCard.Item("SceneCardID") = mnSceneCardID Then Exit For
            Next

            With dlgAddSetupPayoff
                .SceneCardPageNumber = CInt(drSceneCard.Item("PageNumber"))
                .ScreenPlayDataSet = mdsScreenPlay
                .txtDescription.Text = lsvSetups.SelectedItems(0).Text
                .SetuporPayoff = frmAddSetupPayoff.SetupPayoff.Setup
                .ShowDialog()
            End With

            If dlgAddSetupPayoff.DialogResult = Windows.Forms.DialogResult.Cancel Then
                dlgAddSetupPayoff.Close()
                dlgAddSetupPayoff = Nothing
                Exit Sub
            End If

            For Each drSceneSetup In dtSetups.Rows
                If drSceneSetup.Item("SceneSetupID") = CInt(lsvSetups.SelectedItems.Item(0).SubItems(3).Text) Then
                    With dlgAddSetupPayoff
                        drSceneSetup.Item("Setup") = .txtDescription.Text
                        If .lsvSetupsPayoffs.SelectedItems.Count = 1 Then
                            drSceneSetup.Item("ScenePayOffID") = .lsvSetupsPayoffs.SelectedItems(0).SubItems(2).Text
                        End If
                    End With
                End If
            Next

            WriteScreenPlay(mdsScreenPlay)
            Dim currentSetupItem As ListViewItem = lsvSetups.SelectedItems(0)
            currentSetupItem.Text = dlgAddSetupPayoff.txtDescription.Text
            With dlgAddSetupPayoff.lsvSetupsPayoffs.SelectedItems
                If .Count = 1 Then
                    currentSetupItem.SubItems(1).Text = .Item(0).Text & " in " & .Item(0).SubItems(1).Text
                    currentSetupItem.SubItems(2).Text = .Item(0).SubItems(2).Text
                    currentSetupItem.SubItems(4).Text = .Item(0).SubItems(3).Text
                End If
            End With

            dlgAddSetupPayoff.Dispose()
            mnActionTaken = ActionTaken.SetupPayOffChanged
        End If
    End Sub

    ''' <summary>
    ''' Unlinks from the set-up side: it resets the selected set-up's ScenePayOffID to DBNull, keeps
    ''' the pay-off row, and puts the unlinked values back into list columns 1, 2 and 4.
    ''' </summary>
    Private Sub mnuUnlinkPayoffScene_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSUnlinkPayoff.Click, mnuUnlinkPayoffScene.Click
        Dim drSetup As DataRow
        Dim dtSetups As DataTable = mdsScreenPlay.Tables("tblSceneSetup")


        If Me.lsvSetups.SelectedItems.Count = 1 Then
            For Each drSetup In dtSetups.Rows
                If drSetup.Item("SceneSetupID") = CInt(lsvSetups.SelectedItems.Item(0).SubItems(3).Text) Then
                    ' There is no Exit For, so every row with this SceneSetupID is cleared.
                    drSetup.Item("ScenePayOffID") = System.DBNull.Value
                End If
            Next

            WriteScreenPlay(mdsScreenPlay)
            Dim currentSetupItem = lsvSetups.SelectedItems(0)
            currentSetupItem.SubItems(1).Text = ""
            currentSetupItem.SubItems(2).Text = "0"
            currentSetupItem.SubItems(4).Text = "0"
            mnActionTaken = ActionTaken.SetupPayOffChanged
        End If
    End Sub

    ''' <summary>
    ''' Unlinks from the pay-off side. Because the link lives on set-up rows, it clears
    ''' ScenePayOffID on every set-up that points at this pay-off's own ID (column 3).
    ''' </summary>
    Private Sub mnuUnlinkSetupScene_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPUnlinkSetup.Click, mnuUnlinkSetupScene.Click
        Dim drSetup As DataRow
        Dim dtSetups As DataTable = mdsScreenPlay.Tables("tblSceneSetup")


        If Me.lsvPayoffs.SelectedItems.Count = 1 Then
            For Each drSetup In dtSetups.Rows
                ' AndAlso skips the numeric comparison for unlinked rows whose value is DBNull.
                If drSetup.Item("ScenePayoffID") IsNot System.DBNull.Value AndAlso _
                    drSetup.Item("ScenePayoffID") = CInt(lsvPayoffs.SelectedItems.Item(0).SubItems(3).Text) Then
                    drSetup.BeginEdit()
                    drSetup.Item("ScenePayOffID") = System.DBNull.Value
                    drSetup.EndEdit()
                End If
            Next
            WriteScreenPlay(mdsScreenPlay)
            Dim currentPayoffItem = lsvPayoffs.SelectedItems(0)
            currentPayoffItem.SubItems(1).Text = String.Empty
            currentPayoffItem.SubItems(2).Text = "0"
            currentPayoffItem.SubItems(4).Text = "0"
            mnActionTaken = ActionTaken.SetupPayOffChanged
        End If
    End Sub

    ''' <summary>
    ''' Passes the label's Tag ("SETUPPAYOFF" in the designer) to ShowHelp, then shows the help
    ''' dialog modally.
    ''' </summary>
    Private Sub lblAdvice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblAdvice.Click
        Dim dlgHelp As New frmHelp
        dlgHelp.ShowHelp(sender.tag)
        dlgHelp.ShowDialog()
        dlgHelp = Nothing
    End Sub

    Private Sub frmSetupPayoff_SizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged


    End Sub

    ''' <summary>
    ''' Splits extra height evenly between the two lists and restacks the pay-off label and list
    ''' below the first list. At the minimum height of 356 both lists keep their designed 66 pixels.
    ''' For example, Height 456 gives allocation 50 and lists 116 tall; with lsvSetups at top 115,
    ''' lblPayoff goes to 115+116+14=245 and lsvPayoffs to 262.
    ''' </summary>
    Private Sub frmSetupPayoff_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' The backslash is integer division, so an odd spare pixel is dropped before the result is
        ' stored as Single.
        Dim allocation As Single = (Me.Height - 356) \ 2
        Me.lsvSetups.Height = 66 + allocation
        Me.lblPayoff.Top = Me.lsvSetups.Location.Y + Me.lsvSetups.Height + 14
        Me.lsvPayoffs.Top = Me.lblPayoff.Top + 17
        Me.lsvPayoffs.Height = 66 + allocation
    End Sub

    ''' <summary>
    ''' Shows the menu bar's Set-up items, which start hidden in the designer, using the same
    ''' column-4 link rule as the context menu.
    ''' </summary>
    Private Sub lsvSetups_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lsvSetups.ItemSelectionChanged
        If lsvSetups.SelectedItems.Count = 1 Then
            mnuSEditSetup.Visible = True
            mnuSDeleteSetup.Visible = True
            If CInt(lsvSetups.SelectedItems.Item(0).SubItems(4).Text) = 0 Then
                mnuSGoToPayoff.Visible = False
                mnuSSelectPayoff.Visible = True
                mnuSUnlinkPayoff.Visible = False
            Else
                mnuSGoToPayoff.Visible = True
                mnuSSelectPayoff.Visible = True
                mnuSUnlinkPayoff.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the menu bar's Pay-off items on the same column-4 rule; Go To and Unlink appear only
    ''' when a set-up is linked.
    ''' </summary>
    Private Sub lsvPayoffs_ItemSelectionChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lsvPayoffs.ItemSelectionChanged
        If lsvPayoffs.SelectedItems.Count = 1 Then
            mnuPEditPayoff.Visible = True
            mnuPDeletePayoff.Visible = True
            If CInt(lsvPayoffs.SelectedItems.Item(0).SubItems(4).Text) = 0 Then
                mnuPGoToSetup.Visible = False
                mnuPUnlinkSetup.Visible = False
            Else
                mnuPGoToSetup.Visible = True
                mnuPUnlinkSetup.Visible = True
            End If
        End If
    End Sub


#End Region

End Class
