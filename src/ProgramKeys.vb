Namespace الماس
''' <summary>
''' Registry section and key (under ProgramRegEdit) of the invoice's percent switch; NewSanad
''' reads it back as GetSetting(ProgramRegEdit, "AutoSal", "ShowDarsad").
''' </summary>
Public Module ProgramKeys
    Public Const SubKeyPrg As String = "AutoSal"
    Public Const Key_Darsad As String = "ShowDarsad"
End Module
End Namespace
