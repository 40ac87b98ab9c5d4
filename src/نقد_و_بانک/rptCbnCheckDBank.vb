Namespace الماس.نقد_و_بانک
''' <summary>
''' Report of cbnCheckDP.OpenReport (cheque voucher print). The Crystal Reports stand-in prints it
''' under this class name.
''' </summary>
Public Class rptCbnCheckDBank
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument
End Class
End Namespace
