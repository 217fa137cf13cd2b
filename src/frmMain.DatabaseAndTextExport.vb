Imports System.Xml.Serialization
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the list from the tblScreenPlay table of dbApplication, so dbApplication must
    ''' already be loaded, as LoadDatabase does; clearing first means repeated calls never duplicate
    ''' items.
    ''' </summary>
    Public Sub FillList()
        Dim drScreenplay As DataRow
        Dim dtScreenplay As DataTable = dbApplication.Tables("tblScreenPlay")

        lsvScreenplays.Items.Clear()

        For Each drScreenplay In dtScreenplay.Rows
            Dim lvi As ListViewItem

            ' Every entry uses image index 1; CStr and CDate throw if a row holds DBNull in Title
            ' or CreatedDate.
            lvi = lsvScreenplays.Items.Add(CStr(drScreenplay.Item("Title")), 1)
            lvi.SubItems.Add(CDate(drScreenplay.Item("CreatedDate")).ToShortDateString)
            ' The export compares this ScreenPlayID with open boards and builds the screenplay
            ' file name from it.
            lvi.Tag = drScreenplay.Item("ScreenPlayID")
        Next
    End Sub

    ''' <summary>
    ''' Returns 0 when the install is not activated and True, which becomes -1 as a Long, when it
    ''' is. Along the way it creates the per-machine computer code, converts version 1 activations
    ''' to version 2, and clears the serial and activation code when they no longer match.
    ''' </summary>
    Private Function CheckActivation() As Long
        Dim lFirstSerial As Long
        Dim iIndex As Integer
        Dim sActivationCode As String

        Dim sActivationVersion As String
        Dim sComputerName As String

        ' Any ActivationVersion other than "1", including an empty value, is handled as version 2
        ' below.
        sActivationVersion = GetValueForProperty("ActivationVersion")

        Dim sSerialNumber As String = GetValueForProperty("SerialNumber")

        ' Older activation codes used Environment.machinename
        '   which looks like is a unique ID for the machine, 
        '   too bad it changes if you update Windows...lovely.
        If sActivationVersion = "1" Then
            ' Version # 1 activation 
            sActivationCode = GetValueForProperty("ActivationCode")
        Else
            ' Version # 2 activation code
            sActivationCode = GetValueForProperty("ActivationCodeVersion2")
        End If

        ' Version # 2 computer name turns out to very buggy with Crystal Reports.
        '   3/12/2010
        sComputerName = GetValueForProperty("ComputerNameVersion2")
        ' With no stored computer code, a new one is made from the clock and saved both in the
        ' settings table and in Visual Basic's per-user registry settings, so the two copies agree
        ' for the version 2 check further down. This runs before the serial checks, so even an
        ' unactivated install gets a code.
        If sComputerName = String.Empty Then
            Dim dt As Date = Now
            Dim year As Integer
            Dim lHardDriveSerial As Long


            year = dt.Year
            ' This is the two-digit year plus month plus day; for example, a year ending 24, month
            ' 6 and day 15 give 24 + 6 + 15 = 45.
            lHardDriveSerial = Val(year.ToString.Substring(2, 2)) + dt.Month + dt.Day
            ' Continuing the example, at 09:05:07.089 the appended digits are minute 05, second
            ' 07, hour 09 and millisecond 089, giving 45050709089; the result is all digits so
            ' that CLng can later multiply it.
            sComputerName = lHardDriveSerial.ToString & Format(dt.Minute, "00") & _
                Format(dt.Second, "00") & Format(dt.Hour, "00") & Format(dt.Millisecond, "000")
            SetValueForProperty("ComputerNameVersion2", sComputerName)
            SaveSetting("RensaVan", "Settings", "ComputerCode", sComputerName)
        Else
            ' When the table already has a code, the registry copy is written only if it is
            ' missing; a different existing registry value is left as it is and makes the version
            ' 2 check below fail.
            If GetSetting("RensaVan", "Settings", "ComputerCode", "") = "" Then
                SaveSetting("RensaVan", "Settings", "ComputerCode", sComputerName)
            End If
        End If

        Dim sMyComputerName As String = String.Empty

        ' A missing serial, a missing activation code or a serial exactly 20 characters long means
        ' not activated, and nothing is cleared in those cases.
        If sSerialNumber = String.Empty Then
            Return 0
        End If

        If sActivationCode = String.Empty Then
            Return 0
        End If

        If sSerialNumber.Length = 20 Then
            Return 0
        End If

        lFirstSerial = 0

        ' Sums the character codes of the serial; for "AB" that is 65 + 66 = 131.
        For iIndex = 0 To sSerialNumber.Length - 1
            lFirstSerial = lFirstSerial + Asc(sSerialNumber.Substring(iIndex, 1))
        Next

        If sActivationVersion = "1" Then
            ' Version 1 expects the activation code to equal DisguiseIt of the machine name
            ' followed by DisguiseIt of the serial.
            sMyComputerName = ToolKitNET.DisguiseIt(My.Computer.Name) & ToolKitNET.DisguiseIt(sSerialNumber)

            If sMyComputerName <> sActivationCode Then
                ' Each clearing step returns 0 as soon as SetValueForProperty reports failure, so
                ' Registered is reset to "0" only when both clears succeed.
                If SetValueForProperty("SerialNumber", String.Empty) = False Then
                    Return 0
                End If
                If SetValueForProperty("ActivationCode", String.Empty) = False Then
                    Return 0
                End If
                SetValueForProperty("Registered", "0")
                Return 0
            Else
                Dim dTmp As Date = Now
                Dim lTmp As Long
                ' A matching version 1 code is converted: the version 2 code is the computer code
                ' times the character sum, and ActivationVersion becomes "2" so the next call
                ' takes the other branch. CLng throws if the stored computer code is not numeric.
                lTmp = CLng(sComputerName) * lFirstSerial
                SetValueForProperty("ActivationCodeVersion2", lTmp.ToString)
                SetValueForProperty("ActivationVersion", "2")
                Return True

            End If
        Else
            ' Re-reads the stored code, which must equal the registry copy; otherwise a fresh code
            ' is generated and the registration is cleared, so the install must be activated
            ' again.
            sComputerName = GetValueForProperty("ComputerNameVersion2")
            If sComputerName <> GetSetting("RensaVan", "Settings", "ComputerCode", "") Then
                Dim dt As Date = Now
                Dim year As Integer
                Dim lHardDriveSerial As Long


                year = dt.Year
                lHardDriveSerial = Val(year.ToString.Substring(2, 2)) + dt.Month + dt.Day
                sComputerName = lHardDriveSerial.ToString & Format(dt.Minute, "00") & _
                    Format(dt.Second, "00") & Format(dt.Hour, "00") & Format(dt.Millisecond, "000")
                SetValueForProperty("ComputerNameVersion2", sComputerName)
                SaveSetting("RensaVan", "Settings", "ComputerCode", sComputerName)
                If SetValueForProperty("SerialNumber", String.Empty) = False Then
                    Return 0
                End If
                If SetValueForProperty("ActivationCodeVersion2", String.Empty) = False Then
                    Return 0
                End If
                SetValueForProperty("Registered", "0")
                Return 0
            End If
            Dim lTmp As Long
            ' With the earlier examples, computer code 45050709089 and character sum 131, the
            ' expected activation code is 5901642890659.
            lTmp = CLng(sComputerName) * lFirstSerial
            ' A mismatch clears the serial and the version 2 code and resets Registered, with the
            ' same early exits as the version 1 branch.
            If sActivationCode <> lTmp.ToString Then
                If SetValueForProperty("SerialNumber", String.Empty) = False Then
                    Return 0
                End If
                If SetValueForProperty("ActivationCodeVersion2", String.Empty) = False Then
                    Return 0
                End If
                SetValueForProperty("Registered", "0")
                Return 0
            Else
                Return True

            End If
        End If

    End Function
    ''' <summary>
    ''' Compares the application's version with the DBVersion setting and hands the parsed database
    ''' version back through vDBVersion. System.Version throws on an empty or malformed value; the
    ''' message is shown and the result is Failed, leaving vDBVersion unchanged.
    ''' </summary>
    Private Function CheckDBVersion(ByVal vAppVersion As Version, ByRef vDBVersion As Version) As VersionCheck
        Try
            vDBVersion = New Version(GetValueForProperty("DBVersion"))

            If vAppVersion = vDBVersion Then
                Return VersionCheck.Equal
            End If

            If vDBVersion > vAppVersion Then
                Return VersionCheck.DatabaseIsNewer
            End If

            If vDBVersion < vAppVersion Then
                Return VersionCheck.DatabaseIsOlder
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString)
            Return VersionCheck.Failed
        End Try

        Return VersionCheck.Failed

    End Function

    ''' <summary>
    ''' Makes sure dbApplication holds the settings tables. On first run it builds them and writes
    ''' the file; otherwise it reads the file and adds settings that older files lack. It returns
    ''' True in every case, whatever the write returned.
    ''' </summary>
    Private Function LoadDatabase() As Boolean
        Dim drRow As DataRow


        Dim drApplication As DataRow

        ' dbApplication must already be a DataSet without these table names, since
        ' DataSet.Tables.Add throws on a duplicate name.
        If My.Computer.FileSystem.FileExists(gsSTCDatabaseFile) = False Then
            ' Create the application table and its columns
            Dim dtApplication As New DataTable("atblAppInfo")

            ' Each setting is one row of two string columns, Property and Value; the Property text
            ' is the name this form passes to GetValueForProperty and SetValueForProperty.
            Dim dcProperty As New DataColumn("Property")
            dcProperty.DataType = System.Type.GetType("System.String")
            dtApplication.Columns.Add(dcProperty)

            Dim dcValue As New DataColumn("Value")
            dcValue.DataType = System.Type.GetType("System.String")
            dtApplication.Columns.Add(dcValue)

            ' Populate the datatable
            drApplication = dtApplication.NewRow
            drApplication("Property") = "DBVersion"
            ' A new database starts at DBVersion "1.0.0", the value CheckDBVersion parses.
            drApplication("Value") = "1.0.0"
            dtApplication.Rows.Add(drApplication)

            drApplication = dtApplication.NewRow
            drApplication("Property") = "AutoTips"
            drApplication("Value") = "1"
            dtApplication.Rows.Add(drApplication)

            ' Create serial number and activation code for the software
            drApplication = dtApplication.NewRow
            drApplication("Property") = "SerialNumber"
            ' The serial and both activation codes start empty, so CheckActivation returns 0 until
            ' they are filled.
            drApplication("Value") = String.Empty
            dtApplication.Rows.Add(drApplication)

            drApplication = dtApplication.NewRow
            drApplication("Property") = "ActivationCode"
            drApplication("Value") = String.Empty
            dtApplication.Rows.Add(drApplication)

            drApplication = dtApplication.NewRow
            drApplication("Property") = "Registered"
            drApplication("Value") = "0"
            dtApplication.Rows.Add(drApplication)

            drApplication = dtApplication.NewRow
            drApplication("Property") = "RunOnce"
            drApplication("Value") = "0"
            dtApplication.Rows.Add(drApplication)

            drApplication = dtApplication.NewRow
            drApplication("Property") = "AutoSaveInterval"
            drApplication("Value") = "None"
            dtApplication.Rows.Add(drApplication)

            ' ID the activation type
            drApplication = dtApplication.NewRow
            drApplication("Property") = "ActivationVersion"
            ' New installs are marked as version 2 activation at once; only loaded files that lack
            ' this row are treated as version 1.
            drApplication("Value") = "2"
            dtApplication.Rows.Add(drApplication)

            drApplication = dtApplication.NewRow
            drApplication("Property") = "ActivationCodeVersion2"
            drApplication("Value") = String.Empty
            dtApplication.Rows.Add(drApplication)

            drApplication = dtApplication.NewRow
            drApplication("Property") = "ComputerNameVersion2"
            ' Left empty so that the first CheckActivation call generates the computer code.
            drApplication("Value") = String.Empty
            dtApplication.Rows.Add(drApplication)

            dbApplication.Tables.Add(dtApplication)

            ' we also need to create the tble for the legend 
            Dim dtLegend As New DataTable("tblLegend")

            ' LegendID is Int16 and Color is Int32; the ten rows below form the default legend,
            ' one colour and description per category.
            Dim dcLegendColorID As New DataColumn("LegendID", System.Type.GetType("System.Int16"))
            dtLegend.Columns.Add(dcLegendColorID)


            Dim dcLegendColor As New DataColumn("Color", System.Type.GetType("System.Int32"))
            dtLegend.Columns.Add(dcLegendColor)

            Dim dcLegendDescription As New DataColumn("Description", System.Type.GetType("System.String"))
            dtLegend.Columns.Add(dcLegendDescription)

            drRow = dtLegend.NewRow
            drRow("LegendID") = 1
            drRow("Color") = -1572864
            drRow("Description") = "Major Turns"
            dtLegend.Rows.Add(drRow)

            drRow = dtLegend.NewRow
            drRow("LegendID") = 2
            drRow("Color") = -32640
            drRow("Description") = "Theme"
            dtLegend.Rows.Add(drRow)

            drRow = dtLegend.NewRow
            drRow("LegendID") = 3
            drRow("Color") = -25492
            drRow("Description") = "Repeating Imagery"
            dtLegend.Rows.Add(drRow)

            drRow = dtLegend.NewRow
            drRow("LegendID") = 4
            drRow("Color") = -128
            drRow("Description") = "Character A Arc"
            dtLegend.Rows.Add(drRow)


            drRow = dtLegend.NewRow
            drRow("LegendID") = 5
            drRow("Color") = -8323073
            drRow("Description") = "Character B Arc"
            dtLegend.Rows.Add(drRow)

            drRow = dtLegend.NewRow
            drRow("LegendID") = 6
            drRow("Color") = -10046465
            drRow("Description") = "Character C Arc"
            dtLegend.Rows.Add(drRow)

            drRow = dtLegend.NewRow
            drRow("LegendID") = 7
            drRow("Color") = -16744193
            drRow("Description") = "B Story"
            dtLegend.Rows.Add(drRow)

            drRow = dtLegend.NewRow
            drRow("LegendID") = 8
            drRow("Color") = -8323200
            drRow("Description") = "C Story"
            dtLegend.Rows.Add(drRow)

            drRow = dtLegend.NewRow
            drRow("LegendID") = 9
            drRow("Color") = -16744320
            drRow("Description") = "D Story"
            dtLegend.Rows.Add(drRow)

            drRow = dtLegend.NewRow
            drRow("LegendID") = 10
            drRow("Color") = -32576
            drRow("Description") = "Needs More Work"
            dtLegend.Rows.Add(drRow)


            dbApplication.Tables.Add(dtLegend)

            ' Next, create the table to store the screenplay names
            Dim dtScreenPlays As New DataTable("tblScreenPlay")

            ' The screenplay table starts empty; FillList shows its titles and dates, and its ID
            ' picks the screenplay file on export.
            Dim dcScreenPlayID As New DataColumn("ScreenPlayID")
            dcScreenPlayID.DataType = System.Type.GetType("System.Int32")
            dtScreenPlays.Columns.Add(dcScreenPlayID)

            Dim dcTitle As New DataColumn("Title")
            dcTitle.DataType = System.Type.GetType("System.String")
            dtScreenPlays.Columns.Add(dcTitle)

            Dim dcCreatedDate As New DataColumn("CreatedDate")
            dcCreatedDate.DataType = System.Type.GetType("System.DateTime")
            dtScreenPlays.Columns.Add(dcCreatedDate)

            ' Next, add the tables to the DataSet
            dbApplication.Tables.Add(dtScreenPlays)

            ' At this point, the database should be set up and populated.

            If WriteApplicationDatabase() = False Then
            Else
            End If
        Else
            ' Yes, database file exists so load it
            ' -----------------------------------------------------

            Dim xsr As New XmlSerializer(GetType(DataSet))
            ' XmlSerializer reads the whole DataSet back from the settings file and replaces
            ' dbApplication, so anything it held before is discarded.
            Dim sr As New StreamReader(gsSTCDatabaseFile)
            Try
                dbApplication = CType(xsr.Deserialize(sr), DataSet)
            Finally
                sr.Close()
            End Try

            ' Files written before some settings existed lack those rows, so each missing row is
            ' added with a default and later lookups still find it.
            Dim dtApplication As DataTable = dbApplication.Tables("atblAppInfo")
            Dim bAutoSaveProperty As Boolean = False

            ' The search stops at the first match; a file that already has AutoSaveInterval keeps
            ' its value.
            For Each drApplication In dtApplication.Rows
                If drApplication("Property") = "AutoSaveInterval" Then
                    bAutoSaveProperty = True
                    Exit For
                End If
            Next

            If bAutoSaveProperty = False Then
                drApplication = dtApplication.NewRow
                drApplication("Property") = "AutoSaveInterval"
                drApplication("Value") = "None"
                dtApplication.Rows.Add(drApplication)
                ' The new row is also set through SetValueForProperty, leaving the value at
                ' "None".
                SetValueForProperty("AutoSaveInterval", "None")
            End If

            ' The same flag is reused for the ActivationVersion search.
            bAutoSaveProperty = False

            For Each drApplication In dtApplication.Rows
                If drApplication("Property") = "ActivationVersion" Then
                    bAutoSaveProperty = True
                    Exit For
                End If
            Next

            ' A file with no ActivationVersion row is marked "1" and given empty version 2 code
            ' and computer-name rows, so CheckActivation reads the old ActivationCode and converts
            ' it on the next successful check.
            If bAutoSaveProperty = False Then
                drApplication = dtApplication.NewRow
                drApplication("Property") = "ActivationVersion"
                drApplication("Value") = "1"
                dtApplication.Rows.Add(drApplication)
                SetValueForProperty("ActivationVersion", "1")

                drApplication = dtApplication.NewRow
                drApplication("Property") = "ActivationCodeVersion2"
                drApplication("Value") = ""
                dtApplication.Rows.Add(drApplication)
                SetValueForProperty("ActivationCodeVersion2", "")

                drApplication = dtApplication.NewRow
                drApplication("Property") = "ComputerNameVersion2"
                drApplication("Value") = ""
                dtApplication.Rows.Add(drApplication)
                SetValueForProperty("ComputerNameVersion2", "")
            End If

        End If

        Return True
    End Function


    ''' <summary>
    ''' Writes the selected screenplay to a text file. It picks a path, lets the user choose
    ''' sections in frmExportOptions and saves any open board holding the screenplay. It then reads
    ''' the screenplay file and appends each chosen section and each on-board scene card.
    ''' </summary>
    Private Sub mnuScreenplaytoText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuScreenplaytoText.Click

        Dim bSavedOK As Boolean
        Dim drScreenPlay As DataRow
        Dim drScene As DataRow
        Dim dsSTCDatabase As DataSet
        Dim dtScene As DataTable
        Dim dtScenario As DataTable
        Dim sr As StreamReader
        Dim oform As Form
        Dim lcount As Long

        ' Nothing happens without a selection; only the first selected item is exported.
        If lsvScreenplays.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select a screenplay to Export to Text.", "Export to Text")
            Exit Sub
        End If

        ' Pop up the file dialog looking for a file name and location
        Dim sScreenPlayName As String = lsvScreenplays.SelectedItems(0).Text

        ' Setup the file dialog
        With dlgFile
            ' From here on sScreenPlayName holds the full path the user chose, not the title.
            .FileName = sScreenPlayName & ".txt"
            .CheckPathExists = True
            .Title = "Export to Text"

            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            End If

            sScreenPlayName = .FileName

        End With

        Dim dg As DialogResult

        ' prepare to print, show the print dialog. 
        ' -------------------------------------
        Dim dg_ExportOptions As New frmExportOptions
        ' Heading and description are ticked by default; the other sections start as the options
        ' form leaves them.
        dg_ExportOptions.chkHeading.Checked = True
        dg_ExportOptions.chkDescription.Checked = True

        dg = dg_ExportOptions.ShowDialog()

        ' did the user push prints or cancel?
        If dg = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' The progress form does not block, and its bar advances once per scene row below.
        Dim frmProgress As New frmStatus
        With frmProgress
            .lblMessage.Text = "Exporting " & lsvScreenplays.SelectedItems(0).Text
            .pb.Value = 0
            .Show()
        End With

        ' First, check and see if the form is open, and save it if it is. Otherwise, open the file and 
        'go to it.
        For Each oform In System.Windows.Forms.Application.OpenForms
            'Is it a movie board
            If TypeOf oform Is frmMovieBoard Then
                Dim omb As frmMovieBoard
                omb = CType(oform, frmMovieBoard)
                'Is it holding the screenplay 
                If omb.ScreenPlayID = lsvScreenplays.SelectedItems(0).Tag Then
                    ' And is it pending save?
                    If omb.IChanged = True Then
                        ' An open board with unsaved changes is saved first, so the file read
                        ' below has its latest edits; only the first board holding this screenplay
                        ' is checked.
                        bSavedOK = omb.SaveScreenPlay()
                    End If
                    Exit For
                End If
            End If
        Next

        ' Now we open the file and export the text

        Dim xsr As New XmlSerializer(GetType(DataSet))

        ' The file name joins the database path, a fixed prefix, the screenplay ID from the item's
        ' Tag and ".stc"; for ID 7 it ends in "7.stc".
        Dim sSTCDatabasefile As String = GetDatabasePath() & "RensaVanScreenPlay" & lsvScreenplays.SelectedItems(0).Tag & ".stc"

        sr = New StreamReader(sSTCDatabasefile)
        ' The screenplay DataSet must hold tblSceneCard and tblScreenPlay tables for the steps
        ' below.
        Try
            dsSTCDatabase = CType(xsr.Deserialize(sr), DataSet)
        Catch ex As Exception
            sr.Close()
            frmProgress.Close()
            MessageBox.Show(ex.Message, "File Error", MessageBoxButtons.OK)
            Exit Sub
        End Try

        sr.Close()

        dtScene = dsSTCDatabase.Tables("tblSceneCard")
        dtScenario = dsSTCDatabase.Tables("tblScreenPlay")
        frmProgress.pb.Maximum = dtScene.Rows.Count + 1

        Try
            ' Any earlier file at the path is removed and every error is ignored, including a
            ' missing file, so the appending writes start from nothing.
            My.Computer.FileSystem.DeleteFile(sScreenPlayName)
        Catch ex As Exception
        End Try

        Dim bExportOK As Boolean = True
        Try
            ' Appending an empty string creates an empty file even when no section is ticked.
            My.Computer.FileSystem.WriteAllText(sScreenPlayName, "", True)
            ' Only the first row of the screenplay's tblScreenPlay supplies the title, log line,
            ' beats and notes.
            drScreenPlay = dtScenario.Rows(0)

            ' title, log, beats and general notes
            If dg_ExportOptions.chkTitle.Checked = True Then
                My.Computer.FileSystem.WriteAllText(sScreenPlayName, drScreenPlay.Item("Title") & vbCrLf & vbCrLf, True)
            End If

            ' do we include the loglines?
            If dg_ExportOptions.chkLogLine.Checked = True Then
                My.Computer.FileSystem.WriteAllText(sScreenPlayName, drScreenPlay.Item("LogLine") & vbCrLf & vbCrLf, True)
            End If

            ' do we include the beats?
            If dg_ExportOptions.chkBeats.Checked = True Then
                ' Beats are the columns Beat1 to Beat15; each is written under the heading
                ' GetBeatTitle gives for its number, followed by a blank line.
                For lcount = 1 To 15 Step 1
                    My.Computer.FileSystem.WriteAllText(sScreenPlayName, GetBeatTitle(CInt(lcount)) & vbCrLf, True)
                    My.Computer.FileSystem.WriteAllText(sScreenPlayName, drScreenPlay.Item("Beat" & lcount) & vbCrLf & vbCrLf, True)
                Next
            End If

            ' general notes
            If dg_ExportOptions.chkGeneralNotes.Checked = True Then
                My.Computer.FileSystem.WriteAllText(sScreenPlayName, "Scratch Pad Notes: " & drScreenPlay.Item("GeneralNotes") & vbCrLf & vbCrLf, True)
            End If
            ' blast through and save the data
            lcount = 0
            Dim iLexed As Integer
            ' This buffer is shared by all scenes and holds indexes 0 to 1000.
            Dim sDemoScript(1000) As String
            Dim sScript As String = String.Empty
            For Each drScene In dtScene.Rows
                ' Only cards marked OnBoard are written, but the progress count rises for every
                ' row.
                If drScene.Item("OnBoard") = True Then

                    ' Are we doing scene heading?
                    If dg_ExportOptions.chkHeading.Checked = True Then

                        ' An empty heading is written as the placeholder "INT. SCENE HEADING" so
                        ' each scene still starts with a heading line.
                        If drScene.Item("Heading").ToString.Length = 0 Then
                            My.Computer.FileSystem.WriteAllText(sScreenPlayName, "INT. SCENE HEADING" & vbCrLf, True)
                        Else
                            My.Computer.FileSystem.WriteAllText(sScreenPlayName, drScene.Item("Heading") & vbCrLf, True)
                        End If
                    End If

                    ' do we do description?
                    If dg_ExportOptions.chkDescription.Checked = True Then
                        My.Computer.FileSystem.WriteAllText(sScreenPlayName, drScene.Item("Description") & vbCrLf & vbCrLf, True)
                    End If

                    ' do we do notes?
                    If dg_ExportOptions.chkNotes.Checked = True Then
                        My.Computer.FileSystem.WriteAllText(sScreenPlayName, drScene.Item("Notes") & vbCrLf & vbCrLf, True)
                    End If

                    ' Two line breaks separate the card's heading, description and notes from its
                    ' emotional change, conflict and script.
                    My.Computer.FileSystem.WriteAllText(sScreenPlayName, vbCrLf & vbCrLf, True)

                    ' Emotional change
                    If dg_ExportOptions.chkEmotionalChange.Checked = True Then
                        My.Computer.FileSystem.WriteAllText(sScreenPlayName, "EMOTIONAL CHANGE: " & drScene.Item("EmotionalChange") & vbCrLf, True)
                    End If

                    ' Conflict
                    If dg_ExportOptions.chkConflict.Checked = True Then
                        My.Computer.FileSystem.WriteAllText(sScreenPlayName, "CONFLICT: " & drScene.Item("Conflict") & vbCrLf, True)
                    End If

                    ' Screen Play Script 
                    ' -- Lex it and write sequential lines of screenplay script
                    If dg_ExportOptions.chkScript.Checked = True Then
                        ' ParseScript splits the script into sDemoScript and sets iLexed; the loop
                        ' reads entries 1 through iLexed.
                        sScript = drScene.Item("Script")

                        ' First, lex it
                        ParseScript(sScript, sDemoScript, iLexed)

                        ' Build up the script...
                        For j As Integer = 1 To iLexed
                            ' The first Nothing or empty entry ends this scene's script even if
                            ' iLexed is higher.
                            If sDemoScript(j) Is Nothing Then
                                Exit For
                            End If
                            If sDemoScript(j) = String.Empty Then
                                Exit For

                            ElseIf sDemoScript(j) = vbLf Or sDemoScript(j) = vbCr Then
                                ' A lone line feed or carriage return entry becomes one line
                                ' break.
                                My.Computer.FileSystem.WriteAllText(sScreenPlayName, vbCrLf, True)

                            ElseIf sDemoScript(j).Length = 1 Then
                                ' must be some kind of line break character - make sure its capitalized too 
                                My.Computer.FileSystem.WriteAllText(sScreenPlayName, vbCrLf & sDemoScript(j) & vbCrLf, True)

                            ElseIf sDemoScript(j).Substring(0, 2) = vbTab & vbTab Or sDemoScript(j).Substring(0, 1) = vbTab Then
                                ' Entries starting with a tab go on their own line with no blank
                                ' line before them. This test must stay after the length check,
                                ' because Substring(0, 2) throws on a one-character entry.
                                My.Computer.FileSystem.WriteAllText(sScreenPlayName, sDemoScript(j) & vbCrLf, True)

                            Else
                                ' Every other entry gets a blank line before it, so untabbed lines
                                ' stand apart from tabbed ones.
                                My.Computer.FileSystem.WriteAllText(sScreenPlayName, vbCrLf & sDemoScript(j) & vbCrLf, True)

                            End If
                        Next

                    End If

                    ' Two line breaks close every on-board card.
                    My.Computer.FileSystem.WriteAllText(sScreenPlayName, vbCrLf & vbCrLf, True)

                End If
                lcount += 1
                ' The value ends at the number of scene rows, one below the maximum set earlier.
                frmProgress.pb.Value = lcount
                frmProgress.Refresh()
            Next
        Catch ex As Exception
            ' An error stops the writing at that point; the text already appended stays in the
            ' file.
            MessageBox.Show(ex.Message, "File Error", MessageBoxButtons.OK)
            bExportOK = False
        End Try

        dtScenario = Nothing
        dtScene = Nothing
        drScene = Nothing
        ' The progress form is closed once the writing ends, whether it finished or stopped on an
        ' error.
        frmProgress.Close()
        dg_ExportOptions = Nothing
        frmProgress = Nothing
        If bExportOK Then
            MessageBox.Show("Screenplay Exported Successfully!", "Export Screenplay to Text", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

End Class
