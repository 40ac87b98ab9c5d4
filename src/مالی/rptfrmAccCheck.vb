Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccCheck). Its own work is not part of this program:
''' it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccCheck
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "گزارش چک ها"
    End Sub

End Class
End Namespace
