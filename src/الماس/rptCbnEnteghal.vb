Namespace الماس
''' <summary>
''' Report of cbnEnteghal.OpenReport (transfer print). The Crystal Reports stand-in prints it under
''' this class name.
''' </summary>
Public Class rptCbnEnteghal
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument
End Class
End Namespace
