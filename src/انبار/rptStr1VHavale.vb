Namespace الماس.انبار
''' <summary>
''' Report of strFactor.OpenReportHavale (warehouse-slip print). The Crystal Reports stand-in prints
''' it under this class name.
''' </summary>
Public Class rptStr1VHavale
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument
End Class
End Namespace
