Namespace الماس.مالی
''' <summary>
''' Dialog shown by clsOpenACC ("FirstSanad"). Its own work is not part of this program: it opens
''' empty, titled with its menu entry.
''' </summary>
Public Class dlgAccFirstSanad
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "سند افتتاحیه"
    End Sub

End Class
End Namespace
