' Drives the board's print menus through DialogDriver and checks which report class reaches the
' viewer and what data it carries. CatchReport queues a step that takes the report source from the
' next frmReportViewer and closes it. It hands back a getter that the test reads once the menu
' handler has returned. Each test runs inside OnUi with a new data folder and a fifteen-beat
' screenplay made by NewScreenplay.
Imports System.Linq
Imports MovieBoard
Imports CrystalDecisions.CrystalReports.Engine

''' <summary>Printing from a board: the beat sheet and the scene cards in each layout.</summary>
Public Class ReportTests
    ''' <summary>Closes the next report viewer and keeps the report it was showing.</summary>
    Private Shared Function CatchReport(ByVal d As DialogDriver) As Func(Of ReportDocument)
        ' Filled by the queued step; the returned getter yields Nothing until a viewer has been
        ' shown and handled.
        Dim oReport As ReportDocument = Nothing
        d.On(Of frmReportViewer)(Sub(f)
                                     oReport = f.CRV.ReportSource
                                     f.Close()
                                 End Sub)
        Return Function() oReport
    End Function

    <Fact>
    Public Sub BeatSheetPrintsFromTheBoardAndFromTheBeatSheet()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Dim fSheet As frmBeatSheet = Field(oBoard, "frmBeatSheet")
                 fSheet.txtBeat4.Text = "The vault key arrives."
                 Using d As New DialogDriver
                     ' Steps run in queue order, so the first viewer shown goes to fromBoard and
                     ' the second to fromSheet.
                     Dim fromBoard = CatchReport(d)
                     Dim fromSheet = CatchReport(d)
                     ' The assertions that follow expect each viewer to have been shown and closed
                     ' by the time Run returns.
                     Run(oBoard, "mnuRBeatSheet_Click", Nothing, EventArgs.Empty)
                     Run(fSheet, "mnuPrint_Click", Nothing, EventArgs.Empty)
                     Assert.IsType(Of rptBeatSheet)(fromBoard())
                     Assert.IsType(Of rptBeatSheet)(fromSheet())
                     ' The board saves first, so the report has the beat just typed.
                     Assert.Equal("The vault key arrives.", fromBoard().DataSource.Tables("tblScreenPlay").Rows(0)("Beat4"))
                     Assert.Equal("Heist", fromSheet().DataSource.Tables("tblScreenPlay").Rows(0)("Title"))
                 End Using
             End Sub)
    End Sub

    <Fact>
    Public Sub SceneCardsPrintInEachLayoutWithoutLitterBoxCards()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 ' Kept to check that the setup row reaches the paper layout's subreport under
                 ' this card.
                 Dim nOpening = Card(oBoard, "Opening Image").SceneCardID
                 Dim t = oBoard.mdsScreenPlay.Tables("tblSceneCard")
                 ' Takes the Debate card off the board by clearing OnBoard, so only 14 of the 15
                 ' beat cards stay on it.
                 t.Select("SceneCardID = " & Card(oBoard, "Debate").SceneCardID).Single()("OnBoard") = False
                 ' One setup and no payoff for the Opening Image card, so the paper layout's
                 ' subreports should hold exactly one setup row and an empty payoff table.
                 Dim rSetup = oBoard.mdsScreenPlay.Tables("tblSceneSetup").NewRow
                 rSetup("SceneSetupID") = 1
                 rSetup("SceneCardID") = nOpening
                 rSetup("Setup") = "The locket"
                 oBoard.mdsScreenPlay.Tables("tblSceneSetup").Rows.Add(rSetup)
                 ' Keys are names of controls on frmPrintOptions, each mapped to the report class
                 ' expected for that layout.
                 Dim layouts As New Dictionary(Of String, Type) From {
                     {"picPaper", GetType(rptSceneCardList)}, {"picAvery", GetType(rptAverySceneCards)},
                     {"picCards", GetType(rptIndividualSceneCards)}, {"picBusinessCards", GetType(rptBusinessCards)},
                     {"pic3x5", GetType(rptIndividual3x5Cards)}}
                 For Each oLayout In layouts
                     ' A new driver per layout gives each pass its own step queue for the options
                     ' dialog and the viewer.
                     Using d As New DialogDriver
                         d.On(Of frmPrintOptions)(Sub(f)
                                                      ' Every layout goes through picPaper_Click, with the
                                                      ' control found by the key's name passed as the
                                                      ' sender.
                                                      Run(f, "picPaper_Click", f.Controls.Find(oLayout.Key, True).Single, EventArgs.Empty)
                                                      f.OK_Button.PerformClick()
                                                  End Sub)
                         Dim report = CatchReport(d)
                         Run(oBoard, "mnuRSceneCardList_Click", Nothing, EventArgs.Empty)
                         Assert.IsType(oLayout.Value, report())
                         ' 15 cards made, minus the Debate card taken off the board, gives 14.
                         Assert.Equal(14, report().DataSource.Tables("tblSceneCard").Select().Length)
                         If oLayout.Key = "picPaper" Then
                             Dim rRow = report().Subreports("rptSetups.rpt").DataSource.Tables("SetupsForSceneReport").Rows.Cast(Of DataRow).Single
                             Assert.Equal("The locket", rRow("Setup"))
                             Assert.Equal(nOpening, CInt(rRow("SceneCardID")))
                             Assert.Equal(0, report().Subreports("rptPayoffs.rpt").DataSource.Tables("PayoffsForSceneReport").Rows.Count)
                         End If
                     End Using
                 Next
             End Sub)
    End Sub

    <Fact>
    Public Sub CancelledPrintOptionsShowNoReport()
        OnUi(Sub()
                 NewDataFolder()
                 Dim oBoard = NewScreenplay("Heist")
                 Using d As New DialogDriver
                     d.On(Of frmPrintOptions)(Sub(f) f.Cancel_Button.PerformClick())
                     Run(oBoard, "mnuRSceneCardList_Click", Nothing, EventArgs.Empty)
                     ' Zero pending shows the options dialog did appear and was cancelled.
                     Assert.Equal(0, d.Pending)
                 End Using
                 Assert.Empty(Application.OpenForms.OfType(Of frmReportViewer))
             End Sub)
    End Sub
End Class
