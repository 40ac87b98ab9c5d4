Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms (Enter.rptAccKolMonTaf passes "1"). Its own work is not part
''' of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccKolMonTaf
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal rpt As String)
        Me.Text = "کل، معین و تفصیلی"
    End Sub

End Class
End Namespace
