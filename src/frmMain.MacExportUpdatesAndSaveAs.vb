Imports System.IO
Imports System.Globalization
Imports System.Text
Imports System.Xml
Imports System.Xml.Serialization

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

#Region " Export to Mac Screenplay "
    ''' <summary>
    ''' Needs a selected screenplay. It asks for the target path, saves any open board for that
    ''' screenplay that has unsaved changes, and loads the screenplay's data file into a DataSet. It
    ''' then builds the whole export as one string in a fixed order (screenplay fields, scene cards,
    ''' setups, payoffs) and writes that string to the chosen file.
    ''' </summary>
    Private Sub mnuFExportForMac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFExportForMac.Click
        Dim bSaved As Boolean
        ' Later steps read SelectedItems(0) several times, so the handler stops here when nothing
        ' is selected.
        If Me.lsvScreenplays.SelectedItems.Count = 0 Then
            MessageBox.Show("Please select a screenplay to Export for the Mac.", "Export for the Mac")
            Return
        End If
        Dim sName As String = Me.lsvScreenplays.SelectedItems(0).Text
        With dlgFile
            .FileName = sName & ".stcm"
            .Filter = "(Windows to Mac Export)*.stcm|*.stcm"
            .CheckPathExists = True
            .Title = "Export for the Mac"
        End With
        ' Cancelling returns before any open board is saved or any file is touched.
        If dlgFile.ShowDialog() = DialogResult.Cancel Then Return
        sName = dlgFile.FileName
        ' A name typed without the extension gets it added, so "Draft" becomes "Draft.stcm".
        If Not sName.EndsWith(".stcm") Then sName = sName & ".stcm"

        ' The export reads the data file from disk, so an open board showing the same screenplay
        ' ID is saved first when it has changes. Only the first matching window is considered,
        ' because of the Exit For.
        For Each objForm As Form In Application.OpenForms
            If TypeOf objForm Is frmMovieBoard Then

                If CType(objForm, frmMovieBoard).ScreenPlayID = Me.lsvScreenplays.SelectedItems(0).Tag Then
                    If CType(objForm, frmMovieBoard).IChanged Then
                        bSaved = CType(objForm, frmMovieBoard).SaveScreenPlay()
                    End If
                    Exit For
                End If
            End If
        Next

        ' The data file is a DataSet serialized as XML, the same format the Save As handler reads.
        Dim xml As New XmlSerializer(GetType(System.Data.DataSet))

        Dim sXmlFilePath As String
        ' The path is a plain concatenation of the database path, the fixed prefix, the Tag and
        ' ".stc". GetDatabasePath must therefore return a folder that already ends with a
        ' separator.
        sXmlFilePath = RensaVanMain.GetDatabasePath & "RensaVanScreenPlay" & Me.lsvScreenplays.SelectedItems(0).Tag & ".stc"

        Dim sr As StreamReader
        ' Nothing here catches a missing or unreadable file, so such an exception leaves the
        ' handler before any output is written.
        sr = New StreamReader(sXmlFilePath)

        Dim dsScreenPlay As DataSet
        Try
            dsScreenPlay = CType(xml.Deserialize(sr), DataSet)
        Finally
            sr.Close()
        End Try

        Dim dtScreenPlay As DataTable
        dtScreenPlay = dsScreenPlay.Tables("tblScreenPlay")

        Dim drScreenPlay As DataRow

        ' Only the first row of tblScreenPlay is exported. A table with no rows throws here.
        drScreenPlay = dtScreenPlay.Rows(0)

        Dim xmlString As String = String.Empty

        ' A page count other than 110 only raises a warning, and the export continues. For
        ' example, a 120-page script shows the message and the file is still written.
        If drScreenPlay("PageCount") <> 110 Then MessageBox.Show("This screenplay has " & drScreenPlay("PageCount") & " pages and is only compatible with RensaVan Version 2.0 or higher.", "Export for Mac", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        xmlString = "<SCREENPLAY>" & "<PLATFORM>WINDOWS</PLATFORM>" & "<VERSION>" & String.Format("Version {0}", My.Application.Info.Version.ToString())
        ' Concatenating with "" turns a DBNull field into an empty string before StripChar
        ' receives it with 13. Every free-text field below follows the same pattern.
        xmlString = xmlString & "</VERSION>" & "<TITLE>" & StripChar(13, drScreenPlay("Title") & "") & "</TITLE>"
        xmlString = xmlString & "<LOGLINE>" & StripChar(13, drScreenPlay("LogLine") & "") & "</LOGLINE>"
        ' Genre and FormWidth are appended as they are, without StripChar.
        xmlString = xmlString & "<GENRE>" & drScreenPlay("Genre") & "</GENRE>"
        xmlString = xmlString & "<FORMWIDTH>" & drScreenPlay("FormWidth") & "</FORMWIDTH>"
        xmlString = xmlString & "<BEAT1>" & StripChar(13, drScreenPlay("Beat1") & "") & "</BEAT1>"
        xmlString = xmlString & "<BEAT2>" & StripChar(13, drScreenPlay("Beat2") & "") & "</BEAT2>"
        xmlString = xmlString & "<BEAT3>" & StripChar(13, drScreenPlay("Beat3") & "") & "</BEAT3>"
        xmlString = xmlString & "<BEAT4>" & StripChar(13, drScreenPlay("Beat4") & "") & "</BEAT4>"
        xmlString = xmlString & "<BEAT5>" & StripChar(13, drScreenPlay("Beat5") & "") & "</BEAT5>"
        xmlString = xmlString & "<BEAT6>" & StripChar(13, drScreenPlay("Beat6") & "") & "</BEAT6>"
        xmlString = xmlString & "<BEAT7>" & StripChar(13, drScreenPlay("Beat7") & "") & "</BEAT7>"
        xmlString = xmlString & "<BEAT8>" & StripChar(13, drScreenPlay("Beat8") & "") & "</BEAT8>"
        xmlString = xmlString & "<BEAT9>" & StripChar(13, drScreenPlay("Beat9") & "") & "</BEAT9>"
        xmlString = xmlString & "<BEAT10>" & StripChar(13, drScreenPlay("Beat10") & "") & "</BEAT10>"
        xmlString = xmlString & "<BEAT11>" & StripChar(13, drScreenPlay("Beat11") & "") & "</BEAT11>"
        xmlString = xmlString & "<BEAT12>" & StripChar(13, drScreenPlay("Beat12") & "") & "</BEAT12>"
        xmlString = xmlString & "<BEAT13>" & StripChar(13, drScreenPlay("Beat13") & "") & "</BEAT13>"
        xmlString = xmlString & "<BEAT14>" & StripChar(13, drScreenPlay("Beat14") & "") & "</BEAT14>"
        xmlString = xmlString & "<BEAT15>" & StripChar(13, drScreenPlay("Beat15") & "") & "</BEAT15>"
        xmlString = xmlString & "<GENERALNOTES>" & StripChar(13, drScreenPlay("GeneralNotes") & "") & "</GENERALNOTES>"
        xmlString = xmlString & "<PAGECOUNT>" & drScreenPlay("PageCount") & "</PAGECOUNT>"

        ' One string carries the closing tag of each section and the opening tag of the next,
        ' which keeps the section order fixed: SCENECARDS, then SETUPS, then PAYOFFS.
        xmlString = xmlString & "<SCENECARDS>"
        'Here is the info for the SceneCards
        Dim dtSceneCards As DataTable = dsScreenPlay.Tables("tblSceneCard")
        ' One SCENECARD element is written per row, in table order. An empty table still produces
        ' an empty SCENECARDS pair.
        For Each rSceneCards As DataRow In dtSceneCards.Rows
            xmlString = xmlString & "<SCENECARD>"

            xmlString = xmlString & "<SCENECARDID>" & rSceneCards("SceneCardID") & "</SCENECARDID>"
            xmlString = xmlString & "<HEADING>" & StripChar(13, rSceneCards("Heading") & "") & "</HEADING>"
            xmlString = xmlString & "<DESCRIPTION>" & StripChar(13, rSceneCards("Description") & "") & "</DESCRIPTION>"
            xmlString = xmlString & "<NOTES>" & StripChar(13, rSceneCards("Notes") & "") & "</NOTES>"
            xmlString = xmlString & "<EMOTIONALCHANGE>" & StripChar(13, rSceneCards("EmotionalChange") & "") & "</EMOTIONALCHANGE>"
            xmlString = xmlString & "<CONFLICT>" & StripChar(13, rSceneCards("Conflict") & "") & "</CONFLICT>"

            xmlString = xmlString & "<PAGENUMBER>" & rSceneCards("PageNumber") & "</PAGENUMBER>"
            xmlString = xmlString & "<POSITIONLEFT>" & rSceneCards("PositionLeft") & "</POSITIONLEFT>"
            xmlString = xmlString & "<POSITIONTOP>" & rSceneCards("PositionTop") & "</POSITIONTOP>"
            xmlString = xmlString & "<POSITIONWIDTH>" & rSceneCards("PositionWidth") & "</POSITIONWIDTH>"
            xmlString = xmlString & "<COLORKEY>" & rSceneCards("ColorKey") & "</COLORKEY>"
            xmlString = xmlString & "<COLORKEY2>" & rSceneCards("ColorKey2") & "</COLORKEY2>"
            xmlString = xmlString & "<COLORKEY3>" & rSceneCards("ColorKey3") & "</COLORKEY3>"
            xmlString = xmlString & "<COLORKEY4>" & rSceneCards("ColorKey4") & "</COLORKEY4>"
            xmlString = xmlString & "<COLORKEY5>" & rSceneCards("ColorKey5") & "</COLORKEY5>"
            xmlString = xmlString & "<COLORKEY6>" & rSceneCards("ColorKey6") & "</COLORKEY6>"
            xmlString = xmlString & "<POSITIONPERCENTAGE>" & rSceneCards("PositionPercentage") & "</POSITIONPERCENTAGE>"
            xmlString = xmlString & "<ONBOARD>"
            ' OnBoard is written as 1 or 0 rather than as Boolean text.
            If rSceneCards("OnBoard") = True Then
                xmlString = xmlString & "1"
            Else
                xmlString = xmlString & "0"
            End If
            xmlString = xmlString & "</ONBOARD>"

            xmlString = xmlString & "</SCENECARD>"
        Next

        xmlString = xmlString & "</SCENECARDS><SETUPS>"

        'Here is the info for the SceneSetups
        Dim tblSceneSetup As DataTable
        tblSceneSetup = dsScreenPlay.Tables("tblSceneSetup")

        ' Each setup carries its own ID, the SceneCardID of its card, and the linked
        ' ScenePayoffID, which is written under the PAYOFFID tag.
        For Each r3 As DataRow In tblSceneSetup.Rows
            xmlString = xmlString & "<SETUP>"
            xmlString = xmlString & "<SCENESETUPID>" & r3("SceneSetupID") & "</SCENESETUPID>"
            xmlString = xmlString & "<SCENECARDID>" & r3("SceneCardID") & "</SCENECARDID>"
            xmlString = xmlString & "<SCENESETUP>" & StripChar(13, r3("Setup") & "") & "</SCENESETUP>"
            xmlString = xmlString & "<PAYOFFID>" & r3("ScenePayoffID") & "</PAYOFFID>"
            xmlString = xmlString & "</SETUP>"
        Next r3

        xmlString = xmlString & "</SETUPS><PAYOFFS>"

        Dim tblScenePayoff As DataTable
        tblScenePayoff = dsScreenPlay.Tables("tblScenePayoff")

        For Each r2 As DataRow In tblScenePayoff.Rows
            xmlString = xmlString & "<PAYOFF>"
            xmlString = xmlString & "<SCENEPAYOFFID>" & r2("ScenePayoffID") & "</SCENEPAYOFFID>"
            xmlString = xmlString & "<SCENECARDID>" & r2("SceneCardID") & "</SCENECARDID>"
            xmlString = xmlString & "<SCENEPAYOFF>" & StripChar(13, r2("Payoff") & "") & "</SCENEPAYOFF>"

            xmlString = xmlString & "</PAYOFF>"
        Next r2

        xmlString = xmlString & "</PAYOFFS></SCREENPLAY>"

        Try
            ' Any failure while deleting an existing file, including the file not being there, is
            ' ignored. The writer below creates the file again in either case.
            My.Computer.FileSystem.DeleteFile(sName)
        Catch ex As Exception

        End Try
        ' StreamWriter with only a path writes UTF-8 without a byte-order mark.
        Dim sr2 As New StreamWriter(sName)
        sr2.Write(xmlString)
        sr2.Close()

        MessageBox.Show("Screenplay Exported Successfully!", "Export Screenplay for the Mac", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

    End Sub
#End Region

#Region " Update Routines "
    ''' <summary>
    ''' Downloads the update page and takes the VERSION tag value from it with GetValueForTag. The
    ''' server value and the local version are compared part by part as numbers, and any failure
    ''' along the way shows a single error message.
    ''' </summary>
    Private Sub mnuCheckForUpdates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCheckForUpdates.Click
        Dim tmp() As String
        Dim tmp2() As String
        Dim sCurrentVer As String
        Dim sServerVer As String
        Dim bVersionAvailable As Boolean
        Dim oClient As System.Net.WebClient
        Dim oReader As StreamReader
        Dim oStream As System.IO.Stream
        Try
            oClient = New System.Net.WebClient()
            oStream = oClient.OpenRead(My.Settings.RensaVanUpdatePage)
            oReader = New StreamReader(oStream)
            sCurrentVer = String.Format("{0}.{1}.{2}", My.Application.Info.Version.Major, My.Application.Info.Version.Minor, My.Application.Info.Version.Revision)
            Dim sTemp As String = oReader.ReadToEnd
            sServerVer = RensaVanMain.GetValueForTag("VERSION", sTemp)
            ' If the server value has fewer parts than an index used below, the lookup throws, and
            ' the Catch reports that updates can't be checked.
            tmp = sServerVer.Split("."c)
            tmp2 = sCurrentVer.Split("."c)
            ' The comparison checks the major part first, then the minor part when the majors are
            ' equal, then the third part when both are equal. For example, a local 2.1.5 against a
            ' server 2.3.0 has equal majors and 1 < 3, so an update is reported. Val reads leading
            ' digits, so "05" compares as 5.
            If Val(tmp2(0)) < Val(tmp(0)) Then
                'newer version available
                bVersionAvailable = True
            ElseIf Val(tmp2(0)) = Val(tmp(0)) And Val(tmp2(1)) < Val(tmp(1)) Then
                bVersionAvailable = True
            ElseIf Val(tmp2(0)) = Val(tmp(0)) And Val(tmp2(1)) = Val(tmp(1)) And Val(tmp2(2)) < Val(tmp(2)) Then
                bVersionAvailable = True
            Else
                bVersionAvailable = False
            End If
            If bVersionAvailable = True Then
                MessageBox.Show("Updates are available." & vbCrLf & "Close the program and use your browser to navigate to:" & vbCrLf & "http://www.calvelio.example/RensaVanUpdate", "Check for Updates", MessageBoxButtons.OK)
            Else
                MessageBox.Show("You are up to date!", "Check for Updates", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            ' A network error, a missing tag and a short version string all end up here.
            MessageBox.Show("Unable to check for updates at this time.", "Check for Updates", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If oReader IsNot Nothing Then oReader.Close()
            If oStream IsNot Nothing Then oStream.Close()
            If oClient IsNot Nothing Then oClient.Dispose()
        End Try


    End Sub
#End Region

#Region " Force New File Location "
    ''' <summary>
    ''' Shows the DataPath setting, which is the same application, section and key that the reset
    ''' handler clears. When the setting doesn't exist, the empty default is shown.
    ''' </summary>
    Private Sub menuFileLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuFileLocation.Click
        Dim sPath As String
        sPath = GetSetting("RensaVan", "Settings", "DataPath", "")
        MessageBox.Show(sPath, "RensaVan Files Location", MessageBoxButtons.OK)
    End Sub

    ''' <summary>
    ''' After confirmation the handler stores an empty DataPath and then uses End. End stops the
    ''' process at once, without raising the forms' closing events.
    ''' </summary>
    Private Sub menuForceNewLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuForceNewLocation.Click
        If MessageBox.Show("Are you sure you want to reset the file location? You may have to copy your files from their present location to the new location.", "Reset File Location", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            SaveSetting("RensaVan", "Settings", "DataPath", "")
            MessageBox.Show("You must restart RensaVan.", "Restart RensaVan")
            End
        End If
    End Sub
#End Region

#Region " Save As "
    ''' <summary>
    ''' Reads the selected screenplay's data file, asks for a new title, and registers that title in
    ''' the master list to get a new ID. It puts the title and ID into the first row, writes the
    ''' DataSet out with WriteScreenPlay and refreshes the list. The source data file is only read
    ''' here.
    ''' </summary>
    Private Sub mnuFileSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveAs.Click
        ' An empty list returns silently. When items exist but none is selected, the final Else
        ' shows its message.
        If Me.lsvScreenplays.Items.Count = 0 Then Return
        If Me.lsvScreenplays.SelectedItems.Count > 0 Then
            If Me.lsvScreenplays.SelectedItems(0) IsNot Nothing Then
                Dim dsScreenPlay As DataSet
                Dim dtScreenPlay As DataTable
                Try
                    Dim nScreenPlayID As Long
                    Dim sr As StreamReader
                    Dim xml As New XmlSerializer(GetType(System.Data.DataSet))
                    ' This path is built the same way as in the export, from the database path,
                    ' the prefix, the Tag as a string and ".stc".
                    sr = New StreamReader(RensaVanMain.GetDatabasePath & "RensaVanScreenPlay" & CStr(Me.lsvScreenplays.SelectedItems(0).Tag) & ".stc")
                    Try
                        dsScreenPlay = CType(xml.Deserialize(sr), DataSet)
                    Finally
                        sr.Close()
                    End Try
                    dtScreenPlay = dsScreenPlay.Tables("tblScreenPlay")
                    dtScreenPlay.Rows(0).BeginEdit()
                    Dim sTitle As String = InputBox("Enter a new name for this version.", "Save As", CStr(dtScreenPlay.Rows(0)("Title")))
                    ' InputBox returns an empty string both on Cancel and for a blank entry.
                    ' Returning here means nothing is added to the master list.
                    If sTitle = String.Empty Then Return
                    ' The new ID has to be obtained before WriteScreenPlay, because the row being
                    ' written must carry it.
                    nScreenPlayID = RensaVanMain.AddScreenPlayToMasterList(sTitle)
                    dtScreenPlay.Rows(0)("Title") = sTitle
                    dtScreenPlay.Rows(0)("ScreenPlayID") = nScreenPlayID
                    dtScreenPlay.Rows(0).EndEdit()
                    RensaVanMain.WriteScreenPlay(dsScreenPlay)
                    ' The list is rebuilt so that the new copy appears in it.
                    FillList()
                Catch ex As Exception
                    ' Every failure in the read, prompt or write steps is reported with the
                    ' exception's message.
                    MessageBox.Show("Unable to import the selected screenplay due to " & vbCrLf & ex.Message, "Import Screenplay Error", MessageBoxButtons.OK)
                End Try
                dtScreenPlay = Nothing
            Else
                MessageBox.Show("Select a screenplay to save.", "Save As", MessageBoxButtons.OK)
            End If
        Else
            MessageBox.Show("There are no screenplays.", "Save As", MessageBoxButtons.OK)
        End If
    End Sub
#End Region

#Region " Import Final Draft File "
    ''' <summary>
    ''' Reads the chosen file one byte at a time with a counter and flags. The first 20 bytes are
    ''' skipped. Each record then has four ignored bytes, four size bytes, four type bytes and a
    ''' text part, after which the text is added to Description or Des according to the type.
    ''' </summary>
    Private Sub mnuImportFromFDConverter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim aB(0) As Byte
        Dim aBCount As Integer
        Dim sFileName As String = String.Empty
        Dim tmpStr As String = String.Empty
        Dim strSize As String = String.Empty
        Dim nSize As Integer
        Dim sType As String = String.Empty
        Dim nType As Integer = 0
        Dim bHeader As Boolean = False
        Dim bSize As Boolean = False
        Dim bType As Boolean = False
        Dim bDescriptor As Boolean = False
        Dim strDesc As String = String.Empty
        Dim Des As String = String.Empty
        Dim Description As String = String.Empty
        Dim utf8 As New UTF8Encoding(True)

        With dlgFileOpen
            .FileName = "*.fcf"
            .Filter = "(File Converter Format)*.fcf|*.fcf"
            .CheckFileExists = True
            .Title = "Select Final Draft File Converter File to Import"
            .Multiselect = False
        End With
        If dlgFileOpen.ShowDialog() = DialogResult.Cancel Then
            Return
        End If
        sFileName = dlgFileOpen.FileName

        Dim fs As FileStream = File.OpenRead(sFileName)
        Do While fs.Read(aB, 0, aB.Length) > 0
            aBCount += 1
            ' When the 21st byte arrives, the counter restarts at 1, so the header phase begins
            ' counting from that byte.
            If aBCount = 21 And bHeader = False Then
                bHeader = True
                aBCount = 1
            End If
            If bHeader = True Then
                'this the size
                If aBCount = 5 And bSize = False And bType = False And bDescriptor = False Then
                    bSize = True
                    aBCount = 1
                    strSize = String.Empty
                End If
                If bSize = True Then
                    If aBCount = 5 Then
                        ' Each byte adds two hex digits, so the bytes 00 00 00 1C build "0000001C",
                        ' which parses to 28.
                        nSize = Int32.Parse(strSize, NumberStyles.HexNumber)
                        aBCount = 1
                        bSize = False
                        bType = True
                        sType = String.Empty
                    Else
                        strSize = strSize & aB(0).ToString("X2")
                    End If
                End If
                'Here is the type size 00 00 xx 00
                If bType = True Then
                    If aBCount = 5 Then
                        ' On the byte that completes the type, the counter restarts at 1 and, in
                        ' the same pass, that byte becomes the first character of the text.
                        nType = Int32.Parse(sType, NumberStyles.HexNumber)
                        aBCount = 1
                        bType = False
                        bDescriptor = True
                        strDesc = String.Empty
                    Else
                        sType = sType & Hex(aB(0))
                    End If
                End If
                'Now the descriptor
                If bDescriptor Then
                    ' The text keeps the bytes counted 1 to nSize-5. The byte counted nSize-4 ends
                    ' the text and isn't appended. For example, a size of 28 keeps 23 characters.
                    If aBCount = (nSize - 4) Then
                        ' A type 1 record starts a new block: it clears Des and stores its text in
                        ' Description. Types 2 to 6 append to Des with their own tabs and line
                        ' breaks, and any other type adds nothing.
                        If nType = 1 Then
                            If Des.Length > 0 Then Des = String.Empty
                        End If
                        Select Case nType
                            Case 1
                                Description = strDesc
                                strDesc = String.Empty
                            Case 2 : Des = Des & strDesc & vbCrLf & vbCrLf
                            Case 3 : Des = Des & vbTab & vbTab & strDesc & vbCrLf
                            Case 4 : Des = Des & vbTab & strDesc & vbCrLf
                            Case 5 : Des = Des & vbTab & strDesc & vbCrLf & vbCrLf
                            Case 6 : Des = Des & vbTab & vbTab & vbTab & strDesc & vbCrLf & vbCrLf
                            Case 7
                            Case 8
                        End Select
                        bDescriptor = False
                        ' Setting the counter to 0 means the next byte counts as 1, so four more
                        ' bytes pass before the next size starts.
                        aBCount = 0
                    Else

                        ' Chr maps each byte to one character on its own, so multi-byte sequences
                        ' aren't combined into a single character.
                        strDesc = strDesc & Chr(aB(0))
                    End If
                End If
            End If
        Loop
        Debugger.Break()
        Dim nCtr As Integer = 0
    End Sub
#End Region

End Class
