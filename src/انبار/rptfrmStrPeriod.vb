Namespace الماس.انبار
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptStrPeriod). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrPeriod
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "گزارش دوره ای انبار"
    End Sub

End Class
End Namespace
