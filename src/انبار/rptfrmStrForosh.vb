Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrForoshSarmayegozar). Its own work is not part of
''' this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrForosh
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "فروش سرمایه گذار"
    End Sub

End Class
End Namespace
