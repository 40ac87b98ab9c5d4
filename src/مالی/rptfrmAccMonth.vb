Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccMonth). Its own work is not part of this program:
''' it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccMonth
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "گزارش ماهانه"
    End Sub

End Class
End Namespace
