' Exercises the main window's copy, export and import handlers end to end against a fresh data
' folder. Each handler's dialogs are answered in advance through a DialogDriver, and the written
' files or stored screenplays are then read back. Most tests first build a fifteen-card screenplay
' with MakeScreenplay, which edits the stored file directly and reselects it, so every handler
' starts from a known state. Round-trip tests find the original and the imported copy by ascending
' ID in the list view and compare their stored DataSets. Refusal tests check the exact message
' text and that no screenplay was added. Each test body runs inside OnUi and starts with
' NewDataFolder.
Imports System.Linq
Imports System.Xml.Serialization
Imports MovieBoard

''' <summary>
''' The list jobs of the main window that copy, export and import screenplays: Save As, Export to
''' Text, .tmg, Mac, Final Draft/Avid text, .fcf and .fdx.
''' </summary>
Public Class ListJobTests
    ''' <summary>
    ''' The cue line has two tabs and the dialogue line one, and the blank lines between them yield
    ''' no records: the .fcf test expects only three script records from this text, with type 3 for
    ''' the cue.
    ''' </summary>
    Private Const Script1 As String = "They run." & vbCrLf & vbCrLf & vbTab & vbTab & "BOB" & vbCrLf & vbTab & "Hello." & vbCrLf & vbCrLf

    ''' <summary>
    ''' Makes a screenplay through File > New, gives its first cards headings, a script, a colour
    ''' and a set-up paid off later, takes its last card off the board, and selects it in the list.
    ''' </summary>
    Private Function MakeScreenplay(ByVal sTitle As String) As DataSet
        ' NewScreenplay leaves a board open, and it is closed before the stored file is read,
        ' edited and written back.
        Dim oBoard = NewScreenplay(sTitle)
        Dim nID As Integer = oBoard.ScreenPlayID
        CloseBoard(oBoard)
        Dim ds = ReadScreenplay(nID)
        Dim rows = ds.Tables("tblSceneCard").Rows
        rows(0)("Heading") = "INT. BANK - NIGHT"
        rows(0)("Script") = Script1
        rows(1)("Heading") = "EXT. STREET - DAY"
        rows(1)("ColorKey") = 3
        rows(2)("Heading") = "INT. VAULT - NIGHT"
        ' Index 14 is the fifteenth card, and taking it off the board is what leaves 14 headings
        ' in the .fcf and .fdx exports.
        rows(14)("OnBoard") = False
        ' The set-up hangs on the first card and the pay-off on the third, so the round trips can
        ' check both tables.
        ds.Tables("tblSceneSetup").Rows.Add(1, rows(0)("SceneCardID"), "The key", 1)
        ds.Tables("tblScenePayoff").Rows.Add(1, rows(2)("SceneCardID"), "The key opens the vault")
        ' The edited DataSet is written back before the screenplay is selected, so the handlers
        ' read these changes from disk.
        RensaVanMain.WriteScreenPlay(ds)
        SelectScreenplay(sTitle)
        Return ds
    End Function

    ''' <summary>
    ''' Loads the stored XML-serialized DataSet straight from the data folder, so checks see what
    ''' the handlers wrote and not what the application holds in memory.
    ''' </summary>
    Private Function ReadScreenplay(ByVal nID As Integer) As DataSet
        Using sr As New StreamReader(RensaVanMain.GetDatabasePath & "RensaVanScreenPlay" & nID & ".stc")
            Return CType(New XmlSerializer(GetType(DataSet)).Deserialize(sr), DataSet)
        End Using
    End Function

    ''' <summary>The stored cards of the screenplay with this title.</summary>
    Private Function CardsOf(ByVal sTitle As String) As DataTable
        ' Single throws when no item or more than one item has this title, so a duplicate title
        ' fails the test here.
        Dim item = Main.lsvScreenplays.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = sTitle)
        Return ReadScreenplay(CInt(item.Tag)).Tables("tblSceneCard")
    End Function

    ''' <summary>Runs a main-window handler, answering its file dialog with this path and then an OK box.</summary>
    Private Function RunWithFile(ByVal sHandler As String, ByVal sPath As String, Optional ByVal nBoxes As Integer = 1) As List(Of String)
        ' Answers are queued in the order the handler asks: the file dialog first, then nBoxes OK
        ' boxes. Pending 0 proves every queued answer was used, and the shown messages go back to
        ' the caller. Pass 0 for imports that are expected to show no box on success.
        Using d As New DialogDriver
            d.AnswerFile(sPath)
            For i As Integer = 1 To nBoxes
                d.Answer("OK")
            Next
            Run(Main, sHandler, Nothing, EventArgs.Empty)
            Assert.Equal(0, d.Pending)
            Return d.Messages
        End Using
    End Function

    <Fact>
    Public Sub SaveAsCopiesTheScreenplayUnderANewTitle()
        OnUi(Sub()
                 NewDataFolder()
                 MakeScreenplay("Heist")
                 ' AnswerInput supplies the new title that the Save As prompt asks for.
                 Using d As New DialogDriver
                     d.AnswerInput("Heist II")
                     Run(Main, "mnuFileSaveAs_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                 End Using
                 ' Sorting makes the check independent of list order.
                 Assert.Equal({"Heist", "Heist II"}, Main.lsvScreenplays.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).OrderBy(Function(s) s))
                 Dim copy = CardsOf("Heist II")
                 ' The copy keeps all 15 cards, the off-board one included, and the first card's
                 ' script unchanged.
                 Assert.Equal(15, copy.Rows.Count)
                 Assert.Equal(Script1, copy.Rows(0)("Script"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ExportToTextWritesTheChosenSectionsOfOnBoardCards()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 MakeScreenplay("Heist")
                 Using d As New DialogDriver
                     d.AnswerFile(sFolder & "Heist.txt")
                     ' The options form is answered as it opens: only the title and script
                     ' sections are chosen before OK.
                     d.On(Of frmExportOptions)(Sub(f)
                                                   f.chkTitle.Checked = True
                                                   f.chkScript.Checked = True
                                                   f.cmdOK.PerformClick()
                                               End Sub)
                     ' This OK answers the box shown after the file is written.
                     d.Answer("OK")
                     Run(Main, "mnuScreenplaytoText_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                 End Using
                 Dim sText = File.ReadAllText(sFolder & "Heist.txt")
                 Assert.StartsWith("Heist" & vbCrLf & vbCrLf & "INT. BANK - NIGHT" & vbCrLf & "Opening Image", sText)
                 Assert.Contains(vbCrLf & "They run." & vbCrLf, sText)
                 Assert.Contains("EXT. STREET - DAY", sText)
                 ' The two absent strings check that text left out by the chosen options or cards
                 ' does not reach the file.
                 Assert.DoesNotContain("A thief must", sText)
                 Assert.DoesNotContain("Final Image", sText)
             End Sub)
    End Sub

    <Fact>
    Public Sub TmgExportedAndImportedGivesTheSameCards()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 MakeScreenplay("Heist")
                 ' RunWithFile queues one OK box for the export.
                 RunWithFile("mnuScreenplayExport_Click", sFolder & "Heist.tmg")
                 ' No box is queued for the import, and Pending is not checked here.
                 Using d As New DialogDriver
                     d.AnswerFile(sFolder & "Heist.tmg")
                     Run(Main, "mnuScreenplayImport_Click", Nothing, EventArgs.Empty)
                 End Using
                 Assert.Equal(2, Main.lsvScreenplays.Items.Count)
                 ' IDs are sorted so that the original comes first; this relies on the imported
                 ' copy getting the larger ID.
                 Dim ids = Main.lsvScreenplays.Items.Cast(Of ListViewItem).Select(Function(i) CInt(i.Tag)).OrderBy(Function(n) n).ToList
                 Dim a = ReadScreenplay(ids(0)), b = ReadScreenplay(ids(1))
                 ' Apart from the ScreenPlayID, the copy's whole XML must match, so any field the
                 ' .tmg format drops fails the test.
                 Assert.Equal(a.GetXml.Replace("<ScreenPlayID>" & ids(0), "<ScreenPlayID>" & ids(1)), b.GetXml)
             End Sub)
    End Sub

    <Fact>
    Public Sub MacExportedAndImportedBackGivesTheSameCards()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 Dim ds = MakeScreenplay("Heist")
                 ' The export is given a bare name and writes Heist.stcm, so the handler adds the
                 ' extension.
                 RunWithFile("mnuFExportForMac_Click", sFolder & "Heist")
                 ' The Mac sends the screenplay back marked as its own.
                 File.WriteAllText(sFolder & "Heist.stcw", File.ReadAllText(sFolder & "Heist.stcm").Replace("<PLATFORM>WINDOWS<", "<PLATFORM>MAC<"))
                 ' Zero OK boxes are queued, because a successful .stcw import is expected to show
                 ' none.
                 RunWithFile("mnuFImportFromMac_Click", sFolder & "Heist.stcw", 0)
                 Assert.Equal(2, Main.lsvScreenplays.Items.Count)
                 Dim ids = Main.lsvScreenplays.Items.Cast(Of ListViewItem).Select(Function(i) CInt(i.Tag)).OrderBy(Function(n) n).ToList
                 Dim b = ReadScreenplay(ids(1))
                 Dim before = ds.Tables("tblSceneCard"), after = b.Tables("tblSceneCard")
                 Assert.Equal(before.Rows.Count, after.Rows.Count)
                 For i As Integer = 0 To before.Rows.Count - 1
                     ' Rows are matched by position, so the import must keep card order. Only
                     ' these columns and the trimmed Description are compared.
                     For Each sCol In {"SceneCardID", "Heading", "PageNumber", "PositionLeft", "ColorKey", "OnBoard"}
                         Assert.Equal(before.Rows(i)(sCol).ToString, after.Rows(i)(sCol).ToString)
                     Next
                     Assert.Equal(before.Rows(i)("Description").ToString.Trim, after.Rows(i)("Description").ToString.Trim)
                 Next
                 Assert.Equal("The key", b.Tables("tblSceneSetup").Rows(0)("Setup"))
                 Assert.Equal("The key opens the vault", b.Tables("tblScenePayoff").Rows(0)("PayOff"))
             End Sub)
    End Sub

    <Fact>
    Public Sub MacImportOfAFileWithoutPageCountPlacesCardsByPageAndIndentsTheScript()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 ' A hand-written file with no PAGECOUNT element, one card on page 40, and a
                 ' script using LF breaks and leading dashes.
                 File.WriteAllText(sFolder & "Old.stcw", "<SCREENPLAY><PLATFORM>MAC</PLATFORM><TITLE>Old</TITLE><FORMWIDTH>1000</FORMWIDTH><SCENECARDS>" &
                                   "<SCENECARD><SCENECARDID>1</SCENECARDID><HEADING>INT. BANK</HEADING><PAGENUMBER>40</PAGENUMBER><POSITIONLEFT>0</POSITIONLEFT>" &
                                   "<COLORKEY>0</COLORKEY><SCRIPT>They run." & vbLf & "--BOB" & vbLf & "-Hello.</SCRIPT></SCENECARD></SCENECARDS><SETUPS></SETUPS><PAYOFFS></PAYOFFS></SCREENPLAY>")
                 RunWithFile("mnuFImportFromMac_Click", sFolder & "Old.stcw", 0)
                 Dim item = Main.lsvScreenplays.Items(0)
                 Dim ds = ReadScreenplay(CInt(item.Tag))
                 ' The missing page count becomes 110.
                 Assert.Equal(110, CInt(ds.Tables("tblScreenPlay").Rows(0)("PageCount")))
                 Dim card = ds.Tables("tblSceneCard").Rows(0)
                 ' Page 40 is 14 pages into the second act's 29, so 14/29 of the 816 pixels left of the card.
                 Assert.Equal(394, CInt(card("PositionLeft")))
                 ' Each LF line comes back ending in CRLF, with a blank line after the action and
                 ' after the dialogue. The two-dash line gets one tab and the one-dash line gets
                 ' two.
                 Assert.Equal("They run." & vbCrLf & vbCrLf & vbTab & "BOB" & vbCrLf & vbTab & vbTab & "Hello." & vbCrLf & vbCrLf, card("Script"))
             End Sub)
    End Sub

    <Fact>
    Public Sub FinalDraftFcfHoldsAHeadingRecordPerOnBoardCardAndItsScriptLines()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 MakeScreenplay("Heist")
                 RunWithFile("mnuExportToFinalDraft_Click", sFolder & "Heist.fcf")
                 ' ASCII decoding keeps one character per byte, so the binary length fields can be
                 ' compared as Chr values. Worked: "INT. BANK - NIGHT" is 17 characters, plus CR
                 ' makes 18, plus 4 gives 22; "They run." gives 9 + 1 + 4 = 14.
                 Dim s = Text.Encoding.ASCII.GetString(File.ReadAllBytes(sFolder & "Heist.fcf"))
                 ' A header, then per record FTXT, the text length plus 4 and the paragraph type
                 ' as big-endian 32-bit numbers, and the text ending in CR.
                 Assert.StartsWith("FCF2" & Chr(0) & Chr(0) & Chr(0) & Chr(1) & New String(Chr(0), 12) &
                                   "FTXT" & Chr(0) & Chr(0) & Chr(0) & Chr(22) & Chr(0) & Chr(0) & Chr(0) & Chr(1) & "INT. BANK - NIGHT" & vbCr &
                                   "FTXT" & Chr(0) & Chr(0) & Chr(0) & Chr(14) & Chr(0) & Chr(0) & Chr(0) & Chr(2) & "They run." & vbCr, s)
                 ' Type 3 is expected for the two-tab line of Script1.
                 Assert.Contains(Chr(3) & "BOB" & vbCr, s)
                 ' 14 on-board headings and 3 script lines.
                 Assert.Equal(14 + 3, (s.Length - s.Replace("FTXT", "").Length) \ 4)
             End Sub)
    End Sub

    <Fact>
    Public Sub ScriptTypedWithLineFeedsExportsItsCueAndDialogueAsSeparateRecords()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 Dim ds = MakeScreenplay("Heist")
                 ' A line break typed into a card under Mono is LF alone.
                 ds.Tables("tblSceneCard").Rows(0)("Script") = vbTab & vbTab & "BOB" & vbLf & vbTab & "Hello."
                 ' Written straight to disk so that the export reads the LF-only script.
                 RensaVanMain.WriteScreenPlay(ds)
                 RunWithFile("mnuExportToFinalDraft_Click", sFolder & "Heist.fcf")
                 Dim s = Text.Encoding.ASCII.GetString(File.ReadAllBytes(sFolder & "Heist.fcf"))
                 ' "Hello." is 6 characters, plus CR and 4 gives 11, and its type is 5. The LF
                 ' therefore split the cue and the dialogue into two records.
                 Assert.Contains(Chr(3) & "BOB" & vbCr & "FTXT" & Chr(0) & Chr(0) & Chr(0) & Chr(11) & Chr(0) & Chr(0) & Chr(0) & Chr(5) & "Hello." & vbCr, s)
                 RunWithFile("menuExportToFinalDraft8_Click", sFolder & "Heist8.fdx")
                 Dim fdx As New Xml.XmlDocument
                 fdx.Load(sFolder & "Heist8.fdx")
                 ' The XPath excludes headings, so the remaining paragraphs must be exactly the
                 ' cue and then the dialogue.
                 Assert.Equal({"Character:BOB", "Dialogue:Hello."}, fdx.SelectNodes("//Paragraph[@Type!='Scene Heading']").Cast(Of Xml.XmlElement).Select(Function(p) p.GetAttribute("Type") & ":" & p.InnerText))
             End Sub)
    End Sub

    <Fact>
    Public Sub Fdx8ExportedAndImportedGivesTheSameCards()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 Dim ds = MakeScreenplay("Heist")
                 RunWithFile("menuExportToFinalDraft8_Click", sFolder & "Heist8.fdx")
                 Dim fdx As New Xml.XmlDocument
                 fdx.Load(sFolder & "Heist8.fdx")
                 ' The SmartType lists gathered during export hold the one character name and the
                 ' heading locations.
                 Assert.Equal("BOB", fdx.SelectSingleNode("/FinalDraft/SmartType/Characters").InnerText)
                 ' Three named locations followed by one empty entry are expected, in that order.
                 Assert.Equal({"BANK", "STREET", "VAULT", ""}, fdx.SelectNodes("/FinalDraft/SmartType/Locations/Location").Cast(Of Xml.XmlNode).Select(Function(n) n.InnerText))
                 RunWithFile("menuImportFromFinalDraft8_Click", sFolder & "Heist8.fdx")
                 ' The import names the new screenplay after the file, Heist8.
                 Dim before = ds.Tables("tblSceneCard"), after = CardsOf("Heist8")
                 ' Only the 14 on-board cards travel through .fdx.
                 Assert.Equal(14, after.Rows.Count)
                 For i As Integer = 0 To 13
                     Assert.Equal(before.Rows(i)("Heading").ToString, after.Rows(i)("Heading").ToString)
                     Assert.Equal(before.Rows(i)("PageNumber"), after.Rows(i)("PageNumber"))
                     ' Scripts are compared exactly, so the export and import must reproduce the
                     ' tab and CRLF layout.
                     Assert.Equal(before.Rows(i)("Script").ToString, after.Rows(i)("Script").ToString)
                 Next
                 ' Empty paragraphs, dual dialogue and an omitted last scene.
                 File.WriteAllText(sFolder & "Draft.fdx", "<FinalDraft DocumentType=""Script""><Content>" &
                     "<Paragraph Type=""Scene Heading""><SceneProperties Page=""1""/><Text>INT. BANK</Text></Paragraph><Paragraph Type=""Action""/>" &
                     "<Paragraph Type=""General""><DualDialogue><Paragraph Type=""Character"">bob</Paragraph><Paragraph Type=""Parenthetical""/><Paragraph Type=""Dialogue"">Hi.</Paragraph></DualDialogue></Paragraph>" &
                     "<Paragraph Type=""Scene Heading""><SceneProperties Page=""5""/><OmittedScene/></Paragraph></Content></FinalDraft>")
                 ' Single proves that the success box is the only message.
                 Assert.Equal("The script was imported successfully.", RunWithFile("menuImportFromFinalDraft8_Click", sFolder & "Draft.fdx").Single)
                 Dim card = CardsOf("Draft").Rows.Cast(Of DataRow).Single
                 ' Expected result: the empty Action paragraph adds only its blank-line break, and
                 ' the lowercase cue is upper-cased with two tabs. The empty Parenthetical becomes
                 ' a tab and five spaces, and the dialogue gets one tab. The omitted scene adds no
                 ' card, as the Single call above shows.
                 Assert.Equal(vbCrLf & vbCrLf & vbTab & vbTab & "BOB" & vbCrLf & vbTab & "     " & vbCrLf & vbTab & "Hi." & vbCrLf & vbCrLf, card("Script"))
             End Sub)
    End Sub

    <Fact>
    Public Sub AvidTextImportMakesACardPerSceneOnItsPage()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 Dim sFile = sFolder & "Night Shift.txt"
                 ' Each page starts with a PAGE#nENDPAGE marker, and headings carry the scene
                 ' number on both sides. The cue is indented 35 spaces and the dialogue 25.
                 File.WriteAllText(sFile, String.Join(vbCrLf, {
                     "PAGE#1ENDPAGE",
                     " 1.            INT. BANK - NIGHT                         1.",
                     "               They run into the vault.",
                     "",
                     New String(" "c, 35) & "Q",
                     "                         Hello.",
                     "",
                     "PAGE#6ENDPAGE",
                     " 2.            EXT. STREET - DAY                         2.",
                     "               Sirens.",
                     ""}))
                 RunWithFile("mnuImportFromFinalDraftAvid_Click", sFile, 0)
                 Dim cards = CardsOf("Night Shift")
                 Assert.Equal({"INT. BANK - NIGHT", "EXT. STREET - DAY"}, cards.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Heading"))))
                 ' Each card takes the number of the page marker above its heading, here 1 and 6.
                 Assert.Equal({1S, 6S}, cards.Rows.Cast(Of DataRow).Select(Function(r) CShort(r("PageNumber"))))
                 Assert.Contains("They run into the vault.", CStr(cards.Rows(0)("Script")))
                 ' The 35-space cue becomes two tabs and the 25-space dialogue one tab.
                 Assert.Contains(vbTab & vbTab & "Q" & vbCrLf & vbTab & "Hello.", CStr(cards.Rows(0)("Script")))
                 ' Short lines of a title page at the left, and a script without scene headings.
                 File.WriteAllText(sFolder & "Title Page.txt", String.Join(vbCrLf, {"Jo Writer", "555-0100", "PAGE#1ENDPAGE",
                     " 1.            INT. BANK - NIGHT                         1.", "", "PAGE#6ENDPAGE", ""}))
                 ' Lines before the first page marker must not stop the heading after it from
                 ' being found.
                 RunWithFile("mnuImportFromFinalDraftAvid_Click", sFolder & "Title Page.txt", 0)
                 Assert.Contains("INT. BANK - NIGHT", CardsOf("Title Page").Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Heading"))))
                 File.WriteAllText(sFolder & "No Scenes.txt", String.Join(vbCrLf, {"PAGE#1ENDPAGE", "               They run.", "", "PAGE#6ENDPAGE", ""}))
                 RunWithFile("mnuImportFromFinalDraftAvid_Click", sFolder & "No Scenes.txt", 0)
                 ' A file with page markers but no heading still makes a screenplay, with no
                 ' cards.
                 Assert.Equal(0, CardsOf("No Scenes").Rows.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub ListJobsWithNothingSelectedAskForAScreenplay()
        OnUi(Sub()
                 NewDataFolder()
                 MakeScreenplay("Heist")
                 ' Clearing the selection sends each handler down its nothing-selected branch.
                 SelectScreenplay("")
                 Using d As New DialogDriver
                     ' One OK is queued just before each handler runs, so the collected messages
                     ' line up with the handlers in order.
                     For Each sHandler In {"mnuFileSaveAs_Click", "mnuScreenplaytoText_Click", "mnuScreenplayExport_Click", "mnuFExportForMac_Click", "mnuExportToFinalDraft_Click", "menuExportToFinalDraft8_Click"}
                         d.Answer("OK")
                         Run(Main, sHandler, Nothing, EventArgs.Empty)
                     Next
                     Assert.Equal({"There are no screenplays.", "Please select a screenplay to Export to Text.", "Please select a screenplay to Export.",
                                   "Please select a screenplay to Export for the Mac.", "Please select a screenplay to Export to Final Draft.",
                                   "Please select a screenplay to Export to Final Draft."}, d.Messages)
                 End Using
                 Assert.Equal(1, Main.lsvScreenplays.Items.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub SaveAsCancelledAddsNothing()
        OnUi(Sub()
                 NewDataFolder()
                 MakeScreenplay("Heist")
                 Using d As New DialogDriver
                     ' A Nothing answer stands for a cancelled prompt.
                     d.AnswerInput(Nothing)
                     Run(Main, "mnuFileSaveAs_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                 End Using
                 Assert.Equal(1, Main.lsvScreenplays.Items.Count)
                 ' Both the list and the application table stay at one screenplay.
                 Assert.Equal(1, RensaVanMain.dbApplication.Tables("tblScreenPlay").Rows.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub ExportToTextCancelledInItsOptionsWritesNoFile()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 MakeScreenplay("Heist")
                 Using d As New DialogDriver
                     d.AnswerFile(sFolder & "Heist.txt")
                     ' No OK box is queued, since none is expected after cancelling.
                     d.On(Of frmExportOptions)(Sub(f) f.cmdCancel.PerformClick())
                     Run(Main, "mnuScreenplaytoText_Click", Nothing, EventArgs.Empty)
                     Assert.Equal(0, d.Pending)
                 End Using
                 Assert.False(File.Exists(sFolder & "Heist.txt"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ExportSavesAnOpenBoardWithChangesFirst()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 MakeScreenplay("Heist")
                 ' Opens the selected screenplay on a board.
                 Run(Main, "mnuFOpenScreenplay_Click", Nothing, EventArgs.Empty)
                 Dim oBoard = Application.OpenForms.OfType(Of frmMovieBoard).Single
                 Dim oCard = oBoard.Controls.OfType(Of SceneCard).First(Function(c) c.txtSceneHeading.Text = "INT. VAULT - NIGHT")
                 oCard.txtSceneHeading.Text = "INT. ATTIC - DAY"
                 ' Setting IChanged marks the card as edited, which the export has to notice.
                 oCard.IChanged = True
                 RunWithFile("mnuScreenplayExport_Click", sFolder & "Heist.tmg")
                 ' The export saved the board first, which cleared its flag and put the edited
                 ' heading into the .tmg.
                 Assert.False(oBoard.IChanged)
                 Assert.Contains("<Heading>INT. ATTIC - DAY</Heading>", File.ReadAllText(sFolder & "Heist.tmg"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ExportOfAScreenplayOfOtherThan110PagesWarnsAndStillWrites()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 Dim ds = MakeScreenplay("Heist")
                 ds.Tables("tblScreenPlay").Rows(0)("PageCount") = 120
                 RensaVanMain.WriteScreenPlay(ds)
                 ' Two OK boxes are queued: the page-count warning comes first, then the usual box
                 ' after writing.
                 Dim msgs = RunWithFile("mnuFExportForMac_Click", sFolder & "Heist.stcm", 2)
                 Assert.Equal("This screenplay has 120 pages and is only compatible with RensaVan Version 2.0 or higher.", msgs(0))
                 ' The file is still written, and it carries the real page count.
                 Assert.Contains("<PAGECOUNT>120</PAGECOUNT>", File.ReadAllText(sFolder & "Heist.stcm"))
             End Sub)
    End Sub

    <Fact>
    Public Sub ImportsOfFilesOfTheWrongKindAreRefused()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 MakeScreenplay("Heist")
                 File.WriteAllText(sFolder & "Notes.tmg", "not a screenplay")
                 Dim msgs = RunWithFile("mnuScreenplayImport_Click", sFolder & "Notes.tmg")
                 ' StartsWith is used because the reason text follows this prefix.
                 Assert.StartsWith("Unable to import the selected screenplay due to ", msgs.Single)
                 RunWithFile("mnuFExportForMac_Click", sFolder & "Heist.stcm")
                 ' A file copied unchanged still names WINDOWS as its platform, so the .stcw
                 ' import refuses it.
                 File.Copy(sFolder & "Heist.stcm", sFolder & "Heist.stcw")
                 msgs = RunWithFile("mnuFImportFromMac_Click", sFolder & "Heist.stcw")
                 Assert.Equal("The selected file was not exported from the Mac.", msgs.Single)
                 ' Neither refused import added a screenplay.
                 Assert.Equal(1, Main.lsvScreenplays.Items.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub AvidImportNeedsPageMarkersAndFourPages()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 ' This file has no page marker at all.
                 File.WriteAllText(sFolder & "Short.txt", " 1.            INT. BANK - NIGHT                         1." & vbCrLf)
                 Dim msgs = RunWithFile("mnuImportFromFinalDraftAvid_Click", sFolder & "Short.txt")
                 Assert.StartsWith("Unable to identify the page numbers.", msgs.Single)
                 ' A highest page marker of 3 fails the four-page minimum.
                 File.WriteAllText(sFolder & "Short.txt", "PAGE#3ENDPAGE" & vbCrLf & " 1.            INT. BANK - NIGHT                         1." & vbCrLf)
                 msgs = RunWithFile("mnuImportFromFinalDraftAvid_Click", sFolder & "Short.txt")
                 Assert.Equal("The script you are importing must have at least four pages.", msgs.Single)
                 ' A marker without ENDPAGE and a marker with a non-numeric page are both rejected
                 ' as unreadable.
                 For Each sMarker In {"PAGE#1", "PAGE#oneENDPAGE"}
                     File.WriteAllText(sFolder & "Short.txt", sMarker & vbCrLf & "PAGE#6ENDPAGE" & vbCrLf & " 1.            INT. BANK - NIGHT                         1." & vbCrLf)
                     msgs = RunWithFile("mnuImportFromFinalDraftAvid_Click", sFolder & "Short.txt")
                     Assert.StartsWith("Unable to identify the page numbers.", msgs.Single)
                 Next
                 Assert.Equal(0, Main.lsvScreenplays.Items.Count)
             End Sub)
    End Sub

    <Fact>
    Public Sub Fdx8ImportChecksTheDocumentBeforeReadingIt()
        OnUi(Sub()
                 Dim sFolder = NewDataFolder()
                 Dim sFile = sFolder & "Draft.fdx"
                 ' Each pair is a document and the expected end of the message. The cases run
                 ' through the root element, DocumentType, missing Content, missing page numbers
                 ' and too few pages, each passing the earlier checks.
                 For Each oCase In {({"<Script/>", " is not a Final Draft Version 8 file."}),
                                    ({"<FinalDraft DocumentType=""Story""><Content/></FinalDraft>", "The DocumentType must be identified as a Script."}),
                                    ({"<FinalDraft DocumentType=""Script""/>", " is not a Final Draft Version 8 file."}),
                                    ({"<FinalDraft DocumentType=""Script""><Content><Paragraph Type=""Scene Heading""><Text>INT. BANK</Text></Paragraph></Content></FinalDraft>", "The script must include page numbers."}),
                                    ({"<FinalDraft DocumentType=""Script""><Content><Paragraph Type=""Scene Heading""><SceneProperties Page=""3""/><Text>INT. BANK</Text></Paragraph></Content></FinalDraft>", "The script you are importing must have at least four pages."})}
                     File.WriteAllText(sFile, oCase(0))
                     ' EndsWith leaves any text before the expected ending unchecked.
                     Assert.EndsWith(oCase(1), RunWithFile("menuImportFromFinalDraft8_Click", sFile).Single)
                 Next
                 ' No case added a screenplay.
                 Assert.Equal(0, Main.lsvScreenplays.Items.Count)
             End Sub)
    End Sub
End Class
