' The screens declare this picker unqualified from namespace الماس (most of them without
' importing Class_Library), so it lives there; cbnCheckDP names it Class_Library.dlgAccMenuAcc,
' which is the same picker (below).
Namespace الماس
''' <summary>
''' Picker of account codes, dropped under the control passed in: the accounts (ACCOUNT) or the
''' tafsili accounts (tafzil) whose codes start with code ("" for all) and, when codeLength is
''' above 0, are that long; the pick comes back in returnCode/returnTitle when Closed is raised.
''' </summary>
Public Class dlgAccMenuAcc
    Inherits Class_Library.dlgAccMenuBase

    Public Enum BankName
        Onvan
        OnvanHsb
    End Enum

    ''' <summary>The accounts under code (a parent account code, "" for all).</summary>
    Public Sub New(ByVal code As String, ByVal parent As Object)
        Me.New(BankName.OnvanHsb, code, 0, parent)
    End Sub

    Public Sub New(ByVal kind As BankName, ByVal code As String, ByVal codeLength As Integer, ByVal parent As Object)
        MyBase.New()
        Dim selectText As String
        If kind = BankName.Onvan Then
            selectText = "SELECT code_tafzil, title_tafzil FROM tafzil"
        Else
            selectText = "SELECT ACC_CODE, ACC_TITLE FROM ACCOUNT"
        End If
        ShowList(clsGeneralModule.DBYear, selectText, code, codeLength, parent)
    End Sub

End Class
End Namespace

Namespace Class_Library
''' <summary>
''' The account picker under the library's name (cbnCheckDP uses it so): the same as
''' الماس.dlgAccMenuAcc.
''' </summary>
Public Class dlgAccMenuAcc
    Inherits Global.الماس.dlgAccMenuAcc

    Public Sub New(ByVal code As String, ByVal parent As Object)
        MyBase.New(code, parent)
    End Sub

    Public Sub New(ByVal kind As Global.الماس.dlgAccMenuAcc.BankName, ByVal code As String, ByVal codeLength As Integer, ByVal parent As Object)
        MyBase.New(kind, code, codeLength, parent)
    End Sub

End Class
End Namespace
