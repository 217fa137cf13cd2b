Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Xml


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Menu Selected Events"

#Region "File"
    ''' <summary>
    ''' Imports a screenwriting program's XML script as a new project. It validates the file, then
    ''' makes one pass over the Content paragraphs, building one scene card per scene and collecting
    ''' its text into that card's Script column. It then places every card on one of four act rows
    ''' by page number, registers the title to get a ScreenPlayID, and writes the dataset. Any
    ''' exception inside the Try shows a message and exits before FillList runs.
    ''' </summary>
    Private Sub menuImportFromFinalDraft8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuImportFromFinalDraft8.Click

        ' Starts from an empty project dataset; only its tblScreenPlay and tblSceneCard tables are
        ' filled here.
        Dim dsNew As DataSet = RensaVanMain.GetEmptyScreenPlay

        Dim strFileToImport As String = String.Empty
        Dim strTitle As String = String.Empty

        Dim strCeSection As String = String.Empty

        Dim strContent As String = String.Empty

        Dim rowMovie, rowScene As DataRow


        Dim tblScreenPlay, tblSceneCard As DataTable
        Dim boolSceneCard As Boolean = False
        ' Page given to cards opened by a numbered non-heading paragraph; it stays "1" until a
        ' scene heading supplies a page.
        Dim strLastPageNumber As String = "1"
        Dim strHeading As String = String.Empty
        Dim strDescription As String = String.Empty
        ' True while no card is open. Text gathered while it is True is thrown away, because
        ' opening the next card clears strScript; this drops both the text before the first
        ' heading and the text after an omitted scene.
        Dim boolWaitingForScene As Boolean = True
        Dim boolSkipDialogue As Boolean = False
        ' Set only when a scene heading carries a SceneProperties child; the import refuses
        ' scripts where it stays False.
        Dim boolF2C As Boolean = False
        Dim strScript As String = String.Empty
        Dim strActionSummary As String = String.Empty
        Dim strLine As String = String.Empty

        Dim dlg As OpenFileDialog = Me.dlgFileOpen
        dlg.FileName = "*.fdx"

        dlg.Filter = "(Final Draft 8 File)*.fdx|*.fdx"
        dlg.CheckFileExists = True
        dlg.Title = "Select Final Draft 8 File to Import"
        dlg.Multiselect = False
        If dlg.ShowDialog() = DialogResult.Cancel Then Exit Sub
        strFileToImport = dlg.FileName
        dlg = Nothing

        Try
            ' Takes the file name after the last backslash or slash and cuts it at the first dot, so
            ' "my.draft.fdx" gives the title "my". A name with no dot makes Substring throw, and
            ' the Catch reports it.
            Dim strScriptName As String = strFileToImport.Substring(strFileToImport.LastIndexOfAny("\/".ToCharArray) + 1)

            strScriptName = strScriptName.Substring(0, strScriptName.IndexOf("."))


            Dim xml As XmlDocument = New XmlDocument
            ' With no resolver, Load does not fetch external DTDs or entities that the file refers
            ' to.
            xml.XmlResolver = Nothing

            xml.Load(strFileToImport)

            'Make sure this is indeed a Final Draft 8 document
            Dim elemDraft As XmlElement = xml.SelectSingleNode("FinalDraft")
            ' A missing root element named FinalDraft means the file is not in the expected
            ' format.
            If elemDraft Is Nothing Then
                MessageBox.Show(strFileToImport & " is not a Final Draft Version 8 file.", "Import from Final Draft Version 8", MessageBoxButtons.OK)
                Exit Sub
            Else
                If elemDraft.GetAttribute("DocumentType") Is Nothing OrElse Not elemDraft.GetAttribute("DocumentType") = "Script" Then
                    MessageBox.Show("The DocumentType must be identified as a Script.", "Import from Final Draft Version 8", MessageBoxButtons.OK)

                    Exit Sub

                End If

            End If


            'get the actual content of the document to import
            Dim elemContent As XmlElement = xml.SelectSingleNode("/FinalDraft/Content")
            If elemContent Is Nothing Then
                MessageBox.Show(strFileToImport & " is not a Final Draft Version 8 file.", "Import from Final Draft Version 8", MessageBoxButtons.OK)
                Exit Sub
            End If

            Cursor.Current = Cursors.WaitCursor

            Dim strPageNumber As String = "0"
            Dim intPageNumberStart As Int32

            'Determine if we have page numbers at the start of the scene headings
            For Each scene As XmlElement In elemContent.ChildNodes
                ' Only Scene Heading paragraphs are inspected. Each SceneProperties child
                ' overwrites intPageNumberStart, so it ends up holding the page of the last such
                ' heading. With headings on pages 1, 3 and 7 it holds 7.
                If scene.GetAttribute("Type") = "Scene Heading" Then
                    For Each elemSceneHeading As XmlElement In scene.ChildNodes

                        Select Case elemSceneHeading.Name

                            Case "SceneProperties"
                                If Not elemSceneHeading.GetAttribute("Page") Is Nothing Then
                                    intPageNumberStart = CInt(Val(elemSceneHeading.GetAttribute("Page")))
                                    boolF2C = True
                                End If

                        End Select

                    Next
                End If
            Next

            If Not boolF2C Then
                MessageBox.Show("The script must include page numbers.", "Import From Final Draft Version 8 File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Cursor.Current = Cursors.Default
                Exit Sub
            End If


            ' Because intPageNumberStart is the last heading's page, this rejects scripts whose
            ' final scene starts before page 4.
            If boolF2C And intPageNumberStart < 4 Then
                MessageBox.Show("The script you are importing must have at least four pages.", "Import From Final Draft Version 8 File", MessageBoxButtons.OK)
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

            tblScreenPlay = dsNew.Tables("tblScreenPlay")
            ' The project row gets the file-derived title and placeholder text for the log line,
            ' genre and all fifteen beats.
            rowMovie = tblScreenPlay.NewRow

            rowMovie("Title") = strScriptName

            rowMovie("LogLine") = "Unknown"
            rowMovie("Genre") = "Unknown"
            rowMovie("FormWidth") = 1000
            rowMovie("FormLeft") = 0
            rowMovie("FormTop") = 0
            rowMovie("CreatedDate") = Now()
            rowMovie("Beat1") = "Unknown"
            rowMovie("Beat2") = "Unknown"
            rowMovie("Beat3") = "Unknown"
            rowMovie("Beat4") = "Unknown"
            rowMovie("Beat5") = "Unknown"
            rowMovie("Beat6") = "Unknown"
            rowMovie("Beat7") = "Unknown"
            rowMovie("Beat8") = "Unknown"
            rowMovie("Beat9") = "Unknown"
            rowMovie("Beat10") = "Unknown"
            rowMovie("Beat11") = "Unknown"
            rowMovie("Beat12") = "Unknown"
            rowMovie("Beat13") = "Unknown"
            rowMovie("Beat14") = "Unknown"
            rowMovie("Beat15") = "Unknown"

            tblScreenPlay.Rows.Add(rowMovie)
            ' Re-reads the first row, which is the row just added when the template table held no
            ' rows before. The later project fields are written inside this BeginEdit and
            ' committed by EndEdit after the ScreenPlayID is set.
            rowMovie = dsNew.Tables("tblScreenplay").Rows(0)
            rowMovie.BeginEdit()
            tblSceneCard = dsNew.Tables("tblSceneCard")

            'reset the heading and description for the scene card we are now looking at
            For Each elemChildNode As XmlElement In elemContent.ChildNodes
                If elemChildNode.Name = "Paragraph" Then
                    ' A paragraph with a Number attribute that is not a scene heading still begins
                    ' a new card. GetAttribute returns an empty string when the attribute is
                    ' absent, so unnumbered paragraphs skip this block.
                    If elemChildNode.GetAttribute("Number").ToString <> String.Empty Then
                        If elemChildNode.GetAttribute("Type") <> "Scene Heading" Then

                            ' Closes the open card before a new one starts. Its ID is taken from
                            ' the table as it stands, before this row is added.
                            If boolWaitingForScene = False Then

                                rowScene("SceneCardID") = RensaVanMain.GetNewSceneCardID(dsNew.Tables("tblSceneCard"))
                                rowScene("Script") = strScript
                                rowScene("PositionWidth") = 184
                                rowScene("Description") = String.Empty
                                rowScene("Notes") = String.Empty
                                rowScene("EmotionalChange") = String.Empty
                                rowScene("Conflict") = String.Empty

                                tblSceneCard.Rows.Add(rowScene)
                                strDescription = String.Empty
                                strScript = String.Empty
                            End If


                            Dim boolOmitted As Boolean = False

                            ' An OmittedScene child marks the scene as cut, so no card is opened
                            ' and the following text is discarded.
                            For Each omittedscene As XmlElement In elemChildNode.ChildNodes
                                If omittedscene.Name = "OmittedScene" Then

                                    boolWaitingForScene = True
                                    boolOmitted = True
                                End If
                            Next

                            ' Such a card has no heading text of its own, so it is labelled
                            ' UNSPECIFIED and placed on the page of the last real heading.
                            If Not boolOmitted Then
                                strScript = String.Empty
                                rowScene = tblSceneCard.NewRow

                                rowScene("PageNumber") = strLastPageNumber
                                rowScene("Heading") = "UNSPECIFIED"

                                strScript = String.Empty
                                rowScene("OnBoard") = True

                                strScript = String.Empty
                                boolWaitingForScene = False
                            End If

                        End If
                    End If

                    Select Case elemChildNode.GetAttribute("Type")
                        Case "Scene Heading"

                            ' Same close-out as above: the previous card is stored with the text
                            ' gathered since its heading.
                            If boolWaitingForScene = False Then

                                rowScene("SceneCardID") = RensaVanMain.GetNewSceneCardID(dsNew.Tables("tblSceneCard"))
                                rowScene("Script") = strScript
                                rowScene("PositionWidth") = 184
                                rowScene("Description") = String.Empty
                                rowScene("Notes") = String.Empty
                                rowScene("EmotionalChange") = String.Empty
                                rowScene("Conflict") = String.Empty

                                tblSceneCard.Rows.Add(rowScene)
                                strDescription = String.Empty
                                strScript = String.Empty
                            End If


                            Dim boolOmitted As Boolean = False

                            For Each omittedscene As XmlElement In elemChildNode.ChildNodes
                                If omittedscene.Name = "OmittedScene" Then

                                    boolWaitingForScene = True
                                    boolOmitted = True
                                End If
                            Next

                            If Not boolOmitted Then
                                strScript = String.Empty
                                rowScene = tblSceneCard.NewRow


                                ' SceneProperties gives the page, and Val turns a missing or
                                ' non-numeric Page into 0. Text children are joined to form the
                                ' heading.
                                For Each elemSceneHeading As XmlElement In elemChildNode.ChildNodes

                                    Select Case elemSceneHeading.Name

                                        Case "SceneProperties"
                                            rowScene("PageNumber") = Val(elemSceneHeading.GetAttribute("Page"))
                                            ' Remembered so that later unnumbered cards and the
                                            ' project's PageCount use the latest heading page.
                                            strLastPageNumber = rowScene("PageNumber")

                                        Case "Text"
                                            strScript &= (elemSceneHeading.InnerText)

                                    End Select

                                Next

                                ' The heading text was built in strScript, which is cleared next
                                ' so that the card's script body starts empty.
                                rowScene("Heading") = strScript.ToUpper

                                rowScene("OnBoard") = True

                                strScript = String.Empty
                                boolWaitingForScene = False
                            End If

                        Case "Action"
                            ' When the first child is a bare text node, the whole InnerText is
                            ' used. Otherwise only Text elements are read, and AllCaps styling is
                            ' applied by upper-casing.
                            If elemChildNode.ChildNodes.Count = 0 OrElse elemChildNode.ChildNodes.Item(0).Name = "#text" Then
                                strScript &= elemChildNode.InnerText
                            Else
                                For Each element As XmlElement In elemChildNode.ChildNodes

                                    Select Case element.Name
                                        Case "Text"
                                            If element.GetAttribute("Style") = "AllCaps" Then
                                                strScript &= element.InnerText.ToUpper

                                            Else
                                                strScript &= element.InnerText
                                            End If

                                    End Select

                                Next
                            End If

                            ' Action and dialogue blocks end with a blank line, while character
                            ' and parenthetical lines end with a single line break.
                            strScript &= vbCrLf & vbCrLf
                        Case "Character"
                            ' Indents in the stored script are two tabs before a character name, a
                            ' tab plus five spaces before a parenthetical, and one tab before
                            ' dialogue.
                            strScript &= vbTab & vbTab
                            If elemChildNode.ChildNodes.Count = 0 OrElse elemChildNode.ChildNodes.Item(0).Name = "#text" Then
                                strScript &= elemChildNode.InnerText.ToUpper
                            Else
                                For Each element As XmlElement In elemChildNode.ChildNodes

                                    Select Case element.Name
                                        Case "Text"

                                            strScript &= element.InnerText.Trim.ToUpper

                                    End Select

                                Next
                            End If

                            strScript &= vbCrLf

                        Case "Parenthetical"
                            strScript &= vbTab & "     "
                            If elemChildNode.ChildNodes.Count = 0 OrElse elemChildNode.ChildNodes.Item(0).Name = "#text" Then
                                strScript &= elemChildNode.InnerText
                            Else
                                For Each element As XmlElement In elemChildNode.ChildNodes

                                    Select Case element.Name
                                        Case "Text"
                                            If element.GetAttribute("Style") = "AllCaps" Then
                                                strScript &= element.InnerText.ToUpper.Trim

                                            Else
                                                strScript &= element.InnerText.Trim
                                            End If

                                    End Select

                                Next
                            End If
                            strScript &= vbCrLf

                        Case "Dialogue"
                            strScript &= vbTab
                            If elemChildNode.ChildNodes.Count = 0 OrElse elemChildNode.ChildNodes.Item(0).Name = "#text" Then
                                strScript &= elemChildNode.InnerText
                            Else
                                For Each element As XmlElement In elemChildNode.ChildNodes

                                    Select Case element.Name
                                        Case "Text"
                                            If element.GetAttribute("Style") = "AllCaps" Then
                                                strScript &= element.InnerText.ToUpper

                                            Else
                                                strScript &= element.InnerText
                                            End If

                                    End Select

                                Next
                            End If
                            strScript &= vbCrLf & vbCrLf

                        'Handle dual dialogue lines
                        Case "General"
                            ' Dual dialogue nests its own Paragraph elements inside a DualDialogue
                            ' child. They are written one after the other, with the same layout as
                            ' ordinary character, parenthetical and dialogue lines.
                            For Each dialoguepart As XmlElement In elemChildNode.ChildNodes
                                If dialoguepart.Name = "DualDialogue" Then
                                    Dim strDialogPartType As String
                                    For Each paragraph As XmlElement In dialoguepart.ChildNodes
                                        If paragraph.Name = "Paragraph" Then
                                            strDialogPartType = paragraph.GetAttribute("Type")

                                            Select Case strDialogPartType
                                                Case "Character"
                                                    strScript &= vbTab & vbTab
                                                    If paragraph.ChildNodes.Count = 0 OrElse paragraph.ChildNodes.Item(0).Name = "#text" Then
                                                        strScript &= paragraph.InnerText.ToUpper
                                                    Else
                                                        For Each element As XmlElement In paragraph.ChildNodes

                                                            Select Case element.Name
                                                                Case "Text"

                                                                    strScript &= element.InnerText.Trim.ToUpper

                                                            End Select

                                                        Next
                                                    End If

                                                    strScript &= vbCrLf

                                                Case "Parenthetical"
                                                    strScript &= vbTab & "     "


                                                    If paragraph.ChildNodes.Count = 0 OrElse paragraph.ChildNodes.Item(0).Name = "#text" Then
                                                        strScript &= paragraph.InnerText
                                                    Else
                                                        For Each element As XmlElement In paragraph.ChildNodes

                                                            Select Case element.Name
                                                                Case "Text"
                                                                    If element.GetAttribute("Style") = "AllCaps" Then
                                                                        strScript &= element.InnerText.ToUpper.Trim

                                                                    Else
                                                                        strScript &= element.InnerText.Trim
                                                                    End If

                                                            End Select

                                                        Next
                                                    End If
                                                    strScript &= vbCrLf

                                                Case "Dialogue"
                                                    strScript &= vbTab

                                                    If paragraph.ChildNodes.Count = 0 OrElse paragraph.ChildNodes.Item(0).Name = "#text" Then
                                                        strScript &= paragraph.InnerText
                                                    Else
                                                        For Each element As XmlElement In paragraph.ChildNodes

                                                            Select Case element.Name
                                                                Case "Text"
                                                                    If element.GetAttribute("Style") = "AllCaps" Then
                                                                        strScript &= element.InnerText.ToUpper

                                                                    Else
                                                                        strScript &= element.InnerText
                                                                    End If

                                                            End Select

                                                        Next
                                                    End If
                                                    strScript &= vbCrLf & vbCrLf

                                            End Select

                                        End If


                                    Next
                                End If
                            Next

                        ' Shots and transitions add nothing to the card script, and any other
                        ' paragraph type is ignored.
                        Case "Shot"

                        Case "Transition"

                    End Select

                End If

            Next


            ' The loop only closes a card when the next one starts, so the last open card is
            ' finished and added here.
            If boolWaitingForScene = False Then
                rowScene("Script") = strScript
                rowScene("PositionWidth") = 184
                rowScene("Description") = String.Empty
                rowScene("Notes") = String.Empty
                rowScene("EmotionalChange") = String.Empty
                rowScene("Conflict") = String.Empty
            End If

            ' The page count is the page of the last non-omitted scene heading, not a count of
            ' pages in the file.
            rowMovie("PageCount") = strLastPageNumber
            rowMovie("FormWidth") = 1000

            If boolWaitingForScene = False Then
                rowScene("SceneCardID") = RensaVanMain.GetNewSceneCardID(dsNew.Tables("tblSceneCard"))


                tblSceneCard.Rows.Add(rowScene)
            End If

            ' The page range is split into four acts. For a last page of 110: act 2 ends at 110/2
            ' = 55, act 3 starts at 56, act 1 ends at 55*0.45 = 24.75, rounded to 25, and act 2
            ' starts at 26. Act 3 ends at 56+(55-26) = 85, and act 4 runs from 86 to 110. Integer
            ' conversion rounds halves to even, so a last page of 109 gives 54.5, which becomes
            ' 54.
            Dim intAct1StartPage As Integer = 1
            Dim intAct2EndPage As Integer = CDbl(strLastPageNumber) / 2
            Dim intAct3StartPage As Integer = intAct2EndPage + 1
            Dim intAct1EndPage As Integer = intAct2EndPage * 0.45
            Dim intAct2StartPage As Integer = intAct1EndPage + 1
            Dim intAct3EndPage As Integer = intAct3StartPage + (intAct2EndPage - intAct2StartPage)
            Dim intAct4StartPage As Integer = intAct3EndPage + 1
            Dim intAct4EndPage As Integer = CInt(strLastPageNumber)

            ' Index of the current row, kept alongside the For Each so the previous row can be
            ' read as Rows(i - 1).
            Dim i As Integer = -1

            Dim tblCounter As DataTable
            tblCounter = tblSceneCard.Clone

            ' The board form is created only to read the Top of its four act border labels, which
            ' set each row's vertical position plus 4.
            Dim brdTemp As New frmMovieBoard
            For Each Row As DataRow In tblSceneCard.Rows

                i += 1

                Dim posTop As Integer
                Dim posLeft As Integer
                Dim posPages As Integer

                ' posLeft is the page's offset inside its act and posPages is the act's length.
                ' With the example above, page 13 gives 12 of 25 in act 1. These locals have no
                ' initializer, so a page outside every range keeps the previous iteration's
                ' values.
                If Row("PageNumber") >= intAct1StartPage And Row("PageNumber") <= intAct1EndPage Then

                    posLeft = Row("PageNumber") - 1
                    posPages = (intAct1EndPage - intAct1StartPage) + 1
                    posTop = brdTemp.lblActBorder0.Top + 4

                ElseIf Row("PageNumber") >= intAct2StartPage And Row("PageNumber") <= intAct2EndPage Then
                    posLeft = Row("PageNumber") - intAct2StartPage
                    posTop = brdTemp.lblActBorder1.Top + 4
                    posPages = (intAct2EndPage - intAct2StartPage) + 1

                ElseIf Row("PageNumber") >= intAct3StartPage And Row("PageNumber") <= intAct3EndPage Then
                    posLeft = Row("PageNumber") - intAct3StartPage
                    posPages = (intAct3EndPage - intAct3StartPage) + 1
                    posTop = brdTemp.lblActBorder2.Top + 4
                ElseIf Row("PageNumber") >= intAct4StartPage And Row("PageNumber") <= intAct4EndPage Then
                    posLeft = Row("PageNumber") - intAct4StartPage
                    posPages = (intAct4EndPage - intAct4StartPage) + 1
                    posTop = brdTemp.lblActBorder3.Top + 4

                End If

                Dim posPercentage As Single

                ' Guards against dividing by a zero-length act. Page 13 in act 1 gives 12/25 =
                ' 0.48.
                If posPages = 0 Then
                    posPercentage = 0
                Else
                    posPercentage = posLeft / posPages
                End If

                ' Cards on the same page as the previous card are moved right by an equal share of
                ' one page. With two cards on page 13 of a 25-page act, the share is
                ' (100/2)*0.01*(1/25) = 0.02, so the second card sits at 0.48 + 0.02 = 0.50. The
                ' previous row's PositionPercentage was already written one iteration earlier, so
                ' rows must be handled in table order.
                If Not Row Is tblSceneCard.Rows(0) Then
                    If Row("PageNumber") = tblSceneCard.Rows(i - 1).Item("PageNumber") Then
                        Dim intCounterpage As Int32 = 0
                        For Each SameRow As DataRow In tblSceneCard.Rows

                            If SameRow("PageNumber") = Row("PageNumber") Then
                                intCounterpage += 1
                            End If

                        Next
                        posPercentage = ((100 / intCounterpage) * 0.01 * (1 / posPages)) + tblSceneCard.Rows(i - 1).Item("PositionPercentage")
                    End If

                End If

                Row.BeginEdit()
                Row.Item("PositionTop") = posTop
                ' The fraction of the act is scaled to a row width of 816, so 0.48 gives 391.68
                ' before conversion to the column's type.
                Row.Item("PositionLeft") = posPercentage * 816
                Row.Item("PositionPercentage") = posPercentage
                Row.Item("Description") = String.Empty
                Row.Item("Notes") = String.Empty
                Row.Item("ColorKey") = 0
                Row.Item("ColorKey2") = 0
                Row.Item("ColorKey3") = 0
                Row.Item("ColorKey4") = 0
                Row.Item("ColorKey5") = 0
                Row.Item("ColorKey6") = 0
                Row.EndEdit()

            Next
            brdTemp.Dispose()

            ' The new title is registered first so the project row carries its ScreenPlayID before
            ' the dataset is written.
            Dim lngScreenPlayID As Long = RensaVanMain.AddScreenPlayToMasterList(rowMovie("Title"))
            rowMovie("ScreenPlayID") = lngScreenPlayID

            rowMovie.EndEdit()
            RensaVanMain.WriteScreenPlay(dsNew)


        Catch ex As Exception
            MessageBox.Show("Unable to import the file due to the following:" & vbCrLf & ex.Message, "Import from Final Draft Version 8", MessageBoxButtons.OK)
            Exit Sub
        End Try

        ' Runs only after a successful import, because every failure exits from the Catch.
        FillList()
        Cursor.Current = Cursors.Default
        MessageBox.Show("The script was imported successfully.", "Import from Final Draft 8", MessageBoxButtons.OK)
    End Sub

#End Region

#Region "License Activation"
    ''' <summary>
    ''' Asks the activation web service for the current licence quantity for this installation's
    ''' serial number. It then stores that number in the Configuration table of the multi-user
    ''' database beside the executable, while a status form shows progress.
    ''' </summary>
    Private Sub menuUpdateLicenseQuantity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuUpdateLicenseQuantity.Click
        Dim wsActivate As New com.calvelio.www.RensaVanActivation

        ' The array has nine slots (0 to 8). Slot 0 holds "5", slot 1 the stored serial number and
        ' slot 2 "Update"; slots 3 to 7 are empty strings and slot 8 stays Nothing.
        Dim strInput(8) As String

        strInput(0) = "5"
        strInput(1) = RensaVanMain.GetValueForProperty("SerialNumber")
        strInput(2) = "Update"
        strInput(3) = String.Empty
        strInput(4) = String.Empty
        strInput(5) = String.Empty
        strInput(6) = String.Empty
        strInput(7) = String.Empty

        Dim status As frmStatus = New frmStatus
        Cursor = Cursors.WaitCursor
        status.pb.Maximum = 10
        status.lblMessage.Text = "Updating Licenses..."
        status.Show()

        ' The returned Long is used as the new quantity. This call sits before the Try, so its
        ' errors are not handled by the Catch below.
        Dim lngQuantity As Long = wsActivate.ActivateV2(strInput)


        status.pb.Value = 5

        Dim strDataSource As String = Application.StartupPath & "\STCMultiUser.mdb"

        Dim OleDbConnection As New OleDb.OleDbConnection


        ' The Jet provider opens the .mdb file found in the application's startup folder.
        OleDbConnection.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " & _
            "Data Source=""" & strDataSource & """;" & _
            "Jet OLEDB:Database Password='YOUR_DATABASE_PASSWORD'"


        Try
            OleDbConnection.Open()


            ' The quantity is a Long, so its text is only digits. The serial number is bound to
            ' the "?" placeholder, and OleDb matches placeholders by position, not by parameter
            ' name.
            Dim OleDbCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand("Update Configuration set Quantity = " & lngQuantity.ToString & " WHERE SerialNumber = ?", OleDbConnection)
            ' A Nothing serial number is sent as an empty string.
            OleDbCommand.Parameters.AddWithValue("@SerialNumber", If(strInput(1), String.Empty))

            Dim intResult As Long = OleDbCommand.ExecuteNonQuery()


            OleDbConnection.Close()

            status.pb.Value = 10
            Cursor = Cursors.Default

            ' The confirmation is shown only when exactly one Configuration row matched. If no row
            ' has this serial number, nothing is shown.
            If intResult = 1 Then
                MessageBox.Show("Your client license quantity has been updated to " & lngQuantity.ToString & ".", "Update License Quantity", MessageBoxButtons.OK)
            End If
        Catch ex As Exception
            ' The connection may have failed before opening or after, so it is closed only when it
            ' is still open.
            If OleDbConnection.State <> ConnectionState.Closed Then
                OleDbConnection.Close()
            End If
            Cursor = Cursors.Default
            MessageBox.Show("Unable to update your client licenses at this time due to: " & vbCrLf & ex.Message)
        End Try


        ' The status form is closed on both the success path and the error path, since both leave
        ' the Try normally.
        status.Close()
        status = Nothing

    End Sub


#End Region

#End Region

End Class
