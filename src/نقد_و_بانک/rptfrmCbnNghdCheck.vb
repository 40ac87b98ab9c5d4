Namespace الماس.نقد_و_بانک
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.bankCheckNaqd). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmCbnNghdCheck
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "چک های نقد شده"
    End Sub

End Class
End Namespace
