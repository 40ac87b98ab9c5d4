Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccSarfasl passes "1"). Its own work is not part of
''' this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccSarfasl
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal rpt As String)
        Me.Text = "لیست سرفصل ها"
    End Sub

End Class
End Namespace
