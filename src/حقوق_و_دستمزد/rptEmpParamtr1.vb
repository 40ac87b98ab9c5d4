Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Dialog shown by clsOpenEmp; frmName tells which menu entry opened it, and the title follows it.
''' Its own work is not part of this program: it opens empty.
''' </summary>
Public Class rptEmpParamtr1
    Inherits System.Windows.Forms.Form

    Public Enum frmName
        eHokm
    End Enum

    Public Sub New(ByVal frm As frmName)
        Me.Text = "گزارش احکام"
    End Sub

End Class
End Namespace
