Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Exports the selected screenplay to the binary format. It asks for a target path, saves an
    ''' open board that has unsaved changes, and reads the stored DataSet. It then writes a
    ''' four-character header, followed by one FTXT record for each on-board scene heading and each
    ''' non-blank script line, advancing the progress bar once per on-board scene.
    ''' </summary>
    Private Sub mnuExportToFinalDraft_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExportToFinalDraft.Click
        'Of course this isn't practically possible on anything
        'but an existing screenplay.
        'If there isn't one selected, demand
        'that one be selected.
        If lsvScreenplays.SelectedItems.Count = 0 Then
            ' Nothing has been shown or opened yet, so leaving here needs no cleanup.
            MessageBox.Show("Please select a screenplay to Export to Final Draft.", "Export to Final Draft")
            Exit Sub
        End If

        'Ask where it should go
        Dim screenPlayTitle As String = lsvScreenplays.SelectedItems(0).Text
        ' Reuses the form's dialog rather than creating one. Setting this local to Nothing later
        ' clears only the variable; the form field still holds the dialog.
        Dim dlgFile As SaveFileDialog = Me.dlgFile
        dlgFile.FileName = screenPlayTitle & ".fcf"
        dlgFile.CheckPathExists = True
        dlgFile.Title = "Export to Final Draft"

        ' Only Cancel stops the export. Any other result uses the chosen FileName, which replaces
        ' the title in screenPlayTitle from here on.
        If dlgFile.ShowDialog() = DialogResult.Cancel Then Exit Sub

        'The dialog is finished with now. Get rid of it.
        screenPlayTitle = dlgFile.FileName
        dlgFile = Nothing

        'Create and show the status window
        Dim statusWindow As New frmStatus
        ' The label reads the list item's Text again because screenPlayTitle now holds the full
        ' output path.
        statusWindow.lblMessage.Text = "Exporting " & lsvScreenplays.SelectedItems(0).Text
        statusWindow.pb.Value = 0 'Begin empty
        statusWindow.Show()

        'If the currently loaded screenplay matches this one, save it.
        Dim saved As Boolean
        ' The export reads the stored file from disk, so an open board for the same ID must write
        ' its unsaved changes first or they would be missing. The board is matched by ScreenPlayID
        ' against the item's Tag. The loop stops at the first match either way, and a board with
        ' no changes is left alone.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is frmMovieBoard Then
                If CType(f, frmMovieBoard).ScreenPlayID = lsvScreenplays.SelectedItems(0).Tag Then
                    If CType(f, frmMovieBoard).IChanged = False Then
                        Exit For
                    Else
                        saved = CType(f, frmMovieBoard).SaveScreenPlay()
                        Exit For
                    End If
                End If
            End If
        Next

        'Open the screenplay contents
        Dim X As New System.Xml.Serialization.XmlSerializer(GetType(System.Data.DataSet))
        ' The data file path is the database folder, a fixed prefix, the selected item's Tag and
        ' the .stc extension. A missing file makes StreamReader throw here.
        Dim strStcFile As String = RensaVanMain.GetDatabasePath & "RensaVanScreenPlay" & lsvScreenplays.SelectedItems(0).Tag & ".stc"
        Dim R As New StreamReader(strStcFile)
        ' The file holds an XML-serialized DataSet. Only the scene card table drives the export,
        ' one row per scene, in stored row order.
        Dim stcScreenPlay As DataSet
        Try
            stcScreenPlay = CType(X.Deserialize(R), DataSet)
        Catch
            statusWindow.Close()
            Throw
        Finally
            R.Close()
        End Try
        Dim stcScenes As DataTable = stcScreenPlay.Tables("tblSceneCard") 'There's only one of these
        Dim stcInfo As DataTable = stcScreenPlay.Tables("tblScreenPlay") 'Same here

        'Read Each Scene and Write Each one out to the
        Dim scene As DataRow
        ' Counts only scenes whose OnBoard is True; the count drives the progress bar.
        Dim x_scene As Long 'Count scenes
        Dim heading As String
        Dim text() As String
        ' Holds each script line and is rewritten in place as its leading and trailing markers are
        ' stripped.
        Dim t As String

        'Set the status bar
        statusWindow.pb.Maximum = stcScenes.Rows.Count + 1

        'File Export
        Try
            'Delete if Exists
            My.Computer.FileSystem.DeleteFile(screenPlayTitle)
        Catch ex As Exception
        End Try

        'Begin
        Try
            'Set Encoding
            Dim Enc As System.Text.Encoding = System.Text.Encoding.BigEndianUnicode

            'Open the file and write the headers. They're in ASCII, so no need for hack sub
            FileOpen(1, screenPlayTitle, OpenMode.Binary)

            'Write the screenplay header.
            FilePut(1, "FCF2")
            ' The target was deleted just before opening. Binary mode opens an existing file
            ' without truncating it, so without the delete, bytes past the new end from an older,
            ' longer file would remain.
            WriteHexBytes(1, 1)
            WriteHexBytes(1, 0)
            WriteHexBytes(1, 0)
            WriteHexBytes(1, 0)

            ' Every row is visited, but only rows with OnBoard True are written or counted. Scenes
            ' taken off the board leave nothing in the output.
            For Each scene In stcScenes.Rows
                'Handle Scene Headings (stcScene("OnBoard") = True Only)
                If scene("OnBoard") = True Then
                    ' Each record is the tag FTXT, a length value, a paragraph type value and the
                    ' text. The heading gets type 1 and a trailing carriage return. The length
                    ' passed is the character count plus 4, so "INT. KITCHEN" plus vbCr gives 13 +
                    ' 4 = 17.
                    FilePut(1, "FTXT")
                    heading = scene("Heading") & vbCr
                    WriteHexBytes(1, heading.Length + 4)    'Unicode + 2 Bytes
                    WriteHexBytes(1, 1)                     'Scene Heading Type
                    'No longer nullterm every field

                    FilePut(1, heading)

                    ' A blank or whitespace-only script writes no records after the heading.
                    Dim checktext As String = CStr(scene("Script"))
                    If checktext.Trim.Length > 0 Then
                        ' Lines end in CR LF (imported) or LF alone (typed under Mono); splitting on
                        ' either character gives "\t\tBOB" and "\tHello." from both, with an empty
                        ' piece between the two characters of a CR LF pair.
                        text = checktext.Split(ControlChars.Cr, ControlChars.Lf)
                        For Each t In text
                            ' Empty or whitespace-only pieces are dropped, so blank lines between
                            ' paragraphs produce no records.
                            If t.Trim.Length > 0 Then
                                'Trim beginning line feeds
                                While t.StartsWith(ControlChars.Cr)
                                    t = t.Remove(0, 1)
                                End While

                                ' The line-feed loops remove only CR and LF characters, never
                                ' tabs. The leading tabs that decide the paragraph type therefore
                                ' survive this cleanup.
                                While t.StartsWith(ControlChars.Lf)
                                    t = t.Remove(0, 1)
                                End While

                                'Trim last symbols
                                While t.EndsWith(ControlChars.Cr)
                                    t = t.Remove(t.Length - 1, 1)
                                End While

                                While t.EndsWith(ControlChars.Lf)
                                    t = t.Remove(t.Length - 1, 1)
                                End While

                                'Handle Characters
                                If t.Substring(0, 1) = ControlChars.Tab AndAlso t.Substring(1, 1) = ControlChars.Tab Then
                                    ' Two leading tabs mark a character cue. All leading tabs are
                                    ' then removed, so "\t\tBOB" is written as "BOB" plus a
                                    ' carriage return with type 3.
                                    While t.StartsWith(ControlChars.Tab)
                                        t = t.Remove(0, 1)
                                    End While
                                    t = t & vbCr
                                    'Write out
                                    FilePut(1, "FTXT")
                                    WriteHexBytes(1, t.Length + 4)  'Unicode + 2 Bytes
                                    WriteHexBytes(1, 3)             '3 - Character Type
                                    FilePut(1, t)
                                ElseIf t.Substring(0, 1) = ControlChars.Tab Then
                                    'Handle Dialogue or Parentheticals
                                    'No longer done here as every tab is essentially the same
                                    While t.StartsWith(ControlChars.Tab)
                                        ' A single leading tab marks dialogue or a parenthetical.
                                        ' This format writes both as type 5 after removing the
                                        ' tabs; the XML export tells them apart by a leading
                                        ' parenthesis.
                                        t = t.Remove(0, 1)
                                    End While
                                    t = t & vbCr
                                    FilePut(1, "FTXT")
                                    WriteHexBytes(1, t.Length + 4)  'Unicode + 2 Bytes
                                    WriteHexBytes(1, 5)             '5 - Parenthetical/Dialogue Type
                                    FilePut(1, t)
                                Else
                                    'Write Action
                                    t = t & vbCr
                                    ' No leading tab makes the line action, type 2. It is written
                                    ' unchanged apart from the added carriage return, so any
                                    ' leading spaces are kept.
                                    FilePut(1, "FTXT")
                                    WriteHexBytes(1, t.Length + 4)  'Unicode + 2 Bytes
                                    WriteHexBytes(1, 2)             '2 - Action Type
                                    FilePut(1, t)
                                End If
                            End If
                        Next
                    End If

                    'Count Records
                    x_scene += 1

                    'Update Status Bar
                    statusWindow.pb.Value = CInt(x_scene)
                    ' x_scene never exceeds the row count, and Maximum is the row count plus one,
                    ' so Value always stays in range. When scenes are skipped, the bar ends short
                    ' of full. Refresh repaints the window, since the loop runs on the UI thread.
                    statusWindow.Refresh()
                End If
            Next

        Catch ex As Exception
            statusWindow.Close()
            MessageBox.Show(ex.Message, "Export Screenplay to Final Draft", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            FileClose(1)
        End Try

        'Release the datatables
        stcInfo = Nothing
        stcScenes = Nothing
        scene = Nothing

        'Close window
        statusWindow.Close()
        statusWindow = Nothing

        'Show a message
        MessageBox.Show("Screenplay Exported Successfully!", "Export Screenplay to Final Draft", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

    ''' <summary>
    ''' Exports the selected screenplay as an XML document, using the same selection, save and load
    ''' steps as the binary export. It writes one Paragraph per heading and script line under
    ''' Content. A SmartType section gathers the distinct characters, extensions, locations and
    ''' times of day found in headings and character cues.
    ''' </summary>
    Private Sub menuExportToFinalDraft8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuExportToFinalDraft8.Click
        'Of course this isn't practically possible on anything
        'but an existing screenplay.
        'If there isn't one selected, demand
        'that one be selected.
        If lsvScreenplays.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select a screenplay to Export to Final Draft.", "Export to Final Draft Version 8")
            Exit Sub
        End If

        'Ask where it should go
        Dim screenPlayTitle As String = lsvScreenplays.SelectedItems(0).Text
        Dim dlgFile As SaveFileDialog = Me.dlgFile
        ' The default name gets the .fdx extension, where the binary export uses .fcf.
        dlgFile.FileName = screenPlayTitle & ".fdx"
        dlgFile.CheckPathExists = True
        dlgFile.Title = "Export to Final Draft Version 8"

        If dlgFile.ShowDialog() = DialogResult.Cancel Then Exit Sub

        'The dialog is finished with now. Get rid of it.
        screenPlayTitle = dlgFile.FileName
        dlgFile = Nothing

        'Create and show the status window
        Dim statusWindow As New frmStatus
        statusWindow.lblMessage.Text = "Exporting " & lsvScreenplays.SelectedItems(0).Text
        statusWindow.pb.Value = 0 'Begin empty
        statusWindow.Show()

        'If the currently loaded screenplay matches this one, save it.
        Dim saved As Boolean
        ' Same save-before-read step as the binary export, so the board's changes on disk are
        ' current before the file is read below.
        For Each f As Form In Application.OpenForms
            If TypeOf f Is frmMovieBoard Then
                If CType(f, frmMovieBoard).ScreenPlayID = lsvScreenplays.SelectedItems(0).Tag Then
                    If CType(f, frmMovieBoard).IChanged = False Then
                        Exit For
                    Else
                        saved = CType(f, frmMovieBoard).SaveScreenPlay()
                        Exit For
                    End If
                End If
            End If
        Next

        'Open the screenplay contents
        Dim X As New System.Xml.Serialization.XmlSerializer(GetType(System.Data.DataSet))
        Dim strStcFile As String = RensaVanMain.GetDatabasePath & "RensaVanScreenPlay" & lsvScreenplays.SelectedItems(0).Tag & ".stc"
        Dim R As New StreamReader(strStcFile)
        Dim stcScreenPlay As DataSet
        Try
            stcScreenPlay = CType(X.Deserialize(R), DataSet)
        Catch
            statusWindow.Close()
            Throw
        Finally
            R.Close()
        End Try
        Dim stcScenes As DataTable = stcScreenPlay.Tables("tblSceneCard") 'There's only one of these
        Dim stcInfo As DataTable = stcScreenPlay.Tables("tblScreenPlay") 'Same here

        'Read Each Scene and Write Each one out to the
        Dim scene As DataRow
        ' Counts on-board scenes for the progress bar, exactly as in the binary export.
        Dim x_scene As Long 'Count scenes
        Dim text() As String
        Dim t As String

        'Set the status bar
        statusWindow.pb.Maximum = stcScenes.Rows.Count + 1

        'File Export
        Try
            'Delete if Exists
            My.Computer.FileSystem.DeleteFile(screenPlayTitle)
        Catch ex As Exception
        End Try

        'Begin
        Try
            'Create a new XmlDocument instance and its top-level element <FinalDraft>
            Dim stcDocument As New Xml.XmlDocument
            ' The root gets DocumentType and Version attributes further down. It is attached to
            ' the document only after the SmartType skeleton is built, and Content is its first
            ' child.
            Dim rootElement As Xml.XmlElement = stcDocument.CreateElement("FinalDraft")

            Dim stcScript As Xml.XmlElement = stcDocument.CreateElement("Content")

            'Create the Smart Type element and its required children.
            Dim sceneIntro As Xml.XmlElement
            Dim sceneLocation As Xml.XmlElement
            Dim location As Xml.XmlElement
            Dim timeOfDay As Xml.XmlElement
            Dim chr As Xml.XmlElement
            Dim character As Xml.XmlElement
            Dim extension As Xml.XmlElement

            'This attribute is used numerous times here. Create it once.
            Dim attrib As Xml.XmlAttribute

            ' SmartType holds lookup lists in a fixed order: Characters, Extensions, SceneIntros,
            ' Locations, TimesOfDay. The lists start empty and are filled during the scene loop.
            ' Because they are live nodes, entries added later still reach the saved file once
            ' SmartType is appended to the root.
            Dim smartType As Xml.XmlElement = stcDocument.CreateElement("SmartType")

            Dim characters As Xml.XmlElement = stcDocument.CreateElement("Characters")
            smartType.AppendChild(characters)

            Dim extensions As Xml.XmlElement = stcDocument.CreateElement("Extensions")
            smartType.AppendChild(extensions)

            Dim sceneIntros As Xml.XmlElement = stcDocument.CreateElement("SceneIntros")
            smartType.AppendChild(sceneIntros)
            ' attrib is reused for each attribute. Every CreateAttribute returns a new node, so
            ' clearing the variable after Append leaves the appended attribute in place.
            attrib = stcDocument.CreateAttribute("Separator")
            attrib.Value = "."
            sceneIntros.Attributes.Append(attrib)
            attrib = Nothing
            ' The three fixed scene intros, INT, EXT and I/E, use "." as their separator. These
            ' match the prefixes stripped from headings below.
            sceneIntro = stcDocument.CreateElement("SceneIntro")
            sceneIntro.InnerText = "INT"
            sceneIntros.AppendChild(sceneIntro)
            sceneIntro = Nothing

            sceneIntro = stcDocument.CreateElement("SceneIntro")
            sceneIntro.InnerText = "EXT"
            sceneIntros.AppendChild(sceneIntro)
            sceneIntro = Nothing

            sceneIntro = stcDocument.CreateElement("SceneIntro")
            sceneIntro.InnerText = "I/E"
            sceneIntros.AppendChild(sceneIntro)
            sceneIntro = Nothing

            Dim locations As Xml.XmlElement = stcDocument.CreateElement("Locations")
            smartType.AppendChild(locations)

            Dim timesOfDay As Xml.XmlElement = stcDocument.CreateElement("TimesOfDay")
            smartType.AppendChild(timesOfDay)
            ' Times of day use "-" as their separator, the same character the heading parser
            ' splits on.
            attrib = stcDocument.CreateAttribute("Separator")
            attrib.Value = "-"
            timesOfDay.Attributes.Append(attrib)
            attrib = Nothing

            'Set up the initial tree
            attrib = stcDocument.CreateAttribute("DocumentType")
            attrib.Value = "Script"
            rootElement.Attributes.Append(attrib)
            attrib = Nothing

            attrib = stcDocument.CreateAttribute("Version")
            attrib.Value = "1"
            rootElement.Attributes.Append(attrib)
            attrib = Nothing

            stcDocument.AppendChild(rootElement)

            rootElement.AppendChild(stcScript)

            'We no longer write out the header bytes or hex bytes. There is no
            'reason now. We are using proper XML encoding

            For Each scene In stcScenes.Rows
                'Handle Scene Headings (stcScene("OnBoard") = True Only)
                If scene("OnBoard") = True Then
                    ' Each on-board scene starts with a Scene Heading paragraph whose
                    ' SceneProperties carries the PageNumber column as Page. SceneProperties is
                    ' appended before the Text child, so it comes first inside the paragraph.
                    Dim paragraphElement As Xml.XmlElement = stcDocument.CreateElement("Paragraph")
                    attrib = stcDocument.CreateAttribute("Type")
                    attrib.Value = "Scene Heading"
                    paragraphElement.Attributes.Append(attrib)
                    attrib = Nothing

                    Dim sceneInfo As Xml.XmlElement = stcDocument.CreateElement("Text")
                    sceneInfo.InnerText = scene("Heading").ToString

                    Dim sceneProperties As Xml.XmlElement = stcDocument.CreateElement("SceneProperties")
                    attrib = stcDocument.CreateAttribute("Page")
                    attrib.Value = CStr(scene("PageNumber"))
                    sceneProperties.Attributes.Append(attrib)
                    attrib = Nothing

                    paragraphElement.AppendChild(sceneProperties)

                    'Check Scene Heading Against the locations and times of day
                    'If something's not there, add it
                    Dim l As String = scene("Heading").ToString.ToUpper
                    ' The heading is uppercased first, so "Int. Kitchen" matches too, and stored
                    ' locations are always uppercase. All three prefixes are four characters
                    ' including the period, so Substring(4) removes any of them, and Trim drops
                    ' the following space. For example, "INT. LIVING ROOM - NIGHT" becomes "LIVING
                    ' ROOM - NIGHT".
                    If l.StartsWith("INT.") Or l.StartsWith("EXT.") Or l.StartsWith("I/E.") Then
                        '4: To avoid "Int.| Living Room"
                        '   To avoid "I/E. | Driving Down the Street"
                        l = l.Substring(4)
                        l = l.Trim
                    End If

                    'Get Times of Day
                    Dim dayNight As String
                    ' The last dash splits location from time of day, so "LIVING ROOM - NIGHT"
                    ' gives dayNight "NIGHT" and l "LIVING ROOM". Because LastIndexOf is used,
                    ' "ROOM - A - DAY" gives "DAY" and "ROOM - A". A dash at index 0, or no dash
                    ' at all, leaves the whole text as the location with an empty time of day.
                    If l.LastIndexOf("-") > 0 Then
                        dayNight = l.Substring(l.LastIndexOf("-") + 1).Trim
                        l = l.Substring(0, l.LastIndexOf("-")).Trim
                    Else
                        dayNight = String.Empty
                    End If

                    'Try to find the location
                    Dim wasApparent As Boolean = False
                    ' Iterating the Locations element walks its child nodes. A location is added
                    ' only when no entry has exactly the same text, so repeated headings yield one
                    ' entry. A heading that is only a prefix adds an empty Location.
                    For Each sceneLocation In locations
                        If sceneLocation.InnerText = l Then
                            wasApparent = True
                            Exit For
                        End If
                    Next

                    'Add Location, If Applicable
                    If Not wasApparent Then
                        location = stcDocument.CreateElement("Location")
                        location.InnerText = l
                        locations.AppendChild(location)
                        location = Nothing
                    End If

                    'Now try to find the time of day
                    If dayNight <> String.Empty Then
                        ' An empty time of day adds nothing. Otherwise the same exact-text check
                        ' keeps TimesOfDay free of duplicates.
                        wasApparent = False
                        For Each sceneTimeOfDay As Xml.XmlElement In timesOfDay
                            If sceneTimeOfDay.InnerText = dayNight Then
                                wasApparent = True
                                Exit For
                            End If
                        Next

                        'Add Time of Day, If Applicable
                        If Not wasApparent Then
                            timeOfDay = stcDocument.CreateElement("TimeOfDay")
                            timeOfDay.InnerText = dayNight
                            timesOfDay.AppendChild(timeOfDay)
                            timeOfDay = Nothing
                        End If
                    End If

                    '\Smart Type

                    'Continue on
                    paragraphElement.AppendChild(sceneInfo)
                    sceneInfo = Nothing

                    ' The heading paragraph enters Content before the scene's script lines. Output
                    ' order therefore follows the scene rows and, within a scene, the script text.
                    stcScript.AppendChild(paragraphElement)
                    paragraphElement = Nothing

                    ' Script lines are split and cleaned exactly as in the binary export; only the
                    ' emitted elements differ.
                    Dim checktext As String = CStr(scene("Script"))

                    If checktext.Trim.Length > 0 Then
                        text = checktext.Split(ControlChars.Cr, ControlChars.Lf)
                        For Each t In text
                            If t.Trim.Length > 0 Then
                                'Trim beginning line feeds
                                While t.StartsWith(ControlChars.Cr)
                                    t = t.Remove(0, 1)
                                End While

                                While t.StartsWith(ControlChars.Lf)
                                    t = t.Remove(0, 1)
                                End While

                                'Trim last symbols
                                While t.EndsWith(ControlChars.Cr)
                                    t = t.Remove(t.Length - 1, 1)
                                End While

                                While t.EndsWith(ControlChars.Lf)
                                    t = t.Remove(t.Length - 1, 1)
                                End While

                                'Handle Characters
                                If t.Substring(0, 1) = ControlChars.Tab AndAlso t.Substring(1, 1) = ControlChars.Tab Then
                                    ' Two leading tabs mark a character cue. Unlike the binary
                                    ' export, no carriage return is added, and the text is not
                                    ' trimmed after the tabs are removed.
                                    While t.StartsWith(ControlChars.Tab)
                                        t = t.Remove(0, 1)
                                    End While
                                    paragraphElement = stcDocument.CreateElement("Paragraph")
                                    attrib = stcDocument.CreateAttribute("Type")
                                    attrib.Value = "Character"
                                    paragraphElement.Attributes.Append(attrib)
                                    attrib = Nothing

                                    sceneInfo = stcDocument.CreateElement("Text")
                                    sceneInfo.InnerText = t
                                    paragraphElement.AppendChild(sceneInfo)
                                    sceneInfo = Nothing

                                    'Write out
                                    'Begin Smart Type
                                    Dim cExists As Boolean = False
                                    Dim eExists As Boolean = False
                                    ' A cue containing a parenthesis is split at the first "(", so
                                    ' "BOB (V.O.)" gives character "BOB" and extension "(V.O.)".
                                    ' Without a parenthesis, the whole cue is the character and no
                                    ' extension is added. Either way, the paragraph text keeps the
                                    ' full cue.
                                    Dim curC As String = t
                                    Dim curE As String = String.Empty

                                    '...well, this parent bracket nonsense no longer matters.
                                    If curC.Contains("(") Then
                                        curE = curC.Substring(curC.IndexOf("(")).Trim
                                        curC = curC.Substring(0, curC.IndexOf("(")).Trim
                                    End If

                                    'Try to find the Character
                                    For Each character In characters
                                        ' Character names are matched exactly and
                                        ' case-sensitively, so "BOB" and "Bob" become separate
                                        ' entries.
                                        If character.InnerText = curC Then
                                            cExists = True
                                            Exit For
                                        End If
                                    Next

                                    'Add Character, if Applicable
                                    If Not cExists Then
                                        chr = stcDocument.CreateElement("Character")
                                        chr.InnerText = curC
                                        characters.AppendChild(chr)
                                        chr = Nothing
                                    End If

                                    ' Only non-empty extensions are looked up and added, using the
                                    ' same exact-text duplicate check as characters.
                                    If curE.Length > 0 Then
                                        'Try to find the Extension
                                        For Each extension In extensions
                                            If extension.InnerText = curE Then
                                                eExists = True
                                                Exit For
                                            End If
                                        Next
                                        'Add Extension, if Applicable
                                        If Not eExists Then
                                            chr = stcDocument.CreateElement("Extension")
                                            chr.InnerText = curE
                                            extensions.AppendChild(chr)
                                            chr = Nothing
                                        End If
                                    End If

                                    'End Smart Type
                                    stcScript.AppendChild(paragraphElement)
                                    paragraphElement = Nothing
                                ElseIf t.Substring(0, 1) = ControlChars.Tab Then
                                    'Handle Dialogue or Parentheticals
                                    While t.StartsWith(ControlChars.Tab)
                                        t = t.Remove(0, 1)
                                    End While
                                    ' After the tabs are removed, Trim also drops spaces, so a
                                    ' leading "(" is found even when spaces follow the tab. "\t
                                    ' (beat)" becomes Parenthetical "(beat)", while "\tHello."
                                    ' becomes Dialogue.
                                    t = t.Trim
                                    paragraphElement = stcDocument.CreateElement("Paragraph")
                                    attrib = stcDocument.CreateAttribute("Type")
                                    If t.StartsWith("(") Then
                                        attrib.Value = "Parenthetical"
                                    Else
                                        attrib.Value = "Dialogue"
                                    End If
                                    paragraphElement.Attributes.Append(attrib)
                                    attrib = Nothing

                                    sceneInfo = stcDocument.CreateElement("Text")
                                    sceneInfo.InnerText = t
                                    paragraphElement.AppendChild(sceneInfo)
                                    sceneInfo = Nothing

                                    'Write out
                                    stcScript.AppendChild(paragraphElement)
                                    paragraphElement = Nothing
                                Else
                                    ' Any line without a leading tab becomes Action, with its text
                                    ' as cleaned above and no trimming.
                                    paragraphElement = stcDocument.CreateElement("Paragraph")
                                    attrib = stcDocument.CreateAttribute("Type")
                                    attrib.Value = "Action"
                                    paragraphElement.Attributes.Append(attrib)
                                    attrib = Nothing

                                    sceneInfo = stcDocument.CreateElement("Text")
                                    sceneInfo.InnerText = t
                                    paragraphElement.AppendChild(sceneInfo)
                                    sceneInfo = Nothing

                                    'Write out
                                    stcScript.AppendChild(paragraphElement)
                                    paragraphElement = Nothing
                                End If
                            End If
                        Next

                    End If

                    'Count Records
                    x_scene += 1

                    'Update Status Bar
                    statusWindow.pb.Value = CInt(x_scene)
                    statusWindow.Refresh()
                End If
            Next

            'Now, append the Smart Type element into the document
            'NOTE: This must come after the Text data in the document, not before
            rootElement.AppendChild(smartType)

            'Now, write it out.
            'Create a new XmlTextWriter instance.
            Dim writer As New Xml.XmlTextWriter(screenPlayTitle, Nothing)

            'Set the formatting to indented.
            writer.Formatting = Xml.Formatting.Indented

            'Write the document and close it
            Try
                stcDocument.Save(writer)
            Finally
                ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8, and Indented
                ' formatting puts each element on its own line. Save must finish before Close releases
                ' the file.
                writer.Close()
            End Try
            stcDocument = Nothing

        Catch ex As Exception
            statusWindow.Close()
            MessageBox.Show(ex.Message, "Export Screenplay to Final Draft Version 8", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        'Release the datatables
        stcInfo = Nothing
        stcScenes = Nothing
        scene = Nothing

        'Close window
        statusWindow.Close()
        statusWindow = Nothing

        'Show a message
        MessageBox.Show("Screenplay Exported Successfully!", "Export Screenplay to Final Draft Version 8", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    End Sub

End Class
