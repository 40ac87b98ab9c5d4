Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccMande). Its own work is not part of this program:
''' it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccMande
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "مانده حساب ها"
    End Sub

End Class
End Namespace
