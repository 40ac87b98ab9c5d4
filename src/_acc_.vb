Namespace الماس
''' <summary>
''' Columns of the accounting print settings (Prn_Msg.rowAcc) that the reports' signature lines
''' read: a flag and the text beside it.
''' </summary>
Public Class _acc_
    Public Const Manager As String = "Manager"
    Public Const Signer1 As String = "Signer1"
    Public Const Signer1V As String = "Signer1V"
    Public Const Signer2 As String = "Signer2"
    Public Const Signer2V As String = "Signer2V"
End Class
End Namespace
