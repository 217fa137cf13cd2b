Option Strict Off
Option Explicit On
Imports System.Windows.Forms
''' <summary>
''' Saves and restores per-user form bounds, window state and ListView column widths through
''' SaveSetting/GetSetting, and reformats serial numbers as text. SavePreferences and
''' LoadPreferences must agree on key names: the section is the product name, then the user, then
''' the form name, plus the list name for column widths. ConvertVersion1SerialNumber turns a
''' 20-character serial into the 25-character form that SplitVersion2SerialNumber groups with
''' hyphens.
''' </summary>
Module ToolKitNET

    Public Sub SavePreferences(ByVal frm As Form, ByVal sUser As String)
        Dim ctl As Control
        Dim ctlList As ListView
        Dim iCol As Integer

        Dim strProgName As String = My.Application.Info.ProductName

        ' Only the form's direct child controls are scanned, so a ListView inside a panel or tab
        ' page is neither saved nor restored.
        For Each ctl In frm.Controls
            If TypeOf ctl Is ListView Then
                ctlList = ctl
                For iCol = 0 To ctlList.Columns.Count - 1
                    SaveSetting(strProgName, sUser & " " & frm.Name & " " & ctlList.Name, "Column" & iCol, ctlList.Columns(iCol).Width)
                Next
            End If
        Next ctl

        SaveSetting(strProgName, sUser & " " & frm.Name, "WindowState", frm.WindowState)
        ' Bounds are not saved while the form is minimized, so the last bounds saved in another
        ' state are kept for the next load.
        If frm.WindowState <> FormWindowState.Minimized Then
            SaveSetting(strProgName, sUser & " " & frm.Name, "FormWidth", frm.Width)
            SaveSetting(strProgName, sUser & " " & frm.Name, "FormHeight", frm.Height)
            SaveSetting(strProgName, sUser & " " & frm.Name, "FormTop", frm.Top)
            SaveSetting(strProgName, sUser & " " & frm.Name, "FormLeft", frm.Left)
        End If

    End Sub

    Public Sub LoadPreferences(ByVal frm As Form, ByVal sUser As String)
        Dim ctlList As ListView
        Dim iCol As Integer
        Dim lWidth As Long

        Dim strProgName As String = My.Application.Info.ProductName
        Dim nValue As Single
        Dim nLeft As Single
        Dim nTop As Single

        ' A default of 0 means nothing was saved, so the designer size is kept; GetSetting returns
        ' text, and a saved value that is not numeric throws on conversion.
        nValue = GetSetting(strProgName, sUser & " " & frm.Name, "FormWidth", 0)
        If nValue < 0 Then
        ElseIf nValue > 0 Then
            frm.Width = nValue
        End If

        nValue = GetSetting(strProgName, sUser & " " & frm.Name, "FormHeight", 0)
        If nValue < 0 Then
        ElseIf nValue > 0 Then
            frm.Height = nValue
        End If

        nTop = GetSetting(strProgName, sUser & " " & frm.Name, "FormTop", 0)
        ' A negative position is clamped to 0, and a missing value also places the form at 0.
        If nTop < 0 Then
            frm.Top = 0
        Else
            frm.Top = nTop
        End If

        nLeft = GetSetting(strProgName, sUser & " " & frm.Name, "FormLeft", 0)
        If nLeft < 0 Then
            frm.Left = 0
        Else
            frm.Left = nLeft
        End If

        For Each ctl As Control In frm.Controls
            If TypeOf ctl Is ListView Then
                ctlList = ctl
                For iCol = 0 To ctlList.Columns.Count - 1
                    ' A default of -1 marks a column with no saved width, while a saved width of 0
                    ' is still applied.
                    lWidth = GetSetting(strProgName, sUser & " " & frm.Name & " " & ctlList.Name, "Column" & iCol, -1)
                    If lWidth >= 0 Then
                        ctlList.Columns(iCol).Width = lWidth
                    End If
                Next
                ctl.Refresh()
            End If
        Next

        ' The window state is restored last, after the size and position above have been set.
        frm.WindowState = GetSetting(strProgName, sUser & " " & frm.Name, "WindowState", 0)
    End Sub

    Public Function DisguiseIt(ByVal sIt As String) As String
        Dim i As Integer
        Dim sNew As String = String.Empty
        Dim sMeat As String = String.Empty

        ' Each character code is lowered by 2, for example "AB" becomes "?@", and a character
        ' whose conversion throws is kept unchanged.
        For i = 0 To sIt.Length - 1
            Try
                sMeat = sMeat & Chr(Asc(sIt.Substring(i, 1)) - 2)
            Catch ex As Exception
                sMeat = sMeat & sIt.Substring(i, 1)
            End Try
        Next

        ' The shifted text is then reversed, so "?@" becomes "@?".
        For i = sMeat.Length - 1 To 0 Step -1
            sNew = sNew & sMeat.Substring(i, 1)
        Next

        Return sNew
    End Function

    Public Function ConvertVersion1SerialNumber(ByVal serialNumber As String) As String
        Dim i As Integer

        Dim newSerialNumber As String = String.Empty
        Dim part1, part2, part3, part4 As String
        Dim oldSerialNumber As String
        Dim checksum As Integer

        oldSerialNumber = serialNumber
        'part one
        For i = 0 To 4
            ' The input needs at least 20 characters or Substring throws; each group of five adds
            ' up its character codes.
            checksum = checksum + Asc(oldSerialNumber.Substring(i, 1))
        Next
        ' Assigning the Double quotient to an Integer rounds it, for example "ABCDE" gives 335 / 5
        ' = 67, which is "C".
        checksum = checksum / 5
        part1 = Chr(checksum)

        'part 2
        checksum = 0
        For i = 5 To 9
            checksum = checksum + Asc(oldSerialNumber.Substring(i, 1))
        Next
        checksum = checksum / 5
        part2 = Chr(checksum)

        'part3
        checksum = 0
        For i = 10 To 14
            checksum = checksum + Asc(oldSerialNumber.Substring(i, 1))
        Next
        checksum = checksum / 5
        part3 = Chr(checksum)

        'part 4
        checksum = 0
        For i = 15 To 19
            checksum = checksum + Asc(oldSerialNumber.Substring(i, 1))
        Next
        checksum = checksum / 5
        part4 = Chr(checksum)

        ' The four derived characters are appended in reverse group order, then "B", so a
        ' 20-character input becomes 25 characters.
        newSerialNumber = serialNumber & part4 & part3 & part2 & part1 & "B"
        newSerialNumber = newSerialNumber.ToUpper()

        Return newSerialNumber
    End Function

    Public Function SplitVersion2SerialNumber(ByVal serialNumber As String) As String
        ' Other lengths come back unchanged; 25 characters become five hyphenated groups of five.
        If serialNumber.Length <> 25 Then
            Return serialNumber
        End If

        Dim parts As String
        parts = serialNumber.Substring(0, 5) & "-" & serialNumber.Substring(5, 5) & "-" & serialNumber.Substring(10, 5) & "-" & serialNumber.Substring(15, 5) & "-" & serialNumber.Substring(20, 5)
        Return parts
    End Function

    Public Function StripChar(ByVal nChar As Integer, ByVal sString As String) As String
        Dim i As Integer
        Dim sNew As String = String.Empty

        ' If the character is absent, the input is returned as it is; otherwise every occurrence
        ' is removed, so StripChar(45, "AB-CD") gives "ABCD".
        If sString.IndexOf(Chr(nChar)) = -1 Then
            Return sString
        End If

        For i = 1 To sString.Length
            If Asc(sString.Substring(i - 1, 1)) <> nChar Then
                sNew = sNew & sString.Substring(i - 1, 1)
            End If
        Next

        Return sNew
    End Function

End Module
