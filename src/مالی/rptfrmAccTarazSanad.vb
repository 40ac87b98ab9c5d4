Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptNesbatTaraz). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccTarazSanad
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "نسبت های تراز"
    End Sub

End Class
End Namespace
