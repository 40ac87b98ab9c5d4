Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccViewHsb). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccViewHsb
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "مشاهده حساب"
    End Sub

End Class
End Namespace
