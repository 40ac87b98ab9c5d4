Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptFomatedNewspaper). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccNewsKol
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "دفتر روزنامه کل"
    End Sub

End Class
End Namespace
