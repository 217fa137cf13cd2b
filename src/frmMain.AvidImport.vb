' Imports a Final Draft Avid text export as a new screenplay, and also shows the What's New page,
' changes the auto-save interval and writes integers as bytes. The import reads the file twice.
' The first pass checks the PAGE#…ENDPAGE markers and the page count. The second pass sorts each
' line by where its text sits into scene headings, character names, parentheticals and dialogue,
' and builds one scene card per heading. The cards are then placed on the board's four act rows by
' page number, after which the screenplay is registered and written, and the list is refreshed
' through FillList.
Option Explicit On

Imports System.IO
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmMain
   Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

   ''' <summary>
   ''' The parser's state lives in these locals: strDialogue gathers the current speech,
   ''' strScriptText gathers the current card's script, and nLastLineType tells the flush how to
   ''' write the speech (2 writes only the dialogue, 3 writes the name kept in strLastParenthetical
   ''' first).
   ''' </summary>
   Private Sub mnuImportFromFinalDraftAvid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuImportFromFinalDraftAvid.Click
      Dim sText As String = String.Empty
      Dim intEndOfFirstPage As Integer = 0
      Dim x As Integer = 0
      Dim drScreenPlay As DataRow = Nothing
      Dim strPageCount As String = "1"
      Dim strScriptText As String = String.Empty
      Dim blnIsFirstSceneCard As Boolean = True
      Dim sHeading As String = String.Empty
      Dim blnAMatch As Boolean = False
      Dim blnFoundParenthetical As Boolean = False
      Dim blnBreakOut As Boolean = False
      Dim strLine As String = String.Empty
      Dim strHeading As String = String.Empty
      Dim strDialogue As String = String.Empty
      Dim nAct1Start As Integer = 0
      Dim nAct2a_End As Integer = 0
      Dim nAct2a_Start As Integer = 0
      Dim nAct2b_End As Integer = 0
      Dim nAct2b_Start As Integer = 0
      Dim nAct1End As Integer = 0
      Dim nAct3Start As Integer = 0
      Dim nByte As Integer = 0
      Dim nAct3End As Integer = 0
      Dim nScreenPlayID As Long = 0
      Dim bool3rdPersonWrittenIn As Boolean = False
      Dim dsTempScreenPlay As DataSet = RensaVanMain.GetEmptyScreenPlay
      Dim nThisOffset As Integer = 0
      Dim rowWorking As DataRow = Nothing
      Dim nPercentageInAct As Single = 0
      Dim nrOfOccurancesOnPage As Integer = 0
      Dim nLastLineType As Integer = 0
      Dim nYpos As Integer = 0
      Dim sFileName As String = String.Empty
      Dim sTitle As String = String.Empty
      Dim strLastHeading As String = String.Empty

      Dim strLastParenthetical As String = String.Empty
      Dim strLastCharacterName As String = String.Empty

      strPageCount = "1"
      strScriptText = String.Empty
      blnIsFirstSceneCard = True
      blnBreakOut = False
      bool3rdPersonWrittenIn = False
      strDialogue = String.Empty
      strLastParenthetical = String.Empty
      strLastCharacterName = String.Empty

      With dlgFileOpen
         .FileName = "*.txt"
         .Filter = "(Avid Export File)*.txt|*.txt"
         .CheckFileExists = True
         .Title = "Select Final Draft Avid File to Import"
         .Multiselect = False
         If .ShowDialog = DialogResult.Cancel Then
            Exit Sub
         End If
         sFileName = .FileName
      End With
      ' The whole file is read at once; the reader stays open until the import ends, and each
      ' early exit closes it.
      Dim srRead As New StreamReader(sFileName)
      ' The title is the file name after the last slash or backslash, cut at its first dot, so
      ' "C:\Scripts\My.Draft.txt" gives "My".
      sTitle = sFileName.Substring(sFileName.LastIndexOfAny("\/".ToCharArray) + 1) 'full path turned into title
      sTitle = sTitle.Substring(0, sTitle.IndexOf("."))

      sText = srRead.ReadToEnd

      Dim strArrayOfLines() As String = sText.Split(vbCrLf)

      ' The first pass only validates. The first line containing PAGE# without a number before
      ' ENDPAGE ends the loop with the flag False, and a file with no marker also leaves it False;
      ' otherwise intEndOfFirstPage ends holding the number of the last marker, for example 12
      ' from "PAGE#12ENDPAGE".
      For Each strLine In strArrayOfLines
         strHeading = strLine.Trim(New Char() {" "c, vbCrLf, vbLf, vbCr})
         If strHeading.IndexOf("PAGE#") >= 0 Then
            ' AndAlso tests that ENDPAGE comes after PAGE# before the substring is taken, so the
            ' length passed to Substring is never negative.
            bool3rdPersonWrittenIn = strHeading.IndexOf("ENDPAGE") > strHeading.IndexOf("PAGE#") AndAlso Integer.TryParse(strHeading.Substring((strHeading.IndexOf("PAGE#") + 5), (strHeading.IndexOf("ENDPAGE") - (strHeading.IndexOf("PAGE#") + 5))), intEndOfFirstPage)
            If Not bool3rdPersonWrittenIn Then Exit For
         End If
      Next strLine

      If bool3rdPersonWrittenIn = False Then
         'write out a message to the user that there is an error and they should try to reimport after 
         'adding PAGE#1ENDPAGE as the left most characters in the first scene card.  note, no page number is 
         'allowd on the same line that these characters are on...i.e. no carriage return at the end of this 
         'line right now.
         MessageBox.Show("Unable to identify the page numbers." + vbCrLf + "Be sure to add PAGE#[page #]ENDPAGE as the left most characters in the script header before exporting from Final Draft.", "Import From Final Draft Avid Text File", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
         srRead.Close()
         Exit Sub
      End If
      ' Because intEndOfFirstPage holds the last marker's number, this rejects scripts whose last
      ' marked page is below 4.
      If bool3rdPersonWrittenIn = True And intEndOfFirstPage < 4 Then
         MessageBox.Show("The script you are importing must have at least four pages.", "Import From Final Draft Avid Text File", MessageBoxButtons.OK)
         srRead.Close()
         Exit Sub
      End If
      Dim dtSceneCard As DataTable
      Dim dtSceneCardAvid As DataTable
      Dim drSceneCard As DataRow = Nothing
      Dim drSceneCardAvid As DataRow = Nothing

      ' The screenplay row gets placeholder text for the log line, the genre and all fifteen
      ' beats; PageCount and ScreenPlayID are filled in only after the cards are built.
      Dim dtScreenPlay As DataTable = dsTempScreenPlay.Tables("tblScreenPlay")
      drScreenPlay = dtScreenPlay.NewRow()
      drScreenPlay("Title") = sTitle
      drScreenPlay("LogLine") = "Unknown"
      drScreenPlay("Genre") = "Unknown"
      drScreenPlay("FormWidth") = 1000
      drScreenPlay("FormLeft") = 0
      drScreenPlay("FormTop") = 0
      drScreenPlay("CreatedDate") = Now
      drScreenPlay("Beat1") = "Unknown"
      drScreenPlay("Beat2") = "Unknown"
      drScreenPlay("Beat3") = "Unknown"
      drScreenPlay("Beat4") = "Unknown"
      drScreenPlay("Beat5") = "Unknown"
      drScreenPlay("Beat6") = "Unknown"
      drScreenPlay("Beat7") = "Unknown"
      drScreenPlay("Beat8") = "Unknown"
      drScreenPlay("Beat9") = "Unknown"
      drScreenPlay("Beat10") = "Unknown"
      drScreenPlay("Beat11") = "Unknown"
      drScreenPlay("Beat12") = "Unknown"
      drScreenPlay("Beat13") = "Unknown"
      drScreenPlay("Beat14") = "Unknown"
      drScreenPlay("Beat15") = "Unknown"

      dtScreenPlay.Rows.Add(drScreenPlay)

      ' Rows(0) is the row just added only if the table from GetEmptyScreenPlay starts empty; this
      ' BeginEdit pairs with the EndEdit after the ID is set.
      drScreenPlay = dsTempScreenPlay.Tables("tblScreenplay").Rows(0)
      drScreenPlay.BeginEdit()
      dtSceneCard = dsTempScreenPlay.Tables("tblSceneCard")

      For Each strLine In strArrayOfLines
         If strLine.Length > 0 Then
            strHeading = strLine.Substring(0, 1)
         Else
            strHeading = String.Empty
         End If

         blnAMatch = False
         ' A zero-length line is skipped entirely and does not flush the pending dialogue; a line
         ' of only spaces reaches the flush below.
         If strHeading.Length > 0 Then
            'if any of these lines occur, they are skipped
            strHeading = strLine.Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed})
            ' TEASER lines other than END OF TEASER match here. "ACT " must start the line, while
            ' the other markers may appear anywhere; every matched line is dropped without
            ' touching the pending dialogue.
            If ((strHeading.IndexOf("TEASER") >= 0) And (strHeading.IndexOf("END OF TEASER") < 0)) Then
               blnAMatch = True
            ElseIf (strHeading.IndexOf("ACT ") = 0) Then
               blnAMatch = True
            ElseIf (strHeading.IndexOf("END ACT ") >= 0) Then
               blnAMatch = True
            ElseIf (strHeading.IndexOf("END OF ACT ") >= 0) Then
               blnAMatch = True
            ElseIf (strHeading.IndexOf("END OF EPISODE") >= 0) Then
               blnAMatch = True
            ElseIf (strHeading.IndexOf("END OF TEASER") >= 0) Then
               blnAMatch = True
            ElseIf (strHeading.IndexOf("FADE IN") >= 0) Then
               blnAMatch = True
            End If

            If blnAMatch = False Then
               blnBreakOut = False
               ' the first line may be the page number so must get scanned here
               If strHeading.Length > 5 Then
                  ' PAGE# is recognised only at the start of the trimmed line, in any letter case,
                  ' and only when at least one character follows it.
                  If (strHeading.Substring(0, 5)).ToUpper = "PAGE#" Then
                     blnBreakOut = True
                  End If
               End If

               ' A line that is blank once trimmed, or a page marker, ends the current speech:
               ' type 3 writes two tabs, the name, a line break and then the dialogue; type 2
               ' writes the dialogue alone; both end with a blank line.
               If strHeading.Length = 0 Or blnBreakOut = True Then
                  If nLastLineType = 3 Then
                     strScriptText = strScriptText + vbTab + vbTab + strLastParenthetical + vbCrLf + strDialogue + vbCrLf + vbCrLf
                  End If
                  If nLastLineType = 2 Then
                     strScriptText += strDialogue + vbCrLf + vbCrLf
                  End If
                  nLastLineType = 0 'reset in case the screen card ends with dialogue, parenthetical, character name

                  strDialogue = String.Empty 'reset this after the write to the script memo, not wanted to continue to 
                  'to accumulate on each pass...so clear it out here

                  'trap the page no
                  If blnBreakOut = True Then
                     ' The page is kept as text, for example "12"; every card started after this
                     ' marker gets it, and after the loop the last value becomes PageCount.
                     strPageCount = CStr((strHeading.Substring((strHeading.IndexOf("PAGE#") + 5), (strHeading.IndexOf("ENDPAGE") - (strHeading.IndexOf("PAGE#") + 5)))))
                  End If
               Else
                  ' Any text in characters 2 to 15 marks a scene heading, and that text is treated
                  ' as a label that is repeated at the end of the heading line.
                  strHeading = Mid(strLine, 2, 14).Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed})
                  If strHeading.Length > 0 Then
                     ' A new heading finishes the previous card, which gets a new ID, the script
                     ' gathered so far and empty text fields before it is added to the table; the
                     ' ID is requested before the row is added.
                     If Not blnIsFirstSceneCard Then
                        'write out last page contents...
                        drSceneCardAvid("SceneCardID") = RensaVanMain.GetNewSceneCardID(dsTempScreenPlay.Tables("tblSceneCard"))
                        drSceneCardAvid("Script") = strScriptText
                        drSceneCardAvid("PositionWidth") = 184
                        drSceneCardAvid("Description") = String.Empty
                        drSceneCardAvid("Notes") = String.Empty
                        drSceneCardAvid("EmotionalChange") = String.Empty
                        drSceneCardAvid("Conflict") = String.Empty

                        dtSceneCard.Rows.Add(drSceneCardAvid)
                        strScriptText = String.Empty
                     End If

                     'stripped any spaces before sHeading chracters at this point...so you have to account
                     'for them in the mid strings...
                     sHeading = strLine.Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed})
                     ' With the label "12", the first 2 characters and the last 3 characters of
                     ' the trimmed line are dropped, so "12   INT. HOUSE 12" becomes "INT. HOUSE"
                     ' after the final trim.
                     sHeading = Mid(sHeading, Len(strHeading) + 1)
                     'remove trailing data
                     sHeading = sHeading.Substring(0, Math.Max(0, Len(sHeading) - (Len(strHeading) + 1)))
                     'remove any leading data
                     sHeading = sHeading.Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed})

                     strLastHeading = strHeading
                     ' The new card holds the current page text and is marked OnBoard; it stays
                     ' out of the table until the next heading or the end of the file.
                     drSceneCardAvid = dtSceneCard.NewRow()
                     drSceneCardAvid("PageNumber") = strPageCount
                     drSceneCardAvid("Heading") = sHeading
                     drSceneCardAvid("OnBoard") = True
                     strDialogue = String.Empty 'clear now
                     blnIsFirstSceneCard = False
                  Else
                     ' Lines of at least 36 characters whose first 35 are blank hold a name or a
                     ' parenthetical: text in characters 37 and 38 that starts with "(" is added
                     ' to the dialogue as a parenthetical, and any other text is a character name.
                     ' For these lines strHeading stays empty, which skips the dialogue checks
                     ' below.
                     If strLine.Length >= 36 Then 'find out if it is a true character's name (not just dialogue with five spaces before it)
                        strHeading = strLine.Substring(0, 35).Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed, vbTab})
                        If strHeading.Length = 0 Then
                           'potential character name - could be parenthetical, check for "("
                           If Mid(strLine, 37, 2).Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed, vbTab}).Length <> 0 Then
                              'check for "(" at starting position 36...if there then a parenthetical 
                              'In Avid parenthetical start at position...thus '(' should be in character position
                              '      37 (-1 because indexed at zero...)
                              If Mid(strLine, 37, 2).Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed, vbTab}).IndexOf("(") = 0 Then
                                 'is it a parenthetical
                                 strDialogue = strDialogue + "           " + strLine.Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed, vbTab}) + vbLf
                              Else
                                 nLastLineType = 3
                                 ' The name is stored in both variables, and the flush writes
                                 ' strLastParenthetical, so the flush writes the name.
                                 strLastCharacterName = strLine.Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed, vbTab})
                                 strLastParenthetical = strLine.Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed, vbTab})
                                 strDialogue = String.Empty
                              End If
                           End If
                        End If
                     Else
                        ' Lines shorter than 36 characters go straight to the dialogue checks,
                        ' with strHeading holding the whole line.
                        strHeading = strLine
                     End If

                     If strHeading.Length > 0 Then
                        'line could have 20-25 blank spaces preceding dialogue...
                        If strLine.Length >= 26 Then
                           strHeading = strLine.Substring(1, 25).Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed, vbTab})
                           If strHeading.Length <= 3 Then
                              nLastLineType = 3
                              If strLine.Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed}).IndexOf("(") >= 0 Then
                                 blnFoundParenthetical = True

                                 If strDialogue.Length = 0 Then
                                    strDialogue = vbTab + "    " + strLine.Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed, vbTab}) + vbCrLf
                                 Else
                                    strDialogue += vbCrLf + vbTab + "    " + strLine.Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed, vbTab}) + vbCrLf
                                 End If
                              Else
                                 'dialogue
                                 If strDialogue.Length > 0 Then
                                    If blnFoundParenthetical = True Then
                                       strDialogue += vbTab
                                    End If
                                    ' A space joins dialogue lines unless the text already ends in
                                    ' a line feed or a tab, so "Hello" followed by "there" gives a
                                    ' tab and then "Hello there".
                                    If strDialogue.Substring(strDialogue.Length - 1) = vbLf Or strDialogue.Substring(strDialogue.Length - 1) = vbTab Then
                                       'don't need anything...added by the parenthetical
                                    Else
                                       strDialogue += " "
                                    End If
                                 Else
                                    strDialogue = vbTab
                                 End If
                                 strDialogue += strLine.Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed, vbTab})
                                 blnFoundParenthetical = False
                              End If
                              ' Clearing strHeading stops the shallower check below from adding
                              ' the same line a second time.
                              strHeading = ""
                           End If
                        End If

                        ' Otherwise characters 2 to 16 decide: if they trim to three or fewer
                        ' characters, the line is type 2 dialogue joined with a space; lines with
                        ' more text there are left out of the script.
                        If strHeading.Length > 0 Then
                           'noticed that some dialogue begins with 10 spaces, so you have to eliminate 
                           'this possibility when trying to find a character's name as opposed to just 
                           'dialogue...
                           strHeading = strLine.Substring(1, 15).Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed, vbTab})
                           'not character name, must be dialogue
                           If strHeading.Length <= 3 Then
                              nLastLineType = 2
                              If strDialogue.Length > 0 Then
                                 strDialogue += " "
                              End If
                              strDialogue += strLine.Trim(New Char() {" "c, vbCrLf, vbLf, vbCr, vbFormFeed, vbTab})
                           End If
                        End If
                     End If
                  End If
               End If
            End If
         End If
      Next strLine


      'get final dialogue out for the current sceneCard (and file)
      If strDialogue.Length > 0 Then
         If nLastLineType = 3 Then
            strScriptText = strScriptText + vbTab + vbTab + strLastParenthetical + vbCrLf
            strScriptText = strScriptText + strDialogue + vbCrLf + vbCrLf
         End If
         If nLastLineType = 2 Then
            strScriptText = strScriptText + strDialogue + vbCrLf + vbCrLf
         End If
      End If
      ' PageCount becomes the text of the last page marker seen.
      drScreenPlay("PageCount") = strPageCount
      drScreenPlay("FormWidth") = 1000

      ' A script without scene headings has no card to end.
      If Not drSceneCardAvid Is Nothing Then
         drSceneCardAvid("Script") = strScriptText
         drSceneCardAvid("PositionWidth") = 184
         drSceneCardAvid("Description") = String.Empty
         drSceneCardAvid("Notes") = String.Empty
         drSceneCardAvid("EmotionalChange") = String.Empty
         drSceneCardAvid("Conflict") = String.Empty
         drSceneCardAvid("SceneCardID") = RensaVanMain.GetNewSceneCardID(dsTempScreenPlay.Tables("tblSceneCard"))
         dtSceneCard.Rows.Add(drSceneCardAvid)
      End If

      ' The page count is split into four acts. For 110 pages, act 1 is pages 1–25 (CInt of 55 ×
      ' 0.45 = 24.75), act 2a is 26–55, act 2b is 56–85 and act 3 is 86–110. CInt rounds halves to
      ' even, so 105 pages give 52 for the half.
      nAct1Start = 1
      nAct2a_End = CInt(CDbl(strPageCount) / 2)
      nAct2b_Start = nAct2a_End + 1
      nAct1End = CInt(nAct2a_End * 0.45)
      nAct2a_Start = nAct1End + 1
      nAct2b_End = nAct2b_Start + (nAct2a_End - nAct2a_Start)
      nAct3Start = nAct2b_End + 1
      nAct3End = CInt(strPageCount)

      nByte = -1
      dtSceneCardAvid = dtSceneCard.Clone
      ' frmTemp is created only to read the tops of its four act border labels; each card is
      ' placed 4 below the border of its act.
      Dim frmTemp As New frmMovieBoard
      For Each drSceneCard In dtSceneCard.Rows
         nByte += 1
         ' A card whose page falls outside every range keeps the offset, act size and top left
         ' from the card before it.
         If (drSceneCard("PageNumber") >= nAct1Start And drSceneCard("PageNumber") <= nAct1End) Then
            nThisOffset = CInt(drSceneCard("PageNumber") - 1)
            x = (nAct1End - nAct1Start) + 1
            nYpos = frmTemp.lblActBorder0.Top + 4
         ElseIf (drSceneCard("PageNumber") >= nAct2a_Start And drSceneCard("PageNumber") <= nAct2a_End) Then
            nThisOffset = CInt(drSceneCard("PageNumber") - nAct2a_Start)
            nYpos = frmTemp.lblActBorder1.Top + 4
            x = (nAct2a_End - nAct2a_Start) + 1
         ElseIf (drSceneCard("PageNumber") >= nAct2b_Start And drSceneCard("PageNumber") <= nAct2b_End) Then
            nThisOffset = CInt(drSceneCard("PageNumber") - nAct2b_Start)
            x = (nAct2b_End - nAct2b_Start) + 1
            nYpos = frmTemp.lblActBorder2.Top + 4
         ElseIf (drSceneCard("PageNumber") >= nAct3Start And drSceneCard("PageNumber") <= nAct3End) Then
            nThisOffset = CInt(drSceneCard("PageNumber") - nAct3Start)
            x = (nAct3End - nAct3Start) + 1
            nYpos = frmTemp.lblActBorder3.Top + 4
         End If

         ' For example, page 40 of 110 falls in act 2a: the offset is 14 and the act size is 30,
         ' giving 0.4667 and a PositionLeft of about 381.
         If x = 0 Then
            nPercentageInAct = 0
         Else
            nPercentageInAct = CSng(nThisOffset / x)
         End If

         ' A card on the same page as the previous card is moved one share of a page past that
         ' card's stored percentage. With n cards on the page, the step is (1/n) × (1/act size),
         ' so two cards on page 40 give 0.4667 + 0.5/30 ≈ 0.4833. This relies on the rows being
         ' placed in order.
         If Not drSceneCard Is dtSceneCard.Rows(0) Then
            If drSceneCard("PageNumber") = dtSceneCard.Rows(nByte - 1)("PageNumber") Then
               nrOfOccurancesOnPage = 0
               For Each rowWorking In dtSceneCard.Rows
                  If rowWorking("PageNumber") = drSceneCard("PageNumber") Then
                     nrOfOccurancesOnPage += 1
                  End If
               Next
               nPercentageInAct = CSng(((100 / nrOfOccurancesOnPage) * 0.01) * (1 / x) + dtSceneCard.Rows(nByte - 1)("PositionPercentage"))
            End If
         End If
         ' Every imported card starts with all six colour keys at 0 and empty description and
         ' notes.
         drSceneCard.BeginEdit()
         drSceneCard("PositionTop") = nYpos
         drSceneCard("PositionLeft") = CSng(816 * nPercentageInAct) 'Button Width = 816
         drSceneCard("PositionPercentage") = nPercentageInAct
         drSceneCard("Description") = String.Empty
         drSceneCard("Notes") = String.Empty
         drSceneCard("ColorKey") = 0
         drSceneCard("ColorKey2") = 0
         drSceneCard("ColorKey3") = 0
         drSceneCard("ColorKey4") = 0
         drSceneCard("ColorKey5") = 0
         drSceneCard("ColorKey6") = 0
         drSceneCard.EndEdit()
      Next drSceneCard

      ' The screenplay gets its ID only after all cards are placed, and EndEdit closes the row
      ' edit before the whole DataSet is written.
      nScreenPlayID = RensaVanMain.AddScreenPlayToMasterList(CStr(drScreenPlay("Title")))

      drScreenPlay("ScreenPlayID") = nScreenPlayID
      drScreenPlay.EndEdit()
      RensaVanMain.WriteScreenPlay(dsTempScreenPlay)

      ' FillList rebuilds the list from the screenplay table, so the new title appears; the reader
      ' is closed last.
      FillList()
      srRead.Close()
   End Sub

   Private Sub mnuWhatsNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWhatsNew.Click
      ' The page text is the WhatsNewInVersion2 string from the ContextHelp resources in the
      ' assembly that holds My.Resources.ContextHelp.
      Dim rm As Resources.ResourceManager = _
          New Resources.ResourceManager("MovieBoard.ContextHelp", _
          GetType(My.Resources.ContextHelp).Assembly)
      Dim s As String = rm.GetString("WhatsNewInVersion2")

      Dim frm As frmBrowser = New frmBrowser
      Try
            ' The browser form is reused as a plain viewer: its accept and decline buttons are
            ' hidden, the string is shown through DocumentText, and any error is shown as a
            ' message instead.
            frm.cmdAccept.Visible = False
            frm.cmdDecline.Visible = False
            frm.wb.Height = frm.Height - 85
            frm.Text = "RensaVan - What's New?"

            frm.wb.DocumentText = s
            frm.Show()
        Catch exp As Exception
            MessageBox.Show(exp.Message)
        End Try
   End Sub

   Private Sub menuSetAutoSaveInterval_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuSetAutoSaveInterval.Click
      Dim frmOpen As Form
      ' The dialog opens showing the stored value; Cancel leaves the setting, the global and the
      ' open boards as they were.
      Dim sCurrentValue As String = RensaVanMain.GetValueForProperty("AutoSaveInterval")

      With frmSetAutoSaveInterval
         .cmbInterval.Text = sCurrentValue
         If .ShowDialog() = DialogResult.Cancel Then
            Exit Sub
         End If

         ' The value is saved in the settings table and copied to gsAutoSaveInterval before any
         ' board is reset.
         RensaVanMain.SetValueForProperty("AutoSaveInterval", .cmbInterval.Text)
         RensaVanMain.gsAutoSaveInterval = .cmbInterval.Text
      End With
      ' Every open movie board resets its interval, not only the active one.
      For Each frmOpen In Application.OpenForms
         If TypeOf (frmOpen) Is frmMovieBoard Then
            CType(frmOpen, frmMovieBoard).ResetAutoSaveInterval()
         End If
      Next frmOpen

   End Sub

   ''' <summary>
   ''' Writes valueToWrite as four bytes, most significant first, to the file opened under
   ''' nFileNumber. 300 pads to "0000012C" and is written as 00 01 2C preceded by 00, while a
   ''' negative value such as -1 already has eight hex digits, "FFFFFFFF".
   ''' </summary>
   Private Sub WriteHexBytes(ByVal nFileNumber As Integer, ByVal valueToWrite As Integer)
      Dim hexString As String
      Dim byteToWrite As Byte

      hexString = Hex(valueToWrite).PadLeft(8, "0"c)
      byteToWrite = CByte(Integer.Parse(hexString.Substring(0, 2), Globalization.NumberStyles.HexNumber))
      FilePut(nFileNumber, byteToWrite)

      byteToWrite = CByte(Integer.Parse(hexString.Substring(2, 2), Globalization.NumberStyles.HexNumber))
      FilePut(nFileNumber, byteToWrite)

      byteToWrite = CByte(Integer.Parse(hexString.Substring(4, 2), Globalization.NumberStyles.HexNumber))
      FilePut(nFileNumber, byteToWrite)

      byteToWrite = CByte(Integer.Parse(hexString.Substring(6, 2), Globalization.NumberStyles.HexNumber))
      FilePut(nFileNumber, byteToWrite)
   End Sub

End Class
