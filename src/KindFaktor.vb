Namespace الماس
''' <summary>
''' Tbl_Factor.KindFactor: a rial invoice or a currency invoice (strFactor.OpenReport1).
''' </summary>
Public Enum KindFaktor
    Factor = 1
    Arz = 2
End Enum
End Namespace
