Namespace الماس.نقد_و_بانک
''' <summary>
''' Report of cbnKhadamat.OpenReport (services print). The Crystal Reports stand-in prints it under
''' this class name.
''' </summary>
Public Class rptCbnKhadamat
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument
End Class
End Namespace
