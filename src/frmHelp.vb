Imports System.Drawing.Text
Imports System.Windows.Forms
Imports System.Reflection
Imports System.Text.RegularExpressions 'Regular expressions
''' <summary>
''' Shows context help for one tag. ShowHelp reads a single resource string, splits it on
''' &lt;NEXTTAG&gt;, and fills the topic label, the info label and an appended example from the
''' sections whose markers start with that tag. A URL section is kept in msURL, and the advice
''' labels turn lime, only when the Registered property is 1; double-clicking the advice area then
''' opens that address in a browser form. The info label sits inside the panel and scrolls by moving
''' its Top, and SetScrollBar sizes the scroll range on every resize.
''' </summary>
Public Class frmHelp
  ''' <summary>
  ''' Cleared at the start of each ShowHelp call, so a link from an earlier topic never carries
  ''' over.
  ''' </summary>
  Private msURL As String

#Region "Form Events"
  Private Sub frmHelp_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' Saved under the Windows user name, the same key Load reads back with.
    ToolKitNET.SavePreferences(Me, My.User.Name)
  End Sub

  Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ToolKitNET.LoadPreferences(Me, My.User.Name)
  End Sub


#End Region

#Region "Processing"

  Public Sub ShowHelp(ByVal sTag As String)

    Dim rm As New System.Resources.ResourceManager("MovieBoard.ContextHelp", GetType(My.Resources.ContextHelp).Assembly)
    msURL = String.Empty
    Dim sString As String = rm.GetString("ContextHelp")

    ' The split ignores case, but the section markers below are matched with StartsWith, which is
    ' case-sensitive.
    Dim sLines As String() = System.Text.RegularExpressions.Regex.Split(sString, "<NEXTTAG>", RegexOptions.IgnoreCase)
    Dim sLine As String
    For Each sLine In sLines
      If sLine <> String.Empty Then
        ' One leading CRLF and then any spaces are stripped, so a marker must open its section;
        ' for sTag "Scene", "<SceneTOPIC>" plus CRLF plus "Cards" gives the topic "Cards".
        If sLine.StartsWith(Chr(13) & Chr(10)) Then sLine = sLine.Remove(0, 2)
        sLine = sLine.TrimStart(" "c)
        If sLine.StartsWith("<" & sTag & "TOPIC>") Then
          sLine = sLine.Remove(0, Len("<" & sTag & "TOPIC>"))
          If sLine.StartsWith(Chr(13) & Chr(10)) Then sLine = sLine.Remove(0, 2)
          lblTopic.Text = sLine
        End If
        ' This section replaces the info text, so it must come before the EXAMPLE section in the
        ' resource, or it overwrites the example.
        If sLine.StartsWith("<" & sTag & ">") Then
          sLine = sLine.Remove(0, Len("<" & sTag & ">"))
          If sLine.StartsWith(Chr(13) & Chr(10)) Then sLine = sLine.Remove(0, 2)
          pnl.Controls("txtInfo").Text = sLine
        End If
        'If there is an "Example" we want to append that
        If sLine.StartsWith("<" & sTag & "EXAMPLE>") Then
          sLine = sLine.Remove(0, Len("<" & sTag & "EXAMPLE>"))
          If sLine.StartsWith(Chr(13) & Chr(10)) Then sLine = sLine.Remove(0, 2)
          pnl.Controls("txtInfo").Text = pnl.Controls("txtInfo").Text & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "EXAMPLE:" & Chr(13) & Chr(10) & sLine
        End If
        If sLine.StartsWith("<" & sTag & "URL>") Then
          sLine = sLine.Remove(0, Len("<" & sTag & "URL>"))
          If sLine.StartsWith(Chr(13) & Chr(10)) Then sLine = sLine.Remove(0, 2)
          ' Unregistered users get no link, and the labels keep their colours.
          If RensaVanMain.GetValueForProperty("Registered") = 1 Then
            lblAdvice.ForeColor = Color.Lime
            lblAdviceFrom.ForeColor = Color.Lime
            msURL = sLine
          End If
        End If
      End If
    Next

  End Sub


  Private Sub SetScrollBar()
    Dim LinesAtBestGuess As Long
    ' Estimates the text height from its area over the current width. For example, 1200 by 13 at
    ' width 239 gives 65, and the 0.7 factor then gives 45.
    LinesAtBestGuess = (txtInfo.PreferredWidth * txtInfo.PreferredHeight) / txtInfo.Width
    LinesAtBestGuess = Int(LinesAtBestGuess * 0.7)

    txtInfo.Height = LinesAtBestGuess
    If txtInfo.Height < pnl.Height Then
      txtInfo.Height = pnl.Height
    End If
    ' When the text fits, it is clamped to the panel height and the bar is hidden; otherwise
    ' the reachable range is the overflow, with steps of a tenth (at least 1) and a quarter of it.
    If txtInfo.Height = pnl.Height Then
      vs.Visible = False
    Else
      vs.Visible = True
    End If
    vs.Maximum = txtInfo.Height - pnl.Height
    vs.SmallChange = vs.Maximum \ 10
    If vs.SmallChange < 1 Then vs.SmallChange = 1
    vs.LargeChange = vs.Maximum / 4
    If vs.LargeChange < 1 Then vs.LargeChange = 1
    vs.Maximum = vs.Maximum + vs.LargeChange - 1
  End Sub

  Private Sub vs_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles vs.Scroll
    ' A value of 30 shifts the label up 30 pixels inside the panel.
    txtInfo.Top = vs.Value * -1
  End Sub

#End Region

#Region "Resizing"


  Private Sub frmHelp_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
    SetScrollBar()
  End Sub


#End Region

  Private Sub lblAdviceFrom_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAdviceFrom.DoubleClick, picPictures.DoubleClick, lblAdvice.DoubleClick
    Dim frmBrowse As New frmBrowser
    Try
      frmBrowse.cmdAccept.Visible = False
      frmBrowse.cmdDecline.Visible = False
      frmBrowse.wb.Height = frmBrowse.Height - 85
      frmBrowse.Text = "Registered Users Only"
      ' Addresses without this prefix get it added; any failure to build the Uri or show the form
      ' is swallowed.
      If Not msURL.StartsWith("http://") Then msURL = "http://" & msURL
      frmBrowse.wb.Navigate(New Uri(msURL))
      frmBrowse.ShowDialog()

    Catch ex As Exception


    Finally
      frmBrowse.Dispose()
    End Try

  End Sub

  Private Sub lblAdviceFrom_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblAdviceFrom.MouseHover, lblAdvice.MouseHover
    ' Lime is set only in ShowHelp, when a registered user's topic has a URL.
    If lblAdvice.ForeColor = Color.Lime Then
      ToolTip1.SetToolTip(CType(sender, Control), "Double-Click here for Registered Users Only.")
    End If
  End Sub

  Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
    Me.Close()
  End Sub

  Private LastHeight As Integer
  Private Sub RichTextBox1_ContentsResized(ByVal sender As Object, ByVal e As System.Windows.Forms.ContentsResizedEventArgs)
    LastHeight = e.NewRectangle.Height
  End Sub

  
End Class
