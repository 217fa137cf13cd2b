#Region " Imports "

Imports System.Xml.Serialization
Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

#End Region

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Main Menu Event Handlers "

#Region " Import & Export "

	''' <summary>
	''' Export reads from the stored file, not from any open board, which is why a matching open
	''' board with unsaved changes is saved first.
	''' </summary>
	Private Sub mnuScreenplayExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScreenplayExport.Click

		If lsvScreenplays.SelectedItems.Count = 0 Then
			MessageBox.Show("Please select a screenplay to Export.", "Export to Text")
			Exit Sub
		End If

		Dim writer As StreamWriter

		'Get a file name based on the Screenplay Title.
		Dim sFileName As String
		' Text gives the default file name, while Tag holds the ID used to find open boards and
		' the stored file.
		sFileName = lsvScreenplays.SelectedItems(0).Text

		With dlgFile
			.FileName = sFileName & ".tmg"
			.Filter = "(Windows to Windows Export)*.tmg|*.tmg"
			.CheckPathExists = True
			.Title = "Export to Text"
			If .ShowDialog = DialogResult.Cancel Then
				Exit Sub
			Else
				sFileName = .FileName
			End If
		End With

		' A name typed without the extension, such as "Draft", becomes "Draft.tmg" before writing.
		If Not sFileName.EndsWith(".tmg") Then
			sFileName &= ".tmg"
		End If
		' The progress form is shown without blocking and steps 0, 50, 100; Refresh repaints it
		' because the work runs on the UI thread.
		Dim frmStatus1 As New frmStatus
		frmStatus1.lblMessage.Text = "Exporting " & lsvScreenplays.SelectedItems(0).Text
		frmStatus1.pb.Value = 0
		frmStatus1.pb.Maximum = 100
		frmStatus1.Show()

		' Only the first open board whose ScreenPlayID equals the Tag is checked; the loop exits
		' after it whether or not a save was needed.
		For Each frm As Form In Application.OpenForms
			If TypeOf frm Is frmMovieBoard Then
				If CType(frm, frmMovieBoard).ScreenPlayID = lsvScreenplays.SelectedItems(0).Tag Then
					If CType(frm, frmMovieBoard).IChanged Then
						Dim bSuccess As Boolean = CType(frm, frmMovieBoard).SaveScreenPlay()
					End If
					Exit For
				End If
			End If
		Next

		Dim SerialReader As XmlSerializer = New XmlSerializer(GetType(DataSet))

		' The stored file path joins GetDatabasePath(), a fixed prefix, the screenplay ID and
		' ".stc", the same ID-keyed file that imports create through WriteScreenPlay.
		Dim sFile As String = GetDatabasePath() & "RensaVanScreenPlay" & lsvScreenplays.SelectedItems(0).Tag & ".stc"
		Dim sFileReader As New StreamReader(sFile)

		Dim ds As DataSet
		Try
			ds = CType(SerialReader.Deserialize(sFileReader), DataSet)
		Finally
			sFileReader.Close()
		End Try

		Dim dtblScreenplay As DataTable = ds.Tables("tblScreenPlay")
		Dim drScreenPlay As DataRow = dtblScreenplay.Rows(0)
		' Any page count other than 110 only warns; the export still goes ahead, for example with
		' 120.
		If drScreenPlay.Item("PageCount") <> 110 Then
			MessageBox.Show("This screenplay has " & drScreenPlay.Item("PageCount") & " and is only compatible with RensaVan Version 2.0 or higher.", "Export for Windows", MessageBoxButtons.OK, MessageBoxIcon.Warning)
		End If

		frmStatus1.pb.Value = 50
		frmStatus1.Refresh()
		' Clears any existing target first; DeleteFile throws when the file is absent, and that
		' case is swallowed here.
		Try
			My.Computer.FileSystem.DeleteFile(sFileName)
		Catch ex As Exception
			'ignore errors here, for now
		End Try

		Try
			' The DataSet is written unchanged, ScreenPlayID included; the .tmg import replaces
			' that ID on arrival.
			Dim SerialWriter As XmlSerializer = New XmlSerializer(GetType(DataSet))
			writer = New StreamWriter(sFileName)
			SerialWriter.Serialize(writer, ds)
			writer.Close()

			frmStatus1.pb.Value = 100
			frmStatus1.Refresh()
		Catch ex As Exception
			If writer IsNot Nothing Then writer.Close()
            MessageBox.Show(ex.Message, "File Error", MessageBoxButtons.OK)
			frmStatus1.Close()
			Exit Sub
		End Try
		frmStatus1.Close()
		frmStatus1 = Nothing

		MessageBox.Show("Screenplay Exported Successfully!", "Export Screenplay for Windows", MessageBoxButtons.OK, MessageBoxIcon.Warning)

	End Sub

	'<modification id="Import Option">
	Private Sub mnuScreenplayImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScreenplayImport.Click
		' Imports a .tmg file written by the export above: deserialize, give it a fresh
		' master-list ID, store, then refresh the list.
		Dim bSuccess As Boolean = False
		Dim ds As DataSet
		Dim dtblTemp As DataTable
		Dim lResult As Long
		Dim sFileName As String
		Dim sFileReader As StreamReader
		Dim SerialReader As XmlSerializer
		With dlgFileOpen
			' Prefills the name box with the wildcard so the dialog opens filtered to .tmg files.
			.FileName = "*.tmg"
			.Filter = "(Windows to Windows Import)*.tmg|*.tmg"
			.CheckFileExists = True
			.Title = "Select Screenplay to Import"
			.Multiselect = False

			If .ShowDialog = DialogResult.Cancel Then
				Exit Sub
			Else
				sFileName = .FileName
			End If
		End With

		Try
			SerialReader = New XmlSerializer(GetType(DataSet))
			sFileReader = New StreamReader(sFileName)
			ds = CType(SerialReader.Deserialize(sFileReader), DataSet)
			sFileReader.Close()
			' A file lacking tblScreenPlay or its first row throws here, which the Catch reports
			' and which skips the store step.
			dtblTemp = ds.Tables("tblScreenPlay")
			dtblTemp.Rows(0).BeginEdit()
			' The ID carried in the file is replaced by the one the master list returns, so
			' importing the same file twice gives two separate screenplays.
			lResult = AddScreenPlayToMasterList(dtblTemp.Rows(0).Item("Title"))
			dtblTemp.Rows(0).Item("ScreenPlayID") = lResult
			dtblTemp.Rows(0).EndEdit()

			' The new ID is set before WriteScreenPlay so the stored copy carries it; FillList
			' then shows the added title.
			WriteScreenPlay(ds)
			FillList()
		Catch ex As Exception
			If sFileReader IsNot Nothing Then sFileReader.Close()
			MessageBox.Show("Unable to import the selected screenplay due to " & ControlChars.CrLf & ex.Message, "Import Screenplay Error", MessageBoxButtons.OK)
		End Try

		dtblTemp = Nothing
	End Sub
	'</modification>


