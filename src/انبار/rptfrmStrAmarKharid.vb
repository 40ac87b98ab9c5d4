Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrKharid). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrAmarKharid
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "آمار خرید"
    End Sub

End Class
End Namespace
