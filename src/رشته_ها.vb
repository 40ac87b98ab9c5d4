Namespace الماس
''' <summary>
''' Names misTarazPrsn gives its trial-balance table and that table's code column (the column
''' dbo.fnTrazPrsnAna returns and the grid's colCode maps).
''' </summary>
Public Module رشته_ها
    Public Const رشته_تراز_آزمایشی As String = "TrzPrsn"
    Public Const رشته_کد As String = "Code"
End Module
End Namespace
