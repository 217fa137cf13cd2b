' The program's reports: each binds to the data the board gives it and is shown by frmReportViewer.
Public Class rptBeatSheet
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class

Public Class rptSceneCardList
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class

Public Class rptAverySceneCards
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class

Public Class rptIndividualSceneCards
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class

Public Class rptBusinessCards
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class

Public Class rptIndividual3x5Cards
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass
End Class
