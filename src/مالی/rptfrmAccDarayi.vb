Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccDaraii passes 1). Its own work is not part of
''' this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccDarayi
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal kind As Integer)
        Me.Text = "گزارش دارایی"
    End Sub

End Class
End Namespace