#End Region

#Region " Preferences "

	Private Sub mnuAutoTips_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAutoTips.Click
		' Toggles by reading the menu's current check state, then mirrors the new value back and
		' saves it as the text "True" or "False".
		gbAutoTips = Not mnuAutoTips.Checked
		mnuAutoTips.Checked = gbAutoTips
		SetValueForProperty("AutoTips", CStr(gbAutoTips))
	End Sub

	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		' Disabling the timer here makes each enable produce exactly one tick.
		bTick = True
		Timer1.Enabled = False
	End Sub

#End Region

#Region " Help "

	Private Sub mnuTutorial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTutorial.Click
		Dim rm As System.Resources.ResourceManager
		' Looks up HTML text by key from the ContextHelp resources; only the form setup below is
		' inside the Try, so a resource lookup error is not caught there.
		rm = New System.Resources.ResourceManager("MovieBoard.ContextHelp", GetType(My.Resources.ContextHelp).Assembly)
		Dim sHelp As String = rm.GetString("tutorial21")
		Dim frmB As New frmBrowser
		Try
			' The accept and decline buttons are hidden so frmBrowser only displays the text, and
			' its browser is sized to the form height minus 85 pixels.
			frmB.cmdAccept.Visible = False
			frmB.cmdDecline.Visible = False
			frmB.wb.Height = frmB.Height - 85
			frmB.Text = "RensaVan Tutorial"
			frmB.wb.DocumentText = sHelp
			frmB.Show()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Private Sub mnuUserGuide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUserGuide.Click
		Dim rm As System.Resources.ResourceManager
		' Same steps as the tutorial handler, with a different resource key and window title.
		rm = New System.Resources.ResourceManager("MovieBoard.ContextHelp", GetType(My.Resources.ContextHelp).Assembly)
		Dim sHelp As String = rm.GetString("RensaVanUserGuide")
		Dim frmB As New frmBrowser
		Try
			frmB.cmdAccept.Visible = False
			frmB.cmdDecline.Visible = False
			frmB.wb.Height = frmB.Height - 85
			frmB.Text = "RensaVan Tips"
			frmB.wb.DocumentText = sHelp
			frmB.Show()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try

	End Sub


