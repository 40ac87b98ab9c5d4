Namespace الماس.مالی
''' <summary>
''' Dialog shown by clsOpenACC ("GetAccStatus"). Its own work is not part of this program: it opens
''' empty, titled with its menu entry.
''' </summary>
Public Class dlgAccStatus
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "صورتهای مالی"
    End Sub

End Class
End Namespace
