Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Dialog shown by clsOpenEmp; frmName tells which menu entry opened it, and the title follows it.
''' Its own work is not part of this program: it opens empty.
''' </summary>
Public Class rptEmpPersonly
    Inherits System.Windows.Forms.Form

    Public Enum frmName
        ePersonly
        eElhagh
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.ePersonly ' rptPersonly
                Me.Text = "گزارش مشخصات پرسنلی"
            Case frmName.eElhagh ' rptElhagh
                Me.Text = "گزارش الحاقیه"
        End Select
    End Sub

End Class
End Namespace