#End Region

#End Region

#Region " Menu Item Event Handlers "

    ''' <summary>
    ''' One handler serves six menu items; every open board whose MenuTag equals the clicked item's
    ''' Tag is raised, since the loop does not stop at the first match.
    ''' </summary>
    Private Sub mnuScreenplay1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuScreenplay1.Click, mnuScreenplay2.Click, mnuScreenplay3.Click, mnuScreenplay4.Click, mnuScreenplay5.Click, mnuScreenplay6.Click
        For Each frm As Form In Application.OpenForms
            If TypeOf frm Is frmMovieBoard Then
                If CType(frm, frmMovieBoard).MenuTag = CType(sender, MenuItem).Tag Then
                    frm.Select()
                    frm.BringToFront()
                End If
            End If
        Next
    End Sub

    Private Sub mnuAllScreenplays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAllScreenplays.Click
        ' Indexes 0 to 5 map to MenuTag 1 to 6, so a visible item at index 2 raises boards tagged
        ' 3; boards are raised in order, leaving the highest tagged one on top.
        For index As Integer = 0 To 5
            If mnuScreenplays.MenuItems(index).Visible Then
                For Each frm As Form In Application.OpenForms
                    If TypeOf frm Is frmMovieBoard Then
                        If CType(frm, frmMovieBoard).MenuTag = index + 1 Then
                            frm.Select()
                            frm.BringToFront()
                        End If
                    End If
                Next
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds multi-line text with CRLF line ends, splitting on LF or, when no LF is found, on
    ''' "?"; text with neither separator is returned unchanged.
    ''' </summary>
    Private Function replaceLF(ByVal s As String) As String
        Dim sa() As String
        Dim toRet As String = String.Empty
        ' The test uses the index of the first occurrence, so a separator that appears only as the
        ' very first character does not cause a split.
        If s.IndexOf(vbLf) > 0 Then
            sa = s.Split(CChar(vbLf))
        ElseIf s.IndexOf("?"c) > 0 Then
            sa = s.Split("?"c)
        End If

        If sa Is Nothing Then
            Return s
        End If


        ' Example: "a" CR LF "b" LF splits into "a" CR, "b" and "", and gives "a" CRLF "b" CRLF
        ' CRLF, so the result always ends in CRLF and a trailing separator adds a blank line.
        For Each sSingle As String In sa
            ' Pieces that are empty or only whitespace, a lone CR included, become a bare CRLF, so
            ' their spaces are dropped.
            If sSingle.Trim.Length > 0 Then
                While (sSingle.StartsWith(vbCr))
                    sSingle = sSingle.Remove(0, 1)
                End While
                While (sSingle.StartsWith(vbLf))
                    sSingle = sSingle.Remove(0, 1)
                End While
                While (sSingle.EndsWith(vbCr))
                    sSingle = sSingle.Remove(sSingle.Length - 1, 1)
                End While
                While (sSingle.EndsWith(vbLf))
                    sSingle = sSingle.Remove(sSingle.Length - 1, 1)
                End While

                sSingle += vbCrLf
                toRet &= sSingle
            Else
                toRet &= vbCrLf
            End If
        Next
        Return toRet


    End Function

    Private Sub mnuFImportFromMac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFImportFromMac.Click

        ' Supplies the DataSet schema whose tblScreenPlay, tblSceneCard, tblSceneSetup and
        ' tblScenePayoff tables are filled below.
        Dim newSPset As DataSet = RensaVanMain.GetEmptyScreenPlay
        Dim dtblTemp As DataTable
        Dim dtblScenes As DataTable
        Dim dtblSetups As DataTable
        Dim dtblPayoffs As DataTable
        Dim drow As DataRow
        Dim drowS As DataRow
        Dim drowSetup As DataRow
        Dim drowPayoff As DataRow
        Dim fileName As String = String.Empty
        Dim FileContents As String = String.Empty

        Dim sLine As String
        Dim sCardVals As String = String.Empty
        Dim sScripts As String = String.Empty
        Dim sCard As String = String.Empty
        Dim sSetups As String = String.Empty
        Dim sSetup As String = String.Empty
        Dim sPayoffs As String = String.Empty
        Dim sPayoff As String = String.Empty

        Dim fileExists As Boolean = False

        Dim lResult As Long
        Dim poC As Integer
        Dim bitmapPoint As Integer
        With dlgFileOpen
            .FileName = "*.stcw"
            .Filter = "(Mac to Windows Import)*.stcw|*.stcw"
            .CheckFileExists = True
            .Title = "Select Mac Version Screenplay to Import"
            .Multiselect = False

            If .ShowDialog = DialogResult.Cancel Then
                Exit Sub
            Else
                fileName = .FileName
            End If
        End With

        Dim fout As StreamReader = Nothing
        Dim frmStatus1 As frmStatus = Nothing
        Try
            Dim bAllNew As Boolean = False
            fout = New StreamReader(fileName)
            FileContents = fout.ReadToEnd
            ' The whole file is read first; a PLATFORM value other than "MAC" stops the import
            ' before anything is created.
            If (GetValueForTag("PLATFORM", FileContents) <> "MAC") Then
                MessageBox.Show("The selected file was not exported from the Mac.", "Import From the Mac", MessageBoxButtons.OK)
                fout.Close()
                Exit Sub
            End If

            frmStatus1 = New frmStatus
            frmStatus1.lblMessage.Text = "Importing "
            frmStatus1.pb.Value = 0
            frmStatus1.pb.Maximum = 100
            frmStatus1.Show()
            frmStatus1.Refresh()

            'begin processing tag values.
            dtblTemp = newSPset.Tables("tblScreenPlay")
            drow = dtblTemp.NewRow
            drow.Item("Title") = GetValueForTag("TITLE", FileContents)

            sLine = GetValueForTag("LOGLINE", FileContents)
            drow.Item("LogLine") = replaceLF(sLine)

            drow.Item("Genre") = GetValueForTag("GENRE", FileContents)

            ' CInt throws on a missing or non-numeric value, which the Catch reports; FormWidth is
            ' used later to place cards across the board.
            drow.Item("FormWidth") = CInt(GetValueForTag("FORMWIDTH", FileContents))
            ' The window position and creation date come from this machine, not from the file.
            drow.Item("FormLeft") = 0
            drow.Item("FormTop") = 0
            drow.Item("CreatedDate") = Now()

            sLine = GetValueForTag("BEAT1", FileContents)
            drow.Item("Beat1") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT2", FileContents)
            drow.Item("Beat2") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT3", FileContents)
            drow.Item("Beat3") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT4", FileContents)
            drow.Item("Beat4") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT5", FileContents)
            drow.Item("Beat5") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT6", FileContents)
            drow.Item("Beat6") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT7", FileContents)
            drow.Item("Beat7") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT8", FileContents)
            drow.Item("Beat8") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT9", FileContents)
            drow.Item("Beat9") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT10", FileContents)
            drow.Item("Beat10") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT11", FileContents)
            drow.Item("Beat11") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT12", FileContents)
            drow.Item("Beat12") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT13", FileContents)
            drow.Item("Beat13") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT14", FileContents)
            drow.Item("Beat14") = replaceLF(sLine)

            sLine = GetValueForTag("BEAT15", FileContents)
            drow.Item("Beat15") = replaceLF(sLine)

            sLine = GetValueForTag("GENERALNOTES", FileContents)
            drow.Item("GeneralNotes") = replaceLF(sLine)

            ' Val gives 0 for a missing or non-numeric tag; that 0 marks a file with no page
            ' count, which gets 110 and has every card's horizontal position recomputed.
            drow.Item("PageCount") = Val(GetValueForTag("PAGECOUNT", FileContents))
            ' checks to see if we exported before we had a page count field.
            If drow.Item("PageCount") = 0 Then
                drow.Item("PageCount") = 110
                bAllNew = True
            End If

            ' Built only to read the Top of its act border labels for card placement; it is never
            ' shown and is released after the cards are read.
            Dim fmb As New frmMovieBoard

            Dim iAct1StartPage As Integer
            Dim iAct2StartPage As Integer
            Dim iAct3StartPage As Integer
            Dim iAct1EndPage As Integer
            Dim iAct2EndPage As Integer
            Dim iAct3EndPage As Integer
            Dim iAct4StartPage As Integer
            Dim iAct4EndPage As Integer

            ' With 110 pages: range 55, offset 56, pageNum CInt(24.75)=25, end 26, act 3 end
            ' 56+(55-26)=85, so the acts span 1-25, 26-55, 56-85 and 86-110; CInt rounds halves to
            ' even, so 111 pages gives a range of 56.
            iAct1StartPage = 1
            iAct2EndPage = CInt(drow.Item("PageCount") / 2)
            iAct3StartPage = iAct2EndPage + 1
            iAct1EndPage = CInt(iAct2EndPage * 0.45)
            iAct2StartPage = iAct1EndPage + 1
            iAct3EndPage = iAct3StartPage + (iAct2EndPage - iAct2StartPage)
            iAct4StartPage = iAct3EndPage + 1
            iAct4EndPage = CInt(drow.Item("PageCount"))
            dtblTemp.Rows.Add(drow)


            dtblScenes = newSPset.Tables("tblSceneCard")
            frmStatus1.pb.Value = 20
            frmStatus1.Show()
            ' Each pass reads the first SCENECARD inside the remaining text, then cuts that text
            ' past the first "</SCENECARD>" (12 characters); the loop ends at the first empty card
            ' value.
            sCardVals = GetValueForTag("SCENECARDS", FileContents)
            sCard = GetValueForTag("SCENECARD", sCardVals)
            Do Until sCard = String.Empty
                ' Rows.Add with no values appends a default row and returns it, so the fields are
                ' filled while the row is already in the table.
                drowS = dtblScenes.Rows.Add
                ' Card IDs are kept as given, so the SceneCardID values in the setups and payoffs
                ' below still refer to the right cards.
                drowS.Item("SceneCardID") = GetValueForTag("SCENECARDID", sCard)
                drowS.Item("Heading") = GetValueForTag("HEADING", sCard)

                sLine = GetValueForTag("DESCRIPTION", sCard)
                drowS.Item("Description") = replaceLF(sLine)

                sLine = GetValueForTag("NOTES", sCard)
                drowS.Item("Notes") = replaceLF(sLine)

                sLine = String.Empty
                ' Script lines are split on LF and have CR/LF trimmed from their ends; blank lines
                ' are dropped.
                sScripts = GetValueForTag("SCRIPT", sCard)
                If sScripts.Trim.Length > 0 Then
                    Dim sa() As String = sScripts.Split(CChar(vbLf))
                    For Each s As String In sa
                        If (s.Trim.Length > 0) Then
                            While (s.StartsWith(vbCr))
                                s = s.Remove(0, 1)
                            End While
                            While (s.StartsWith(vbLf))
                                s = s.Remove(0, 1)
                            End While
                            While (s.EndsWith(vbCr))
                                s = s.Remove(s.Length - 1, 1)
                            End While
                            While (s.EndsWith(vbLf))
                                s = s.Remove(s.Length - 1, 1)
                            End While

                            ' "--JOHN" becomes tab "JOHN" CRLF, "-Hi" becomes two tabs "Hi" and
                            ' two CRLFs, and any other line is kept with two CRLFs after it.
                            If (s.StartsWith("--")) Then
                                While s.StartsWith("-")
                                    s = s.Remove(0, 1)
                                End While
                                s = vbTab & s & vbCrLf
                                sLine &= s
                            ElseIf (s.StartsWith("-")) Then
                                While s.StartsWith("-")
                                    s = s.Remove(0, 1)
                                End While
                                s = vbTab & vbTab & s & vbCrLf & vbCrLf
                                sLine &= s
                            Else
                                s &= vbCrLf & vbCrLf
                                sLine &= s
                            End If
                        End If
                    Next

                End If
                drowS.Item("Script") = sLine

                sLine = GetValueForTag("EMOTIONALCHANGE", sCard)
                drowS.Item("EmotionalChange") = replaceLF(sLine)

                sLine = GetValueForTag("CONFLICT", sCard)
                drowS.Item("Conflict") = replaceLF(sLine)

                drowS.Item("PageNumber") = CInt(GetValueForTag("PAGENUMBER", sCard))
                drowS.Item("PositionLeft") = CInt(GetValueForTag("POSITIONLEFT", sCard))

                ' Fixed card width; the same 184 is taken off FormWidth when a left position is
                ' recomputed.
                drowS.Item("PositionWidth") = 184

                If bAllNew Then
                    ' A placeholder only; the block below replaces it with the computed fraction
                    ' when bAllNew is set.
                    drowS.Item("PositionPercentage") = 0
                Else
                    drowS.Item("PositionPercentage") = CDbl(GetValueForTag("POSITIONPERCENTAGE", sCard))
                End If

                ' The vertical position is the matching act border's Top plus 4; a page outside
                ' every range keeps the previous card's value, or 0 for the first card.
                If drowS.Item("PageNumber") >= iAct1StartPage And drowS.Item("PageNumber") <= iAct1EndPage Then
                    bitmapPoint = fmb.lblActBorder0.Top + 4
                ElseIf drowS.Item("PageNumber") >= iAct2StartPage And drowS.Item("PageNumber") <= iAct2EndPage Then
                    bitmapPoint = fmb.lblActBorder1.Top + 4
                ElseIf drowS.Item("PageNumber") >= iAct3StartPage And drowS.Item("PageNumber") <= iAct3EndPage Then
                    bitmapPoint = fmb.lblActBorder2.Top + 4
                ElseIf drowS.Item("PageNumber") >= iAct4StartPage And drowS.Item("PageNumber") <= iAct4EndPage Then
                    bitmapPoint = fmb.lblActBorder3.Top + 4
                End If
                drowS.Item("PositionTop") = bitmapPoint

                Dim bpstart As Integer
                Dim bpDelta As Single
                ' For old files, left = (FormWidth-184) * (page offset within act / act length
                ' minus one); page 40 with width 1000 gives 14/29 ≈ 0.483, so about 394, and an
                ' act's last page lands at the right edge.
                If bAllNew Then

                    If drowS.Item("PageNumber") >= iAct1StartPage And drowS.Item("PageNumber") <= iAct1EndPage Then
                        bpstart = CInt(drowS.Item("PageNumber") - 1)
                        poC = iAct1EndPage - iAct1StartPage
                        bitmapPoint = fmb.lblActBorder0.Top + 4
                    ElseIf drowS.Item("PageNumber") >= iAct2StartPage And drowS.Item("PageNumber") <= iAct2EndPage Then
                        bpstart = CInt(drowS.Item("PageNumber") - iAct2StartPage)
                        bitmapPoint = fmb.lblActBorder1.Top + 4
                        poC = iAct2EndPage - iAct2StartPage
                    ElseIf drowS.Item("PageNumber") >= iAct3StartPage And drowS.Item("PageNumber") <= iAct3EndPage Then
                        bpstart = CInt(drowS.Item("PageNumber") - iAct3StartPage)
                        poC = iAct3EndPage - iAct3StartPage
                        bitmapPoint = fmb.lblActBorder2.Top + 4
                    ElseIf drowS.Item("PageNumber") >= iAct4StartPage And drowS.Item("PageNumber") <= iAct4EndPage Then
                        bpstart = CInt(drowS.Item("PageNumber") - iAct4StartPage)
                        poC = iAct4EndPage - iAct4StartPage
                        bitmapPoint = fmb.lblActBorder3.Top + 4
                    End If
                    bpDelta = CSng(bpstart / poC)
                    drowS.Item("PositionLeft") = (drow.Item("FormWidth") - 184) * bpDelta
                    drowS.Item("PositionPercentage") = bpDelta

                End If
                ' ColorKey is kept as text, while keys 2 to 6 go through Val, so a missing value
                ' becomes 0.
                drowS.Item("ColorKey") = GetValueForTag("COLORKEY", sCard)
                drowS.Item("ColorKey2") = Val(GetValueForTag("COLORKEY2", sCard))
                drowS.Item("ColorKey3") = Val(GetValueForTag("COLORKEY3", sCard))
                drowS.Item("ColorKey4") = Val(GetValueForTag("COLORKEY4", sCard))
                drowS.Item("ColorKey5") = Val(GetValueForTag("COLORKEY5", sCard))
                drowS.Item("ColorKey6") = Val(GetValueForTag("COLORKEY6", sCard))
                ' A missing or "1" ONBOARD means the card is on the board; any other text stores
                ' its numeric value, so "0" gives 0.
                If GetValueForTag("ONBOARD", sCard) = "" Or GetValueForTag("ONBOARD", sCard) = "1" Then
                    drowS.Item("OnBoard") = True
                Else
                    drowS.Item("OnBoard") = Val(GetValueForTag("ONBOARD", sCard))
                End If
                sCardVals = sCardVals.Substring(sCardVals.IndexOf("</SCENECARD>") + 12)
                sCard = GetValueForTag("SCENECARD", sCardVals)
            Loop
            frmStatus1.pb.Value = 80
            frmStatus1.Show()
            fmb = Nothing
            dtblSetups = newSPset.Tables("tblSceneSetup")
            sSetups = GetValueForTag("SETUPS", FileContents)
            sSetup = GetValueForTag("SETUP", sSetups)
            ' Same extract-and-advance pattern, cutting past "</SETUP>" (8 characters); CInt
            ' throws on a missing ID, which ends the whole import in the Catch.
            Do Until sSetup = String.Empty
                drowSetup = dtblSetups.Rows.Add
                drowSetup.Item("SceneSetupID") = CInt(GetValueForTag("SCENESETUPID", sSetup))
                drowSetup.Item("SceneCardID") = CInt(GetValueForTag("SCENECARDID", sSetup))

                sLine = GetValueForTag("SCENESETUP", sSetup)
                drowSetup.Item("Setup") = replaceLF(sLine)

                drowSetup.Item("ScenePayoffID") = CInt(GetValueForTag("PAYOFFID", sSetup))
                sSetups = sSetups.Substring(sSetups.IndexOf("</SETUP>") + 8)
                sSetup = GetValueForTag("SETUP", sSetups)
            Loop

            dtblPayoffs = newSPset.Tables("tblScenePayoff")
            sPayoffs = GetValueForTag("PAYOFFS", FileContents)
            sPayoff = GetValueForTag("PAYOFF", sPayoffs)
            ' Cuts past "</PAYOFF>" (9 characters) on each pass; payoffs keep their file IDs, so
            ' the ScenePayoffID values on setups still match.
            Do Until sPayoff = String.Empty
                drowPayoff = dtblPayoffs.Rows.Add
                drowPayoff.Item("ScenePayoffID") = CInt(GetValueForTag("SCENEPAYOFFID", sPayoff))
                drowPayoff.Item("SceneCardID") = CInt(GetValueForTag("SCENECARDID", sPayoff))

                sLine = GetValueForTag("SCENEPAYOFF", sPayoff)
                drowPayoff.Item("Payoff") = replaceLF(sLine)

                sPayoffs = sPayoffs.Substring(sPayoffs.IndexOf("</PAYOFF>") + 9)
                sPayoff = GetValueForTag("PAYOFF", sPayoffs)
            Loop


            ' An exception in any parse step above jumps to the Catch before the master-list entry
            ' is added or anything is written.
            dtblTemp.Rows(0).BeginEdit()
            lResult = AddScreenPlayToMasterList(dtblTemp.Rows(0).Item("Title"))
            dtblTemp.Rows(0).Item("ScreenPlayID") = lResult
            dtblTemp.Rows(0).EndEdit()

            WriteScreenPlay(newSPset)
            FillList()
            fout.Close()
            frmStatus1.Close()
            frmStatus1 = Nothing
        Catch x As Exception
            ' The Catch closes the file reader and the progress form, then reports the failure.
            If fout IsNot Nothing Then fout.Close()
            If frmStatus1 IsNot Nothing Then frmStatus1.Close()
            MessageBox.Show("Unable to import the selected screenplay due to " & ControlChars.CrLf & x.Message, "Import Screenplay Error", MessageBoxButtons.OK)
        End Try

        dtblTemp = Nothing


    End Sub

End Class 'frmMain
