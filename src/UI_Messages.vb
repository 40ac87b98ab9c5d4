Namespace الماس
''' <summary>
''' Warnings misPrsnKalaPriod shows when the code box of its mode is empty.
''' </summary>
Public Class UI_Messages
    Public Const EnterPersonnelCode As String = clsMessages.ENTER_CODE_MOSHTARI
    Public Const EnterKalaCode As String = clsMessages.ENTER_CODE_KALA
    Public Const EnterAccCode As String = clsMessages.ENTER_CODE_ACC
End Class
End Namespace
