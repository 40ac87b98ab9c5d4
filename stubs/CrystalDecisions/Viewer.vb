' Stand-in for Crystal Reports for .NET, CrystalDecisions.Windows.Forms.CrystalReportViewer (the report viewer): a plain control that shows nothing; its print writes the report as text like ReportDocument.PrintToPrinter.
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Global.System.Windows.Forms.Control

        ''' <summary>The report shown; a ReportDocument, or anything else (then printing writes nothing).</summary>
        Public Property ReportSource() As Object
        Public Property ActiveViewIndex() As Integer
        Public Property BorderStyle() As Global.System.Windows.Forms.BorderStyle
        Public Property DisplayGroupTree() As Boolean
        Public Property ShowCloseButton() As Boolean
        Public Property ShowExportButton() As Boolean
        Public Property ShowGroupTreeButton() As Boolean
        Public Property ShowPrintButton() As Boolean
        Public Property ShowRefreshButton() As Boolean

        Public Sub PrintReport()
            Dim report As ReportDocument = TryCast(ReportSource, ReportDocument)
            If report IsNot Nothing Then report.WriteOut("PrintReport")
        End Sub

        Public Sub Zoom(ByVal zoomLevel As Integer)
        End Sub
    End Class

End Namespace
