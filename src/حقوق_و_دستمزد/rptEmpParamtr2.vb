Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Dialog shown by clsOpenEmp; frmName tells which menu entry opened it, and the title follows it.
''' Its own work is not part of this program: it opens empty.
''' </summary>
Public Class rptEmpParamtr2
    Inherits System.Windows.Forms.Form

    Public Enum frmName
        eFacktor
        ePayment
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.eFacktor ' rptFacktor
                Me.Text = "گزارش فاکتور"
            Case frmName.ePayment ' rptPayment
                Me.Text = "گزارش پرداخت"
        End Select
    End Sub

End Class
End Namespace
