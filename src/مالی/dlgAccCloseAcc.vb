Namespace الماس.مالی
''' <summary>
''' Dialog shown by clsOpenACC ("CloseAccount"). Its own work is not part of this program: it opens
''' empty, titled with its menu entry.
''' </summary>
Public Class dlgAccCloseAcc
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "بستن سال مالی"
    End Sub

End Class
End Namespace
