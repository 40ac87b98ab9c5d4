Namespace الماس.انبار
''' <summary>
''' Report of strFactor.OpenReport/OpenReport1 (invoice print). The Crystal Reports stand-in prints
''' it under this class name.
''' </summary>
Public Class rptStr1VEstandard
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument
End Class
End Namespace
