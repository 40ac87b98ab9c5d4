Namespace الماس.نقد_و_بانک
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptCbnVam passes 0). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmCbnVam
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal frm As Integer)
        Me.Text = "گزارش وام"
    End Sub

End Class
End Namespace
