Imports System.Data.SqlClient

' The screens declare this picker unqualified from namespace الماس (most of them without
' importing Class_Library), so it lives there.
Namespace الماس
''' <summary>
''' Picker of the codes of one kind (customers, warehouses, centres, groups, commission accounts,
''' standard descriptions), dropped under the control passed in. It lists the codes starting with
''' code ("" for all) and, when codeLength is above 0, of that length; the pick comes back in
''' returnCode/returnTitle when Closed is raised.
''' </summary>
Public Class dlgAccMenuCode
    Inherits Class_Library.dlgAccMenuBase

    Public Enum BankName
        Moshtari
        Moshtari2
        MshtriForosh
        MshtriKhrid
        Anbar
        Markaz
        GrpMoshtari
        Porsnt
        Sharh
    End Enum

    Public Sub New(ByVal kind As BankName, ByVal code As String, ByVal codeLength As Integer, ByVal parent As Object)
        MyBase.New()
        Dim connection As SqlConnection = clsGeneralModule.DBYear
        Dim selectText As String
        Select Case kind
            Case BankName.Moshtari
                selectText = "SELECT Cus_Code, Cus_Name FROM Customer"
            Case BankName.Moshtari2, BankName.MshtriForosh, BankName.MshtriKhrid
                ' The invoice's customer account, as strFactor looks it up (Account.Sanadcode).
                selectText = "SELECT Sanadcode, Sanadname FROM Account"
            Case BankName.Anbar
                selectText = "SELECT Accounts_Profile.Code, Accounts_Profile.Name FROM Accounts_Profile " & _
                             "JOIN Accounts_Descriptions ON Accounts_Profile.Kol = Accounts_Descriptions.Kol WHERE IsActive = 1"
            Case BankName.Markaz
                connection = clsGeneralModule.DBBase
                selectText = "SELECT Code, Name1 FROM Mehal WHERE Is_Active = 1"
            Case BankName.GrpMoshtari
                selectText = "SELECT code, name FROM accGroupPrsn"
            Case BankName.Porsnt
                selectText = "SELECT Code, Name FROM porsant_kol"
            Case Else
                ' The standard voucher descriptions (accParamtr frmSharh).
                selectText = "SELECT Code, Title FROM Sharh"
        End Select
        ShowList(connection, selectText, code, codeLength, parent)
    End Sub

End Class
End Namespace
