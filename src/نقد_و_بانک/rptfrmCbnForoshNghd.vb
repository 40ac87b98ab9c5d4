Namespace الماس.نقد_و_بانک
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptForoshNaqdi). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmCbnForoshNghd
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "فروش نقدی"
    End Sub

End Class
End Namespace
