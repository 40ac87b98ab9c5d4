Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccAmarChecksPrsn). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccAmarChecksPrsn
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "آمار چک های اشخاص"
    End Sub

End Class
End Namespace
