Namespace الماس
''' <summary>
''' Document kinds whose table and number column FromX/WhereX (accSanadConst) give.
''' </summary>
Public Enum Doc
    Sanad
End Enum
End Namespace
