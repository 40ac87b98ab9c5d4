Namespace IRAN_SYSTEM
''' <summary>
''' Captions of the code box of misPrsnKalaPriod (which imports this namespace) in goods and
''' account mode.
''' </summary>
Public Module Captions
    Public Const NoK As String = "کد کالا"
    Public Const NoM As String = "کد حساب"
End Module
End Namespace
