Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrForoosh). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrAmarForoosh
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "آمار فروش"
    End Sub

End Class
End Namespace
