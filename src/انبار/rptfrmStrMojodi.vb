Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrMojodi). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrMojodi
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "موجودی انبار"
    End Sub

End Class
End Namespace
