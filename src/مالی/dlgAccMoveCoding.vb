Namespace الماس.مالی
''' <summary>
''' Dialog shown by clsOpenACC ("ComingAcc"). Its own work is not part of this program: it opens
''' empty, titled with its menu entry.
''' </summary>
Public Class dlgAccMoveCoding
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "آوردن"
    End Sub

End Class
End Namespace
