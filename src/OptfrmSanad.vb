Namespace الماس
''' <summary>
''' Column of the accounting print-settings row Prn_Msg.rowAcc (BaseDB.dbo.Prn_Msg) that accSanad
''' reads as an option.
''' </summary>
Public NotInheritable Class OptfrmSanad
    ''' <summary>On a save, add the voucher's cheques to the year's cheque list.</summary>
    Public Const A_AddChek As String = "A_AddChek"
End Class
End Namespace
