Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccNewsPaper). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccNewsPaper
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "دفتر روزنامه"
    End Sub

End Class
End Namespace
