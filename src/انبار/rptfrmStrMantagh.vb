Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrMantagh). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrMantagh
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "گزارش مناطق"
    End Sub

End Class
End Namespace
