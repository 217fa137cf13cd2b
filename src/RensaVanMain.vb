Imports System.Xml.Serialization
Imports System.Data.OleDb
Imports System.IO


''' <summary>
''' Shared module behind the board: it holds the global settings and the dbApplication DataSet,
''' reads and writes name/value settings and the master screenplay list, builds the empty screenplay
''' schema, hands out new IDs, maps card positions to beat titles, and splits script text into
''' lines.
''' </summary>
Module RensaVanMain

    ''' <summary>
    ''' Holds the application-wide tables; atblAppInfo and tblScreenPlay must exist in it before the
    ''' property lookups, ID generation or master-list functions below run, and
    ''' WriteApplicationDatabase saves the whole of it.
    ''' </summary>
    Public dbApplication As New DataSet
    Public gbRegistered As Boolean
    Public gbAutoTips As Boolean
    Public gbDemo As Boolean
    Public gsSTCDatabaseFile As String
    Public gsAutoSaveInterval As String
    ''' <summary>
    ''' When False, UpdateActivityForClient returns True at once without touching the multi-user
    ''' database.
    ''' </summary>
    Public gbMultiUser As Boolean
    Public gbMultiUserRunningServer As Boolean
    Public gsComputerCode As String
    ''' <summary>
    ''' Shows frmMain maximized as a modal dialog, so this routine, and the application with it,
    ''' ends only when that form closes.
    ''' </summary>
    Sub main()

        frmMain.WindowState = FormWindowState.Maximized
        frmMain.ShowDialog()

    End Sub
    ''' <summary>
    ''' Scans atblAppInfo row by row and returns the Value of the first row whose Property equals
    ''' sProperty; when no row matches, the result is an empty string.
    ''' </summary>
    Public Function GetValueForProperty(ByVal sProperty As String) As String
        Dim row As DataRow
        Dim dataTable As DataTable = dbApplication.Tables("atblAppInfo")
        For Each row In dataTable.Rows
            If row("Property") = sProperty Then
                GetValueForProperty = row("Value")
                Exit Function
            End If
        Next
        GetValueForProperty = ""
    End Function
    ''' <summary>
    ''' Changes the Value of the first matching atblAppInfo row in memory and then writes the entire
    ''' application file. If no row matches, no row is added, but the file is still rewritten. The
    ''' result is False only when the write throws.
    ''' </summary>
    Public Function SetValueForProperty(ByVal sProperty As String, ByVal sValue As String) As Boolean
        Dim row As DataRow
        Dim dataTable As DataTable = dbApplication.Tables("atblAppInfo")
        For Each row In dataTable.Rows
            If row("Property") = sProperty Then
                row.BeginEdit()
                row("Value") = sValue
                row.EndEdit()
                Exit For
            End If
        Next
        Try
            WriteApplicationDatabase()
        Catch ex As Exception
            Return (False)
        End Try
        Return (True)
    End Function


    ''' <summary>
    ''' Stamps the current time on this client's ActiveClient row in STCMultiUser.mdb, matching the
    ''' row by the ComputerNameVersion2 setting. If no row is updated, the client is treated as
    ''' dropped: the user is told, and the process ends.
    ''' </summary>
    Public Function UpdateActivityForClient() As Boolean
        'Added because of server timeout issues
        If gbMultiUser = False Then Return (True)

        ' The multi-user database is looked for in the application's startup folder, not in the
        ' data path.
        Dim sUserDatabase As String = Application.StartupPath() & "\STCMultiUser.mdb"
        Dim cnMultiUser As New OleDbConnection
        Dim sSQL As String
        Dim name As String = GetValueForProperty("ComputerNameVersion2")
        Dim rowsAffected As Long
        cnMultiUser.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0; " & _
            "Data Source=""" & sUserDatabase & """;" & _
            "Jet OLEDB:Database Password='YOUR_DB_PASSWORD'"

        Try
            cnMultiUser.Open()
            ' OleDb binds "?" placeholders by position, so the two parameters below must be added
            ' in this order; their names are not used for matching.
            sSQL = "Update ActiveClient set LastActivityDateTime = ? where ComputerCode = ?"
            Dim cmdUpdateClientActivity As New OleDbCommand(sSQL, cnMultiUser)
            ' The time is stored as text made with CStr, so its format follows the current
            ' culture.
            cmdUpdateClientActivity.Parameters.AddWithValue("LastActivityDateTime", CStr(Date.Now))
            cmdUpdateClientActivity.Parameters.AddWithValue("ComputerCode", name)
            rowsAffected = cmdUpdateClientActivity.ExecuteNonQuery()
            cnMultiUser.Close()
            ' Zero rows means no ActiveClient row holds this computer's code any more. End stops
            ' the whole process right after the message, without closing forms.
            If rowsAffected = 0 Then
                MessageBox.Show("Your work has been saved but you are no longer active on the server. RensaVan will now terminate.", "Disconnected", MessageBoxButtons.OK)
                End
            End If
        Catch e As Exception
            cnMultiUser.Close()
            Return (False)
        End Try

        Return (True)

    End Function
    ''' <summary>
    ''' Builds an unsaved screenplay DataSet with four tables: tblScreenPlay, tblSceneCard,
    ''' tblSceneSetup and tblScenePayoff. It declares only columns and types. No primary keys,
    ''' constraints or relations are defined, so setups and payoffs point to cards only through
    ''' matching SceneCardID and ScenePayoffID values.
    ''' </summary>
    Public Function GetEmptyScreenPlay() As DataSet

        Dim ds As New DataSet
        Dim dt As DataTable = New DataTable("tblScreenPlay")

        Dim pk As New DataColumn("ScreenPlayID")
        pk.DataType = Type.GetType("System.Int32")
        dt.Columns.Add(pk)

        Dim dbv As New DataColumn("DBVersion", Type.GetType("System.String"))
        dt.Columns.Add(dbv)

        Dim ti As New DataColumn("Title", Type.GetType("System.String"))
        dt.Columns.Add(ti)

        Dim ll As New DataColumn("LogLine", Type.GetType("System.String"))
        dt.Columns.Add(ll)

        Dim g As New DataColumn("Genre", Type.GetType("System.String"))
        dt.Columns.Add(g)

        Dim cd As New DataColumn("CreatedDate", Type.GetType("System.DateTime"))
        dt.Columns.Add(cd)

        Dim c1 As New DataColumn("FormWidth", Type.GetType("System.Int32"))
        dt.Columns.Add(c1)

        Dim c2 As New DataColumn("FormLeft", Type.GetType("System.Int32"))
        dt.Columns.Add(c2)

        Dim c3 As New DataColumn("FormTop", Type.GetType("System.Int32"))
        dt.Columns.Add(c3)

        ' Beat1 through Beat15 are fifteen separate text columns on the single screenplay row, one
        ' for each index accepted by the numeric GetBeatTitle overload.
        Dim beat1 As New DataColumn("Beat1", Type.GetType("System.String"))
        dt.Columns.Add(beat1)

        Dim beat2 As New DataColumn("Beat2", Type.GetType("System.String"))
        dt.Columns.Add(beat2)

        Dim beat3 As New DataColumn("Beat3", Type.GetType("System.String"))
        dt.Columns.Add(beat3)

        Dim beat4 As New DataColumn("Beat4", Type.GetType("System.String"))
        dt.Columns.Add(beat4)

        Dim beat5 As New DataColumn("Beat5", Type.GetType("System.String"))
        dt.Columns.Add(beat5)

        Dim beat6 As New DataColumn("Beat6", Type.GetType("System.String"))
        dt.Columns.Add(beat6)

        Dim beat7 As New DataColumn("Beat7", Type.GetType("System.String"))
        dt.Columns.Add(beat7)

        Dim beat8 As New DataColumn("Beat8", Type.GetType("System.String"))
        dt.Columns.Add(beat8)
        Dim beat9 As New DataColumn("Beat9", Type.GetType("System.String"))
        dt.Columns.Add(beat9)

        Dim beat10 As New DataColumn("Beat10", Type.GetType("System.String"))
        dt.Columns.Add(beat10)

        Dim beat11 As New DataColumn("Beat11", Type.GetType("System.String"))
        dt.Columns.Add(beat11)

        Dim beat12 As New DataColumn("Beat12", Type.GetType("System.String"))
        dt.Columns.Add(beat12)

        Dim beat13 As New DataColumn("Beat13", Type.GetType("System.String"))
        dt.Columns.Add(beat13)

        Dim beat14 As New DataColumn("Beat14", Type.GetType("System.String"))
        dt.Columns.Add(beat14)

        Dim beat15 As New DataColumn("Beat15", Type.GetType("System.String"))
        dt.Columns.Add(beat15)

        Dim pc As New DataColumn("PageCount", Type.GetType("System.Int32"))
        dt.Columns.Add(pc)

        Dim gn As New DataColumn("GeneralNotes", Type.GetType("System.String"))
        dt.Columns.Add(gn)



        ds.Tables.Add(dt)

        dt = New DataTable("tblSceneCard")
        pk = New DataColumn("SceneCardID", Type.GetType("System.Int32"))
        dt.Columns.Add(pk)

        Dim hdg As New DataColumn("Heading", Type.GetType("System.String"))
        dt.Columns.Add(hdg)

        Dim dsc As New DataColumn("Description", Type.GetType("System.String"))
        dt.Columns.Add(dsc)

        Dim nts As New DataColumn("Notes", Type.GetType("System.String"))
        dt.Columns.Add(nts)

        Dim emo As New DataColumn("EmotionalChange", Type.GetType("System.String"))
        dt.Columns.Add(emo)

        Dim conf As New DataColumn("Conflict", Type.GetType("System.String"))
        dt.Columns.Add(conf)

        ' The page and position columns are Int16, so each of them holds values only from -32768
        ' to 32767.
        Dim pageno As New DataColumn("PageNumber", Type.GetType("System.Int16"))
        dt.Columns.Add(pageno)

        Dim L As New DataColumn("PositionLeft", Type.GetType("System.Int16"))
        dt.Columns.Add(L)

        Dim T As New DataColumn("PositionTop", Type.GetType("System.Int16"))
        dt.Columns.Add(T)

        Dim W As New DataColumn("PositionWidth", Type.GetType("System.Int16"))
        dt.Columns.Add(W)

        Dim CK As New DataColumn("ColorKey", Type.GetType("System.Int16"))
        dt.Columns.Add(CK)

        ' Stored as a Double, while GetBeatTitle takes this value as a Single.
        Dim POS As New DataColumn("PositionPercentage", Type.GetType("System.Double"))
        dt.Columns.Add(POS)

        Dim ck2 As New DataColumn("ColorKey2", Type.GetType("System.Int16"))
        dt.Columns.Add(ck2)

        Dim ck3 As New DataColumn("ColorKey3", Type.GetType("System.Int16"))
        dt.Columns.Add(ck3)

        Dim ck4 As New DataColumn("ColorKey4", Type.GetType("System.Int16"))
        dt.Columns.Add(ck4)

        Dim ck5 As New DataColumn("ColorKey5", Type.GetType("System.Int16"))
        dt.Columns.Add(ck5)

        Dim ck6 As New DataColumn("ColorKey6", Type.GetType("System.Int16"))
        dt.Columns.Add(ck6)

        Dim lb As New DataColumn("OnBoard", Type.GetType("System.Boolean"))
        dt.Columns.Add(lb)

        Dim scr As New DataColumn("Script", Type.GetType("System.String"))
        dt.Columns.Add(scr)

        ds.Tables.Add(dt)

        dt = New DataTable("tblSceneSetup")
        Dim ssid As New DataColumn("SceneSetupID", Type.GetType("System.Int32"))
        dt.Columns.Add(ssid)

        Dim scid1 As New DataColumn("SceneCardID", Type.GetType("System.Int32"))
        dt.Columns.Add(scid1)

        Dim set1 As New DataColumn("Setup", Type.GetType("System.String"))
        dt.Columns.Add(set1)

        Dim spid1 As New DataColumn("ScenePayoffID", Type.GetType("System.Int32"))
        dt.Columns.Add(spid1)

        ds.Tables.Add(dt)

        dt = New DataTable("tblScenePayoff")
        Dim spid As New DataColumn("ScenePayoffID", Type.GetType("System.Int32"))
        dt.Columns.Add(spid)

        Dim scid As New DataColumn("SceneCardID", Type.GetType("System.Int32"))
        dt.Columns.Add(scid)

        Dim payo As New DataColumn("PayOff", Type.GetType("System.String"))
        dt.Columns.Add(payo)

        ds.Tables.Add(dt)

        GetEmptyScreenPlay = ds


    End Function
    ''' <summary>
    ''' Returns one more than the largest ScreenPlayID in the master list, or 1 when the list is
    ''' empty. For example, IDs 2 and 5 give 6. The value comes from the current rows, so deleting
    ''' the highest row lets its ID be handed out again.
    ''' </summary>
    Public Function GetNewScreenPlayID() As Long
        Dim row As DataRow
        Dim dataTable As DataTable = dbApplication.Tables("tblScreenPlay")
        Dim MaxID As Long
        For Each row In dataTable.Rows
            If MaxID < row("ScreenPlayID") Then MaxID = row("ScreenPlayID")
        Next
        GetNewScreenPlayID = MaxID + 1
    End Function
    ''' <summary>
    ''' Uses the same max-plus-one rule on SceneCardID in the given table. For example, cards 1, 4
    ''' and 3 give 5, and an empty table gives 1.
    ''' </summary>
    Public Function GetNewSceneCardID(ByVal dt As DataTable) As Long
        Dim row As DataRow
        Dim MaxID As Long = 0
        For Each row In dt.Rows
            If MaxID < row("SceneCardID") Then MaxID = row("SceneCardID")
        Next
        GetNewSceneCardID = MaxID + 1
    End Function
    ''' <summary>
    ''' Max-plus-one over SceneSetupID in the given table, giving 1 when the table is empty.
    ''' </summary>
    Public Function GetNewSetupID(ByVal dt As DataTable) As Long
        Dim row As DataRow
        Dim MaxID As Long
        For Each row In dt.Rows
            If MaxID < row("SceneSetupID") Then MaxID = row("SceneSetupID")
        Next
        GetNewSetupID = MaxID + 1
    End Function
    ''' <summary>
    ''' Max-plus-one over ScenePayoffID in the given table, giving 1 when the table is empty.
    ''' </summary>
    Public Function GetNewPayoffID(ByVal dt As DataTable) As Long
        Dim row As DataRow
        Dim MaxID As Long
        For Each row In dt.Rows
            If MaxID < row("ScenePayoffID") Then MaxID = row("ScenePayoffID")
        Next
        GetNewPayoffID = MaxID + 1
    End Function

    ''' <summary>
    ''' Adds a master-list row that has only an ID, a title and today's date, then saves the
    ''' application file and returns the new ID. The row is added to dbApplication before the save
    ''' is attempted.
    ''' </summary>
    Public Function AddScreenPlayToMasterList(ByVal sTitle As String) As Long

        Dim dt As DataTable = dbApplication.Tables("tblScreenPlay")

        Dim myRow As DataRow
        myRow = dt.NewRow()
        myRow("ScreenPlayID") = GetNewScreenPlayID()
        myRow("Title") = sTitle
        myRow("CreatedDate") = Date.Today
        dt.Rows.Add(myRow)
        ' WriteApplicationDatabase reports a failure by throwing, and that exception passes up to
        ' the caller.
        If WriteApplicationDatabase() = False Then
            Return (-1)
        End If
        Return (myRow("ScreenPlayID"))

    End Function

    ''' <summary>
    ''' Renames the matching master-list entry, saves, and calls FillList on every open frmMain. The
    ''' save and the refresh happen only for an ID that is found, yet the result is True in every
    ''' case.
    ''' </summary>
    Public Function UpdateTitleInMasterList(ByVal lScreenPlayID As Long, ByVal sTitle As String) As Boolean

        Dim row As DataRow
        Dim dataTable As DataTable = dbApplication.Tables("tblScreenPlay")
        Dim myForm As Form
        For Each row In dataTable.Rows
            If row("ScreenPlayID") = lScreenPlayID Then
                row.BeginEdit()
                row("Title") = sTitle
                row.EndEdit()
                WriteApplicationDatabase()
                For Each myForm In System.Windows.Forms.Application.OpenForms
                    If TypeOf (myForm) Is frmMain Then
                        'Update
                        CType(myForm, frmMain).FillList()

                    End If
                Next
            End If
        Next
        Return (True)

    End Function


    ''' <summary>
    ''' Serializes the whole dbApplication as XML to gsSTCDatabaseFile and replaces that file's
    ''' contents. gsSTCDatabaseFile must be set before the first save. Errors are thrown rather than
    ''' returned, so every completed call returns True.
    ''' </summary>
    Public Function WriteApplicationDatabase() As Boolean
        Dim xmlSerialize As New XmlSerializer(GetType(DataSet))
        Dim streamWriter As New StreamWriter(gsSTCDatabaseFile)
        xmlSerialize.Serialize(streamWriter, dbApplication)
        streamWriter.Close()
        Return (True)
    End Function
    ''' <summary>
    ''' Saves a screenplay DataSet as XML. The file name is taken from the ID in the first
    ''' tblScreenPlay row, so that row must exist.
    ''' </summary>
    Public Function WriteScreenPlay(ByVal ds As DataSet) As Boolean
        Dim dt As DataTable = ds.Tables("tblScreenPlay")
        ' Nothing is inserted between the path and the name, so DataPath must end with a
        ' separator. For example, ID 4 with a DataPath ending in a backslash gives that folder
        ' plus RensaVanScreenPlay4.stc.
        Dim sFileName = GetDatabasePath() & "RensaVanScreenPlay" & dt.Rows(0).Item("ScreenPlayID").ToString & ".stc"
        Dim xmlSerialize As New XmlSerializer(GetType(DataSet))
        Dim streamWriter As New StreamWriter(sFileName)
        xmlSerialize.Serialize(streamWriter, ds)
        streamWriter.Close()
        Return (True)

    End Function

    ''' <summary>
    ''' Reads DataPath from the per-user VB settings store under RensaVan/Settings. An empty
    ''' string is returned when it was never set, and file names then resolve against the current
    ''' directory.
    ''' </summary>
    Public Function GetDatabasePath() As String
        GetDatabasePath = GetSetting("RensaVan", "Settings", "DataPath", "")
    End Function

    ''' <summary>
    ''' Maps a card's section (1 to 4) and its fractional position within that section to a beat
    ''' title. Only the genre "All" gives results; any other genre, section or position outside 0 to
    ''' 1 returns an empty string.
    ''' </summary>
    Public Function GetBeatTitle(ByVal sGenre As String, ByVal nSection As Integer, ByVal PositionPercentage As Single) As String
        GetBeatTitle = String.Empty

        Select Case sGenre

            Case "All"
                Select Case nSection

                    Case 1
                        ' Section 1 splits Set-up around Theme Stated. For example, 0.1 and 0.3
                        ' both give "Set-up", while 0.18 gives "Theme Stated".
                        If PositionPercentage >= 0 And PositionPercentage <= 0.04 Then
                            GetBeatTitle = "Opening Image"
                        ElseIf PositionPercentage > 0.16 And PositionPercentage <= 0.2 Then
                            GetBeatTitle = "Theme Stated"
                        ElseIf (PositionPercentage > 0.04 And PositionPercentage <= 0.16) Or (PositionPercentage > 0.2 And PositionPercentage <= 0.44) Then
                            GetBeatTitle = "Set-up"
                        ElseIf PositionPercentage > 0.44 And PositionPercentage <= 0.48 Then
                            GetBeatTitle = "Catalyst"
                        ElseIf PositionPercentage > 0.48 And PositionPercentage <= 0.96 Then
                            GetBeatTitle = "Debate"
                        ElseIf PositionPercentage > 0.96 And PositionPercentage <= 1.0 Then
                            GetBeatTitle = "Break Into Two"
                        End If
                    Case 2
                        ' Fun and Games covers both sides of the B Story band. For example, 0.15
                        ' gives "B Story", while 0.5 gives "Fun and Games".
                        If (PositionPercentage >= 0 And PositionPercentage <= 0.133) Or (PositionPercentage > 0.1663 And PositionPercentage <= 0.9657) Then
                            GetBeatTitle = "Fun and Games"
                        ElseIf PositionPercentage > 0.133 And PositionPercentage <= 0.1663 Then
                            GetBeatTitle = "B Story"
                        ElseIf PositionPercentage > 0.9657 And PositionPercentage <= 1 Then
                            GetBeatTitle = "Midpoint"

                        End If
                    Case 3
                        ' Bands are tested in order, and each one includes its upper bound. For
                        ' example, exactly 0.6327 gives "Bad Guys Close In", and 0.64 gives "All
                        ' Is Lost".
                        If PositionPercentage >= 0 And PositionPercentage <= 0.6327 Then
                            GetBeatTitle = "Bad Guys Close In"
                        ElseIf PositionPercentage > 0.6327 And PositionPercentage <= 0.666 Then
                            GetBeatTitle = "All Is Lost"
                        ElseIf PositionPercentage > 0.666 And PositionPercentage <= 0.9657 Then
                            GetBeatTitle = "Dark Night of the Soul"
                        ElseIf PositionPercentage > 0.9657 And PositionPercentage <= 1 Then
                            GetBeatTitle = "Break Into Three"
                        End If
                    Case 4
                        ' The last section has only two bands. For example, 0.5 gives "Finale",
                        ' and 0.98 gives "Final Image".
                        If PositionPercentage >= 0 And PositionPercentage <= 0.96 Then
                            GetBeatTitle = "Finale"
                        ElseIf PositionPercentage > 0.96 And PositionPercentage <= 1 Then
                            GetBeatTitle = "Final Image"
                        End If

                End Select

        End Select


    End Function
 
    ''' <summary>
    ''' Gives a fixed title for each of the fifteen beat numbers, in the order of the Beat1 to
    ''' Beat15 columns. Any other number returns an empty string.
    ''' </summary>
    Public Function GetBeatTitle(ByVal beat As Integer) As String
        Select Case beat
            Case 1
                GetBeatTitle = "Opening Image"

            Case 2
                GetBeatTitle = "Theme State"

            Case 3
                GetBeatTitle = "Set-up"

            Case 4
                GetBeatTitle = "Catalyst"
            Case 5
                GetBeatTitle = "Debate"
            Case 6
                GetBeatTitle = "Break Into Two"

            Case 7
                GetBeatTitle = "B Story"

            Case 8
                GetBeatTitle = "Fun and Games"

            Case 9
                GetBeatTitle = "Midpoint"


            Case 10
                GetBeatTitle = "Bad Guys Close In"
            Case 11
                GetBeatTitle = "All Is Lost"
            Case 12
                GetBeatTitle = "Dark Night of the Soul"
            Case 13
                GetBeatTitle = "Break Into Three"
            Case 14
                GetBeatTitle = "Finale"
            Case 15
                GetBeatTitle = "Finale Image"
            Case Else
                GetBeatTitle = ""
        End Select
    End Function
    ''' <summary>
    ''' Returns the text between the first opening tag and the first closing tag of the given name.
    ''' For example, tag "a" in "&lt;a&gt;x&lt;/a&gt;" starts after index 0 plus the tag length of
    ''' 3, and takes 4 minus 3 characters, which is "x". When either tag is absent, the result
    ''' is an empty string.
    ''' </summary>
    Public Function GetValueForTag(ByVal sTag As String, ByVal sString As String) As String
        Dim sBeginTag As String = "<" & sTag & ">"
        Dim sEndTag As String = "</" & sTag & ">"
        GetValueForTag = String.Empty

        If sString.IndexOf(sBeginTag) < 0 Then Return String.Empty
        If sString.IndexOf(sEndTag) < 0 Then Return String.Empty

        GetValueForTag = sString.Substring(Len(sBeginTag) + sString.IndexOf(sBeginTag), sString.IndexOf(sEndTag) - (Len(sBeginTag) + sString.IndexOf(sBeginTag)))


    End Function
    ''' <summary>
    ''' Splits sScript into lines at CRLF, CR or LF and stores them from a(1) upward; a(0) is never
    ''' written, and lineCount returns how many lines were stored. The array must hold at least
    ''' lineCount+1 elements. For example, "A" CRLF "B" gives a(1)="A", a(2)="B" and lineCount 2.
    ''' </summary>
    Public Sub ParseScript(ByVal sScript As String, ByVal a As System.Array, ByRef lineCount As Integer)
        Dim sLine As String = String.Empty
        lineCount = 0

        While Len(sScript) > 0
            ' CRLF is tested first so that a Windows line break counts as one break, not as a CR
            ' line followed by an empty LF line.
            If sScript.IndexOf(Chr(13) & Chr(10)) >= 0 AndAlso sScript.IndexOf(Chr(13) & Chr(10)) = sScript.IndexOfAny(New Char() {Chr(13), Chr(10)}) Then
                sLine = sScript.Substring(0, sScript.IndexOf(Chr(13) & Chr(10)))
                sScript = sScript.Substring(Len(sLine) + 2)
            ElseIf sScript.IndexOfAny(New Char() {Chr(13), Chr(10)}) >= 0 Then
                sLine = sScript.Substring(0, sScript.IndexOfAny(New Char() {Chr(13), Chr(10)}))
                sScript = sScript.Substring(Len(sLine) + 1)
            Else
                sLine = sScript
                sScript = String.Empty
            End If
            lineCount = lineCount + 1
            a(lineCount) = sLine

        End While


    End Sub

End Module
