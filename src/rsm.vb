Namespace الماس
''' <summary>
''' Texts accSanad takes by key (accSanad.ShortcutsPrintDelete.vb): messages, the print's SQL and report parameter
''' names, and the names of sp_DelSanad's parameters as cmdDelSanad declares them.
''' </summary>
Public NotInheritable Class rsm

    Private Sub New()
    End Sub

    Public Shared Function GetString(ByVal name As String) As String
        Select Case name
            ' messages and titles
            Case "str345" : Return "خطا"
            Case "str543" : Return clsMessages.NotAllow_DEL
            Case "str545" : Return clsMessages.NotAllow_LIST
            Case "str589" : Return "!سند در اسناد دیگر به کار رفته است، نمی توان آن را حذف نمود"
            Case "str570" : Return "چاپ سند حسابداری"
            ' print: the voucher's data (header, then lines; "Mng_" before the number asks for the
            ' manager's layout), and what the viewer runs after printing
            Case "str578" : Return "EXEC sp_rptAccSanad "
            Case "str584" : Return "UPDATE Sanad SET Printed = 1 WHERE NSanad = "
            ' parameters of rptAccSanad / rptAccSanadMon
            Case "str591" : Return "K_Float"
            Case "str580" : Return "MngSanad"
            Case "str581" : Return "NSanad"
            Case "str582" : Return "No"
            Case "str583" : Return "Date"
            Case "str558" : Return "CompanyName"
            Case "str560" : Return "Signer1"
            Case "str561" : Return "Signer2"
            ' sp_DelSanad (cmdDelSanad): voucher, fiscal year, daftar, user
            Case "str585" : Return "شماره_گزارش"
            Case "str586" : Return "unitcode"
            Case "str587" : Return "Status"
            Case "str588" : Return "شماره_سند"
        End Select
        Return ""
    End Function

End Class
End Namespace
