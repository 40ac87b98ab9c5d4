Namespace الماس
''' <summary>
''' Titles of the money unit and its sub-unit, printed when no currency is chosen for printing.
''' </summary>
Public NotInheritable Class UVahed
    Public Const Riyal_Title As String = "ریال"
    Public Const Dinar_Title As String = "دینار"
End Class
End Namespace
