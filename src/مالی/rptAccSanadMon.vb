Namespace الماس.مالی
''' <summary>
''' Report of accSanad.OpenReport (voucher print). The Crystal Reports stand-in prints it under this
''' class name.
''' </summary>
Public Class rptAccSanadMon
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument
End Class
End Namespace
