Namespace الماس
''' <summary>
''' Captions misPrsnKalaPriod gives its window and filter box in each of its modes.
''' </summary>
Public Class UI_Labels
    Public Const KardexReportK As String = "کاردکس کالا"
    Public Const KardexReportMali As String = "کاردکس حساب"
    Public Const Filter As String = "<<فیلتر گزارش>>"
    Public Const Person As String = "<<مشخصات شخص>>"
End Class
End Namespace
