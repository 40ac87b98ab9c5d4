Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccPriodSanad). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmPriodSanad
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "اسناد دوره ای"
    End Sub

End Class
End Namespace
