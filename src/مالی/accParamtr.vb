Namespace الماس.مالی
''' <summary>
''' Screen opened inside the main window by the dispatchers; frmName tells which menu entry opened
''' it, and the title follows it. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class accParamtr
    Inherits clsForm

    Public Enum frmName
        frmSharh
        frmBank
        frmGrpHsb
        frmArz
        frmMrkz
        frmCompany
        frmDaftar
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.frmSharh ' clsOpenACC
                Me.Text = "مشخصات شرح سند"
            Case frmName.frmBank ' clsOpenACC
                Me.Text = "مشخصات حساب های بانکی سازمان"
            Case frmName.frmGrpHsb ' clsOpenACC
                Me.Text = "مشخصات گروه های حسابداری"
            Case frmName.frmArz ' clsOpenACC
                Me.Text = "مشخصات ارزها"
            Case frmName.frmMrkz ' clsOpenACC
                Me.Text = "مشخصات مراکز هزینه"
            Case frmName.frmCompany ' clsOpenSYS
                Me.Text = "اطلاعات شرکت"
            Case frmName.frmDaftar ' clsOpenSYS
                Me.Text = "دفترچه نمايندگي شرکتها"
        End Select
    End Sub

End Class
End Namespace
