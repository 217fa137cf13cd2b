' Stand-in for the Crystal Reports engine and viewer (CrystalDecisions.*), a report renderer that
' can't be had here. It keeps the data a report is given and the viewer shows that data plainly in
' a grid; it lays out and prints nothing.

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private ReadOnly mSubreports As New Collections.Generic.Dictionary(Of String, ReportDocument)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>The data the report was last given.</summary>
        Public Property DataSource As DataSet

        Public Sub SetDataSource(ByVal dataSet As DataSet)
            DataSource = dataSet
        End Sub

        ''' <summary>A subreport by its file name, made on first use.</summary>
        Public ReadOnly Property Subreports(ByVal name As String) As ReportDocument
            Get
                If Not mSubreports.ContainsKey(name) Then mSubreports(name) = New ReportDocument
                Return mSubreports(name)
            End Get
        End Property
    End Class

    Public Class ReportClass
        Inherits ReportDocument
    End Class

End Namespace

Namespace CrystalDecisions.Windows.Forms

    ''' <summary>Shows the tables of its report's data in a grid.</summary>
    Public Class CrystalReportViewer
        Inherits System.Windows.Forms.UserControl

        Private ReadOnly mGrid As New System.Windows.Forms.DataGrid With {.Dock = System.Windows.Forms.DockStyle.Fill, .ReadOnly = True}
        Private mReportSource As Object

        Public Sub New()
            Controls.Add(mGrid)
        End Sub

        Public Property DisplayGroupTree As Boolean = True
        Public Property ShowGroupTreeButton As Boolean = True
        Public Property ActiveViewIndex As Integer

        Public Property ReportSource As Object
            Get
                Return mReportSource
            End Get
            Set(ByVal value As Object)
                mReportSource = value
                Dim oReport As CrystalReports.Engine.ReportDocument = TryCast(value, CrystalReports.Engine.ReportDocument)
                mGrid.DataSource = If(oReport Is Nothing, Nothing, oReport.DataSource)
            End Set
        End Property
    End Class

End Namespace
