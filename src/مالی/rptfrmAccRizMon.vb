Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccRizMon). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccRizMon
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "ریز معین"
    End Sub

End Class
End Namespace
