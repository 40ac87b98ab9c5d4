Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccDiffTaraz). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccDiffTaraz
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "مقایسه تراز"
    End Sub

End Class
End Namespace
