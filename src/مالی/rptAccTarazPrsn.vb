Namespace الماس.مالی
''' <summary>
''' Report of misTarazPrsn.OpenReport (trial balance of persons). The Crystal Reports stand-in
''' prints it under this class name.
''' </summary>
Public Class rptAccTarazPrsn
    Inherits CrystalDecisions.CrystalReports.Engine.ReportDocument
End Class
End Namespace
