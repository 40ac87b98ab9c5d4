Namespace الماس.مالی
''' <summary>
''' Dialog shown by clsOpenACC ("SaveAccStatus"). Its own work is not part of this program: it opens
''' empty, titled with its menu entry.
''' </summary>
Public Class dlgAccSabt
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "ثبت وضعيت مالي"
    End Sub

End Class
End Namespace
