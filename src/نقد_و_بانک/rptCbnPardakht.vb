Namespace الماس.نقد_و_بانک
''' <summary>
''' Report of cbnDP.OpenReport (payment print). The Crystal Reports stand-in prints it under this
''' class name.
''' </summary>
Public Class rptCbnPardakht
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument
End Class
End Namespace
