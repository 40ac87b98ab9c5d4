Namespace الماس
''' <summary>
''' Names the cheque list (accChecksShow) uses without a class: its delete question, help topic and
''' the row filters of its status combo (cmdStatus: 1 cheques dated within the fiscal year, 2 the
''' others).
''' </summary>
Public Module accChecksShowConst
    Public Function Question_DelSanad(ByVal s_sanad As String) As String
        Return clsMessages.Question_DelSanad(s_sanad)
    End Function
    Public Const HelpLook As String = "Acc_Checks.htm"
    Public ReadOnly Property FilterYear() As String
        Get
            Return "cSanadDate >= '" & sysLogin.DateF & "' AND cSanadDate <= '" & sysLogin.DateE & "'"
        End Get
    End Property
    Public ReadOnly Property FilterYear2() As String
        Get
            Return "cSanadDate < '" & sysLogin.DateF & "' OR cSanadDate > '" & sysLogin.DateE & "'"
        End Get
    End Property
End Module
End Namespace
