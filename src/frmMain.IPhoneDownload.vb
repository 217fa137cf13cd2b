Imports Microsoft.Win32
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Pulls every pending screenplay from the web service in one SOAP reply, then handles each
    ''' &lt;SCREENPLAY&gt; block in turn. For each block it decodes the escaped characters and fills
    ''' the screenplay, scene card, setup and payoff tables. It places the cards across the four act
    ''' rows, registers the title to get an ID, writes the DataSet locally and refreshes the list.
    ''' After the last block it offers to clear the server copies. The status form is repainted by
    ''' hand because the whole import runs on the UI thread.
    ''' </summary>
    Private Sub mnuDownloadFromiPhone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDownloadFromiPhone.Click
        ' Demo builds stop here, before any network call is made.
        If (gbDemo) Then
            MessageBox.Show("Tranferring screenplays to and from your iPhone requires the full version of RensaVan. You can purchase it at www.valderex.com.", "Download from iPhone", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Built anew for each screenplay in the reply, so each file holds only its own rows.
        Dim ds As DataSet
        Dim dtSS As DataTable
        Dim dtP As DataTable
        Dim dtScreenplay As DataTable
        Dim drScreenplay As DataRow
        Dim drSS As DataRow
        Dim drP As DataRow
        Dim s As String = String.Empty

        Dim lngScreenplayID As Long

        Dim arrP() As String
        Dim r As String = String.Empty
        Dim x As String = String.Empty
        Dim y As String
        Dim z As String = String.Empty
        Dim SerialNumber As String = String.Empty
        Dim strFormWidth As String
        Dim aLoad As Boolean = False
        Dim PageCount As Integer
        Dim FirstHalf As Integer
        Dim SecondHalf As Integer
        Dim WholeStory As Integer

        Dim Act1 As Integer
        Dim Act1Last As Integer
        Dim Act2A1st As Integer
        Dim Act2ALast As Integer
        Dim Act2B1st As Integer
        Dim Act2BLast As Integer
        Dim Act3 As Integer
        Dim Act3Last As Integer

        Dim pgSC As Integer
        Dim pgL As Single
        Dim OldPageNumber As Integer
        Dim PositionTop As Integer
        Dim Quadrant As Integer
        Dim X1 As Integer

        Dim i As Integer


        Dim iActBox As Integer
        Dim Scale1 As Single
        Dim FirstLeft As Single
        Dim SecondLeft As Single
        Dim TotalLines As Integer
        Dim strData As String
        Dim CurrentPosition As Integer
        Dim LineLength As Integer
        Dim NumString As String
        Dim NumChar As Integer
        Dim drSC As DataSet
        Dim dtSC As DataTable
        Dim drSCRow As DataRow


        Dim fFoundTop As Boolean
        Dim sDownloadStatus As String
        ' Service proxy. Both calls made through it below are synchronous and block the form until
        ' the server answers.
        Dim WebServiceRensaVan As New com.calvelio.www.RensaVanActivation
        ' Slot 0 carries the serial number for both service calls. Slot 1 is set, to an empty
        ' string, only before the clearing call.
        Dim args(1) As String
        Dim bOnePagePerQuadrant As Boolean = False

        args(0) = GetValueForProperty("SerialNumber")
        Dim frmStatus As New frmStatus
        frmStatus.lblMessage.Text = "Checking for screenplays..."
        frmStatus.pb.Value = 10
        frmStatus.pb.Maximum = 100
        frmStatus.Show()
        ' Refresh forces a paint now, because no messages are pumped while the blocking download
        ' below runs.
        frmStatus.Refresh()
        ' The reply is one string: a marker containing INVALIDSERIALNUMBER, an empty string when
        ' nothing is waiting, or concatenated <SCREENPLAY>...</SCREENPLAY> blocks.
        sDownloadStatus = WebServiceRensaVan.DownloadToDesktop(args)
        frmStatus.lblMessage.Text = "Converting..."
        frmStatus.pb.Value = 30
        frmStatus.pb.Refresh()
        frmStatus.Show()
        frmStatus.Refresh()
        ' This test runs before the length test, so a rejected serial number is reported as such
        ' rather than as bad data.
        If (sDownloadStatus.Contains("INVALIDSERIALNUMBER")) Then
            frmStatus.Close()
            frmStatus = Nothing
            System.Windows.Forms.MessageBox.Show("Your serial number is invalid and is required for downloading screenplays from your iPhone. Please contact customer support at tech@valderex.com.", "Upload for iPhone", System.Windows.Forms.MessageBoxButtons.OK)
            Exit Sub
        End If
        ' An empty reply means nothing is waiting and falls through to the final message.
        If (sDownloadStatus.Length > 0) Then
            ' A reply that does not open with the screenplay tag is rejected whole, and nothing is
            ' written for it.
            If Not (sDownloadStatus.StartsWith("<SCREENPLAY>")) Then
                frmStatus.Close()
                frmStatus = Nothing
                MessageBox.Show("There is a problem with the downloaded data.")
                Exit Sub
            End If
            ' 12 is the length of "<SCREENPLAY>", so z becomes the body of the first block without
            ' either tag.
            z = sDownloadStatus.Substring(12, sDownloadStatus.IndexOf("</SCREENPLAY>") - 12)
            frmStatus.pb.Value = 0
            frmStatus.Show()
            frmStatus.Refresh()
            ' z holds the still-encoded body of the current screenplay. It is refilled at the end
            ' of each pass from what remains of the reply, and an empty value ends the loop.
            While (z <> String.Empty)
                ds = GetEmptyScreenPlay()
                x = String.Empty
                i = 0
                ' Decodes z into x one character at a time. A "%" introduces a fixed five-digit
                ' decimal code, so each escape is six characters long; for example "%00065"
                ' becomes "A". Code 13 is turned into a line feed, so every line break in x is a
                ' single Chr(10), which later steps split on or replace.
                Do While (i <= z.Length - 1)
                    'Parse for binary codes
                    If (z.Substring(i, 1) = "%") Then
                        Dim lCharCode As Integer = CInt(Val(z.Substring(i + 1, 5)))
                        If (lCharCode = 13) Then
                            x = x + Chr(10)
                        Else
                            x = x + ChrW(lCharCode)
                        End If
                        i = i + 6
                    Else
                        x = x + z.Substring(i, 1)
                        i = i + 1
                    End If
                    ' Progress is the fraction of z consumed. For example, 150 of 600 characters
                    ' shows 25.
                    frmStatus.pb.Value = CInt(((i / z.Length) * 100))
                    frmStatus.pb.Refresh()
                Loop
#Region "Converting"
                ' Created only to read its layout. Its client width is the fallback board width,
                ' and its four act border labels give each act row's top. It is never shown and is
                ' released after the cards are placed.
                Dim frm As New frmMovieBoard
                dtScreenplay = ds.Tables("tblScreenPlay")
                drScreenplay = dtScreenplay.NewRow
                drScreenplay.Item("Title") = GetValueForTag("TITLE", x)
                ' The log line is stored with Windows line endings, turning each decoded line feed
                ' back into CR LF.
                r = GetValueForTag("LOGLINE", x)
                r = r.Replace(Chr(10), vbCrLf)
                drScreenplay.Item("LogLine") = r
                drScreenplay.Item("Genre") = GetValueForTag("GENRE", x)
                drScreenplay.Item("FormWidth") = CInt(GetValueForTag("FORMWIDTH", x))
                ' A width of zero falls back to the board form's current client width, which every
                ' card position below is scaled against.
                If drScreenplay.Item("FormWidth") = 0 Then drScreenplay.Item("FormWidth") = frm.ClientSize.Width
                drScreenplay.Item("FormLeft") = 0
                drScreenplay.Item("FormTop") = 0
                drScreenplay.Item("CreatedDate") = Now
                drScreenplay.Item("Beat1") = GetValueForTag("BEAT1", x)
                drScreenplay.Item("Beat2") = GetValueForTag("BEAT2", x)
                drScreenplay.Item("Beat3") = GetValueForTag("BEAT3", x)
                drScreenplay.Item("Beat4") = GetValueForTag("BEAT4", x)
                drScreenplay.Item("Beat5") = GetValueForTag("BEAT5", x)
                drScreenplay.Item("Beat6") = GetValueForTag("BEAT6", x)
                drScreenplay.Item("Beat7") = GetValueForTag("BEAT7", x)
                drScreenplay.Item("Beat8") = GetValueForTag("BEAT8", x)
                drScreenplay.Item("Beat9") = GetValueForTag("BEAT9", x)
                drScreenplay.Item("Beat10") = GetValueForTag("BEAT10", x)
                drScreenplay.Item("Beat11") = GetValueForTag("BEAT11", x)
                drScreenplay.Item("Beat12") = GetValueForTag("BEAT12", x)
                drScreenplay.Item("Beat13") = GetValueForTag("BEAT13", x)
                drScreenplay.Item("Beat14") = GetValueForTag("BEAT14", x)
                drScreenplay.Item("Beat15") = GetValueForTag("BEAT15", x)
                drScreenplay.Item("GeneralNotes") = GetValueForTag("GENERALNOTES", x)
                ' Val yields 0 for a missing or non-numeric tag, which sends the screenplay down
                ' the default path below.
                drScreenplay.Item("PageCount") = Val(GetValueForTag("PAGECOUNT", x))
                If drScreenplay.Item("PageCount") = 0 Then
                    ' Without a page count the screenplay is laid out as 110 pages. The flag makes
                    ' each card's horizontal place come from its page within its act instead of
                    ' the stored percentage.
                    drScreenplay.Item("PageCount") = 110
                    bOnePagePerQuadrant = True
                End If
                ' Splits the pages into four consecutive act ranges. For 110 pages: Act2ALast =
                ' 55, Act2B1st = 56, Act1Last = 55 * 0.45 = 24.75 rounded to 25, Act2A1st = 26,
                ' Act2BLast = 56 + (55 - 26) = 85, Act3 = 86 and Act3Last = 110. Act 2B always
                ' spans as many pages as act 2A. Assigning to an Integer rounds halves to even, so
                ' 101 pages gives Act2ALast = 50.
                Act1 = 1
                Act2ALast = drScreenplay.Item("PageCount") / 2
                Act2B1st = Act2ALast + 1
                Act1Last = Act2ALast * 0.45
                Act2A1st = Act1Last + 1
                Act2BLast = Act2B1st + (Act2ALast - Act2A1st)
                Act3 = Act2BLast + 1
                Act3Last = drScreenplay.Item("PageCount")
                ' The row is added before the cards are read, and drScreenplay stays in use below
                ' for its FormWidth.
                dtScreenplay.Rows.Add(drScreenplay)
#End Region

                ' now lets do the scenecards!
#Region "Scenecards"
                dtSC = ds.Tables("tblSceneCard")
                ' s is a shrinking cursor over the SCENECARDS block. Each pass reads the first
                ' <SCENECARD> left in it, then cuts past that card's closing tag.
                s = GetValueForTag("SCENECARDS", x)
                y = GetValueForTag("SCENECARD", s)
                While (y <> String.Empty)
                    ' Rows.Add() with no values appends an empty row and returns it, so the card
                    ' is already in the table while its fields are filled.
                    drSCRow = dtSC.Rows.Add()
                    drSCRow.Item("SceneCardID") = GetValueForTag("SCENECARDID", y)
                    drSCRow.Item("Heading") = GetValueForTag("HEADING", y)
                    drSCRow.Item("Description") = GetValueForTag("DESCRIPTION", y)
                    drSCRow.Item("Notes") = GetValueForTag("NOTES", y)
                    drSCRow.Item("Script") = GetValueForTag("SCRIPT", y)
                    Dim script As String = String.Empty
                    r = String.Empty
                    Dim strSCR As String = GetValueForTag("SCRIPT", y)
                    ' Rebuilds the script line by line, dropping blank lines. A line starting with
                    ' "--" loses all its leading dashes and gets one tab and a single line break.
                    ' A line starting with one "-" loses its dashes and gets two tabs and a blank
                    ' line after. Any other line is kept as is with a blank line after. For
                    ' example, "--JOHN" becomes a tab, "JOHN", then CR LF.
                    If strSCR.Trim.Length > 0 Then
                        arrP = strSCR.Split(Chr(10))
                        For Each r In arrP
                            If r.Trim.Length > 0 Then
                                ' Splitting on Chr(10) leaves no line feeds inside a piece, so
                                ' these loops in effect strip only carriage returns. This keeps
                                ' stray breaks out of the CR LF endings added below.
                                While r.StartsWith(Chr(13))
                                    r = r.Remove(0, 1)
                                End While
                                While r.StartsWith(Chr(10))
                                    r = r.Remove(0, 1)
                                End While
                                While r.EndsWith(Chr(13))
                                    r = r.Remove(r.Length - 1, 1)
                                End While
                                While r.EndsWith(Chr(10))
                                    r = r.Remove(r.Length - 1, 1)
                                End While
                                If r.StartsWith("--") Then
                                    While r.StartsWith("-")
                                        r = r.Remove(0, 1)
                                    End While
                                    r = vbTab + r + vbCrLf
                                    script = script + r
                                Else
                                    If r.StartsWith("-") Then
                                        While r.StartsWith("-")
                                            r = r.Remove(0, 1)
                                        End While
                                        r = vbTab + vbTab + r + vbCrLf + vbCrLf
                                        script = script + r
                                    Else
                                        r = r + vbCrLf + vbCrLf
                                        script = script + r
                                    End If
                                End If
                            End If
                        Next
                    End If
                    drSCRow.Item("Script") = script
                    drSCRow.Item("EmotionalChange") = GetValueForTag("EMOTIONALCHANGE", y)
                    drSCRow.Item("Conflict") = GetValueForTag("CONFLICT", y)
                    drSCRow.Item("PageNumber") = CInt(GetValueForTag("PAGENUMBER", y))

                    ' PositionLeft is taken as sent. It is recomputed only on the default page
                    ' count path.
                    drSCRow.Item("PositionLeft") = CInt(GetValueForTag("POSITIONLEFT", y))
                    ' Every card is 184 wide. The same figure is subtracted from the board width
                    ' wherever positions are scaled, so a card placed at the right edge stays on
                    ' the board.
                    drSCRow.Item("PositionWidth") = 184
                    If bOnePagePerQuadrant = True Then
                        drSCRow.Item("PositionPercentage") = 0
                    Else
                        drSCRow.Item("PositionPercentage") = CDbl(GetValueForTag("POSITIONPERCENTAGE", y))
                    End If

                    ' Picks the act row from the page ranges computed above, and puts the card's
                    ' top 4 below that act's border label. A page outside every range leaves
                    ' PositionTop as it was for the previous card.
                    If (drSCRow.Item("PageNumber") >= Act1) And (drSCRow.Item("PageNumber") <= Act1Last) Then
                        PositionTop = frm.lblActBorder0.Top + 4
                    ElseIf (drSCRow.Item("PageNumber") >= Act2A1st) And (drSCRow.Item("PageNumber") <= Act2ALast) Then
                        PositionTop = frm.lblActBorder1.Top + 4
                    ElseIf (drSCRow.Item("PageNumber") >= Act2B1st) And (drSCRow.Item("PageNumber") <= Act2BLast) Then
                        PositionTop = frm.lblActBorder2.Top + 4
                    ElseIf (drSCRow.Item("PageNumber") >= Act3) And (drSCRow.Item("PageNumber") <= Act3Last) Then
                        PositionTop = frm.lblActBorder3.Top + 4
                    End If
                    drSCRow.Item("PositionTop") = PositionTop
                    ' Default path: the card's left edge is its page's share of the act. Page 13
                    ' of 110 gives OldPageNumber 12 and X1 = 25 - 1 = 24, so pgL = 0.5. On a
                    ' 1000-wide board that makes PositionLeft = (1000 - 184) * 0.5 = 408.
                    If bOnePagePerQuadrant = True Then
                        If (drSCRow.Item("PageNumber") >= Act1) And (drSCRow.Item("PageNumber") <= Act1Last) Then
                            OldPageNumber = drSCRow.Item("PageNumber") - 1
                            X1 = Act1Last - Act1
                            PositionTop = frm.lblActBorder0.Top + 4
                        ElseIf (drSCRow.Item("PageNumber") >= Act2A1st) And (drSCRow.Item("PageNumber") <= Act2ALast) Then
                            OldPageNumber = drSCRow.Item("PageNumber") - Act2A1st
                            PositionTop = frm.lblActBorder1.Top + 4
                            X1 = Act2ALast - Act2A1st
                        ElseIf (drSCRow.Item("PageNumber") >= Act2B1st) And (drSCRow.Item("PageNumber") <= Act2BLast) Then
                            OldPageNumber = drSCRow.Item("PageNumber") - Act2B1st
                            X1 = Act2BLast - Act2B1st
                            PositionTop = frm.lblActBorder2.Top + 4
                        ElseIf (drSCRow.Item("PageNumber") >= Act3) And (drSCRow.Item("PageNumber") <= Act3Last) Then
                            OldPageNumber = drSCRow.Item("PageNumber") - Act3
                            X1 = Act3Last - Act3
                            PositionTop = frm.lblActBorder3.Top + 4
                        End If
                        pgL = OldPageNumber / X1
                        drSCRow.Item("PositionLeft") = (drScreenplay.Item("FormWidth") - 184) * pgL
                        drSCRow.Item("PositionPercentage") = pgL
                    End If

                    drSCRow.Item("ColorKey") = GetValueForTag("COLORKEY", y)
                    ' Missing color keys become 0 through Val.
                    drSCRow.Item("ColorKey2") = Val(GetValueForTag("COLORKEY2", y))
                    drSCRow.Item("ColorKey3") = Val(GetValueForTag("COLORKEY3", y))
                    drSCRow.Item("ColorKey4") = Val(GetValueForTag("COLORKEY4", y))
                    drSCRow.Item("ColorKey5") = Val(GetValueForTag("COLORKEY5", y))
                    drSCRow.Item("ColorKey6") = Val(GetValueForTag("COLORKEY6", y))
                    ' **NEW for BOARD CARDS
                    If GetValueForTag("ONBOARD", y) = "" Then
                        ' A card without the tag counts as on the board. Otherwise the tag's
                        ' numeric value is stored.
                        drSCRow.Item("OnBoard") = True
                    Else
                        drSCRow.Item("OnBoard") = Val(GetValueForTag("ONBOARD", y))
                    End If
                    ' 12 is the length of "</SCENECARD>". Dropping everything through it lets the
                    ' next lookup find the following card.
                    s = s.Substring(s.IndexOf("</SCENECARD>") + 12)
                    y = GetValueForTag("SCENECARD", s)
                End While


                ' Second pass that overwrites the PositionPercentage of every act 1 card, whatever
                ' was set above. Scale1 is the width of one page slot: FormWidth - 184 divided by
                ' the number of pages in the act. Cards that share a page split that slot evenly,
                ' in table order. With width 1000 and pages 1 to 25, Scale1 = 32.64, so two cards
                ' on page 3 start at 65.28 and 81.6, which is 0.08 and 0.1 of 816.
                Scale1 = (1 / (((Act1Last) - (Act1)) + 1)) * (drScreenplay.Item("FORMWIDTH") - 184)
                For TotalLines = 1 To Act1Last
                    ' Cards on an act's last page are packed from the right edge instead. The rows
                    ' are walked backwards: the last matching row gets 1.0, and each earlier one
                    ' steps left by the slot share.
                    If (TotalLines = Act1Last) Then
                        iActBox = 0
                        For Each drSCRow In dtSC.Rows
                            If (drSCRow.Item("PageNumber") = TotalLines) Then
                                iActBox += 1
                            End If
                        Next
                        FirstLeft = (drScreenplay.Item("FORMWIDTH") - 184)
                        SecondLeft = Scale1 / iActBox
                        For i = dtSC.Rows.Count - 1 To 0 Step -1
                            If (dtSC.Rows(i).Item("PageNumber") = TotalLines) Then
                                dtSC.Rows(i).Item("PositionPercentage") = FirstLeft / (drScreenplay.Item("FORMWIDTH") - 184)
                                FirstLeft -= SecondLeft
                            End If
                        Next
                    Else
                        ' iActBox counts the cards on this page. For a page with no cards, the
                        ' Single division by zero gives infinity, but that value is never used
                        ' because no row matches.
                        iActBox = 0
                        For Each drSCRow In dtSC.Rows
                            If (drSCRow.Item("PageNumber") = TotalLines) Then
                                iActBox += 1
                            End If
                        Next
                        FirstLeft = (TotalLines - 1) * Scale1
                        SecondLeft = Scale1 / iActBox
                        For Each drSCRow In dtSC.Rows
                            If (drSCRow.Item("PageNumber") = TotalLines) Then
                                drSCRow.Item("PositionPercentage") = FirstLeft / (drScreenplay.Item("FORMWIDTH") - 184)
                                FirstLeft += SecondLeft
                            End If
                        Next
                    End If
                Next

                ' Same placement for act 2A, with pages counted from Act2A1st. Here the slot width
                ' and the divisor for pages before the last use the full FormWidth, while the last
                ' page still counts from FormWidth - 184. For pages 26 to 55 on a 1000-wide board,
                ' Scale1 is about 33.33, so a single card on page 28 gets about 0.067.
                Scale1 = (1 / (((Act2ALast) - (Act2A1st)) + 1)) * (drScreenplay.Item("FORMWIDTH"))
                For TotalLines = Act2A1st To Act2ALast
                    If (TotalLines = Act2ALast) Then
                        iActBox = 0
                        For Each drSCRow In dtSC.Rows
                            If (drSCRow.Item("PageNumber") = TotalLines) Then
                                iActBox += 1
                            End If
                        Next
                        FirstLeft = (drScreenplay.Item("FORMWIDTH") - 184)
                        SecondLeft = Scale1 / iActBox
                        For i = dtSC.Rows.Count - 1 To 0 Step -1
                            If (dtSC.Rows(i).Item("PageNumber") = TotalLines) Then
                                dtSC.Rows(i).Item("PositionPercentage") = FirstLeft / (drScreenplay.Item("FORMWIDTH") - 184)
                                FirstLeft -= SecondLeft
                            End If
                        Next
                    Else
                        iActBox = 0
                        For Each drSCRow In dtSC.Rows
                            If (drSCRow.Item("PageNumber") = TotalLines) Then
                                iActBox += 1
                            End If
                        Next
                        ' FirstLeft starts at the left edge of this page's slot, counted from the
                        ' act's first page.
                        FirstLeft = (TotalLines - Act2A1st) * Scale1
                        SecondLeft = Scale1 / iActBox
                        For Each drSCRow In dtSC.Rows
                            If (drSCRow.Item("PageNumber") = TotalLines) Then
                                drSCRow.Item("PositionPercentage") = FirstLeft / drScreenplay.Item("FORMWIDTH")
                                FirstLeft += SecondLeft
                            End If
                        Next
                    End If
                Next

                ' Act 2B repeats the act 2A scheme over pages Act2B1st to Act2BLast, which is 56
                ' to 85 for 110 pages.
                Scale1 = (1 / (((Act2BLast) - (Act2B1st)) + 1)) * (drScreenplay.Item("FORMWIDTH"))
                For TotalLines = Act2B1st To Act2BLast
                    If (TotalLines = Act2BLast) Then
                        iActBox = 0
                        For Each drSCRow In dtSC.Rows
                            If (drSCRow.Item("PageNumber") = TotalLines) Then
                                iActBox += 1
                            End If
                        Next
                        FirstLeft = (drScreenplay.Item("FORMWIDTH") - 184)
                        SecondLeft = Scale1 / iActBox
                        For i = dtSC.Rows.Count - 1 To 0 Step -1
                            If (dtSC.Rows(i).Item("PageNumber") = TotalLines) Then
                                dtSC.Rows(i).Item("PositionPercentage") = FirstLeft / (drScreenplay.Item("FORMWIDTH") - 184)
                                FirstLeft -= SecondLeft
                            End If
                        Next
                    Else
                        iActBox = 0
                        For Each drSCRow In dtSC.Rows
                            If (drSCRow.Item("PageNumber") = TotalLines) Then
                                iActBox += 1
                            End If
                        Next
                        FirstLeft = (TotalLines - Act2B1st) * Scale1
                        SecondLeft = Scale1 / iActBox
                        For Each drSCRow In dtSC.Rows
                            If (drSCRow.Item("PageNumber") = TotalLines) Then
                                drSCRow.Item("PositionPercentage") = FirstLeft / drScreenplay.Item("FORMWIDTH")
                                FirstLeft += SecondLeft
                            End If
                        Next
                    End If
                Next

                ' Act 3 repeats it over pages Act3 to Act3Last, which is 86 to 110: 25 slots of 40
                ' on a 1000-wide board.
                Scale1 = (1 / (((Act3Last) - (Act3)) + 1)) * (drScreenplay.Item("FORMWIDTH"))
                For TotalLines = Act3 To Act3Last
                    If (TotalLines = Act3Last) Then
                        iActBox = 0
                        For Each drSCRow In dtSC.Rows
                            If (drSCRow.Item("PageNumber") = TotalLines) Then
                                iActBox += 1
                            End If
                        Next
                        FirstLeft = (drScreenplay.Item("FORMWIDTH") - 184)
                        SecondLeft = Scale1 / iActBox
                        For i = dtSC.Rows.Count - 1 To 0 Step -1
                            If (dtSC.Rows(i).Item("PageNumber") = TotalLines) Then
                                dtSC.Rows(i).Item("PositionPercentage") = FirstLeft / (drScreenplay.Item("FORMWIDTH") - 184)
                                FirstLeft -= SecondLeft
                            End If
                        Next
                    Else
                        iActBox = 0
                        For Each drSCRow In dtSC.Rows
                            If (drSCRow.Item("PageNumber") = TotalLines) Then
                                iActBox += 1
                            End If
                        Next
                        FirstLeft = (TotalLines - Act3) * Scale1
                        SecondLeft = Scale1 / iActBox
                        For Each drSCRow In dtSC.Rows
                            If (drSCRow.Item("PageNumber") = TotalLines) Then
                                drSCRow.Item("PositionPercentage") = FirstLeft / drScreenplay.Item("FORMWIDTH")
                                FirstLeft += SecondLeft
                            End If
                        Next
                    End If
                Next
#End Region

                ' Only its layout values were needed, so the form is dropped without being shown.
                frm = Nothing

                ' NOW DO THE SCENE SET UP'S
#Region "Setups"
                dtSS = ds.Tables("tblSceneSetup")
                ' Same cursor scheme as the cards: s now walks the SETUPS block.
                s = GetValueForTag("SETUPS", x)
                y = GetValueForTag("SETUP", s)
                While (y <> String.Empty)
                    drSS = dtSS.Rows.Add()
                    ' Each setup links a scene card to a payoff by ID. The IDs are kept as sent,
                    ' so they still match the cards' SceneCardID and the payoff rows added next.
                    drSS.Item("SceneSetupID") = CInt(GetValueForTag("SCENESETUPID", y))
                    drSS.Item("SceneCardID") = CInt(GetValueForTag("SCENECARDID", y))
                    drSS.Item("Setup") = GetValueForTag("SCENESETUP", y)
                    drSS.Item("ScenePayoffID") = CInt(GetValueForTag("PAYOFFID", y))
                    ' 8 is the length of "</SETUP>".
                    s = s.Substring(s.IndexOf("</SETUP>") + 8)
                    y = GetValueForTag("SETUP", s)
                End While
#End Region

#Region "Payoffs"
                ' AND NOW TEH PAY OFFS
                dtP = ds.Tables("tblScenePayoff")
                ' z is reused as the payoff cursor. The outer loop is unaffected because the
                ' decoded screenplay lives in x, and z is reloaded from the reply at the end of
                ' the pass.
                z = GetValueForTag("PAYOFFS", x)
                y = GetValueForTag("PAYOFF", z)
                While (y <> String.Empty)
                    drP = dtP.Rows.Add()
                    drP.Item("ScenePayoffID") = CInt(GetValueForTag("SCENEPAYOFFID", y))
                    drP.Item("SceneCardID") = CInt(GetValueForTag("SCENECARDID", y))
                    drP.Item("Payoff") = GetValueForTag("SCENEPAYOFF", y)
                    ' 9 is the length of "</PAYOFF>".
                    z = z.Substring(z.IndexOf("</PAYOFF>") + 9)
                    y = GetValueForTag("PAYOFF", z)
                End While
#End Region
                ' let's insert this screenplay now!
                dtScreenplay.Rows(0).BeginEdit()
                ' The master list supplies the ID, which must be on the row before WriteScreenPlay
                ' saves the DataSet.
                lngScreenplayID = AddScreenPlayToMasterList(dtScreenplay.Rows(0).Item("Title"))
                dtScreenplay.Rows(0).Item("ScreenPlayID") = lngScreenplayID
                dtScreenplay.Rows(0).EndEdit()
                WriteScreenPlay(ds)

                ' now we are going to alert the mainform to load it
                ' first, we want to repopulate our list
                FillList()

                ' SEE IF THERE ARE MORE
                sDownloadStatus = sDownloadStatus.Substring(sDownloadStatus.IndexOf("</SCREENPLAY>") + 13)
                ' The reply was cut just past "</SCREENPLAY>" (13 characters), so this takes the
                ' next block's body. When no block is left, z is empty and the loop ends.
                z = GetValueForTag("SCREENPLAY", sDownloadStatus)
            End While
            ' The progress window closes only after every screenplay in the reply has been saved.
            frmStatus.Close()
            frmStatus = Nothing
            ' if everything imported OK, ask the user if they want to delete the screenplays on the server
            If MessageBox.Show("Screenplays were downloaded. Would you like to remove them from the server?", "Download from iPhone", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                ' The server copies are removed only after the user agrees.
                args(1) = ""
                ' Only the exact reply "FILESCLEARED" is confirmed. Any other reply passes without
                ' a message.
                If WebServiceRensaVan.ClearDeskTopFiles(args) = "FILESCLEARED" Then
                    System.Windows.Forms.MessageBox.Show("Files have been deleted from the server.", "Download from iPhone", System.Windows.Forms.MessageBoxButtons.OK)
                End If
            End If
        Else
            ' Reached only when the reply was empty.
            System.Windows.Forms.MessageBox.Show("There are no screenplays to download.", "Download from iPhone", System.Windows.Forms.MessageBoxButtons.OK)
        End If


    End Sub

End Class
