Namespace الماس.انبار
''' <summary>
''' Dialog shown by clsOpenSTR (Anbar List Rpt). Its own work is not part of this program: it opens
''' empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrAnbarList
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "لیست انبارگردانی"
    End Sub

End Class
End Namespace
