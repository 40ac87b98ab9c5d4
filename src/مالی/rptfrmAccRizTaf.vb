Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccRizTaf). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccRizTaf
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "ریز تفصیلی"
    End Sub

End Class
End Namespace
