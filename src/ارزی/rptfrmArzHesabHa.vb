Namespace الماس.ارزی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptArzHesabHa). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmArzHesabHa
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "حساب های ارزی"
    End Sub

End Class
End Namespace
