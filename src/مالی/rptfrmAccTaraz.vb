Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccTaraz). Its own work is not part of this program:
''' it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccTaraz
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "تراز"
    End Sub

End Class
End Namespace
