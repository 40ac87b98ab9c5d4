Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrAmarSanads). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrAmarSanads
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "آمار اسناد انبار"
    End Sub

End Class
End Namespace
