Namespace الماس
''' <summary>
''' Print-settings columns (BaseDB.dbo.Prn_Msg) read through Prn_Msg.rowStr by name.
''' </summary>
Public NotInheritable Class Setting
    ''' <summary>A looked-up sale price may not be changed on the invoice.</summary>
    Public Const C_Mab As String = "C_Mab"
End Class
End Namespace
