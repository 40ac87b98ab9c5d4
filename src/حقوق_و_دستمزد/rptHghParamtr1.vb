Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Dialog shown by clsOpenEmp; frmName tells which menu entry opened it, and the title follows it.
''' Its own work is not part of this program: it opens empty.
''' </summary>
Public Class rptHghParamtr1
    Inherits System.Windows.Forms.Form

    Public Enum frmName
        eKarkrd
        eFiled
        eMaliat
        eMahianegin
        eMaghama
        eMaliat_paye
        eMazaya
        eMoavagh
        eParamtr4
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.eKarkrd ' rptKarkrd
                Me.Text = "گزارش کارکرد"
            Case frmName.eFiled ' rptFiled
                Me.Text = "گزارش پرونده حقوقی"
            Case frmName.eMaliat ' rptMaliat
                Me.Text = "گزارش مالیات"
            Case frmName.eMahianegin ' rptMaliat_Pay
                Me.Text = "مالیات ماهیانگین"
            Case frmName.eMaghama ' rptMaliat_Sal
                Me.Text = "مالیات سالانه"
            Case frmName.eMaliat_paye ' rptMaliatPaye
                Me.Text = "مالیات پایه"
            Case frmName.eMazaya ' rptMazaya
                Me.Text = "گزارش مزایا"
            Case frmName.eMoavagh ' rptMoavaghe
                Me.Text = "گزارش معوقه"
            Case frmName.eParamtr4 ' rptHghParamtr4
                Me.Text = "گزارش پارامترهای حقوق"
        End Select
    End Sub

End Class
End Namespace
