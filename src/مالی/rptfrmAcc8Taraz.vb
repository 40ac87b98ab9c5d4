Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAcc8Taraz). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAcc8Taraz
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "تراز هشت ستونی"
    End Sub

End Class
End Namespace
