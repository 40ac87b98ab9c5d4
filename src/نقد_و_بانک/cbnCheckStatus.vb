Namespace الماس.نقد_و_بانک
''' <summary>
''' Screen opened inside the main window by clsOpenCBN (Check Status Form). Its own work is not part
''' of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class cbnCheckStatus
    Inherits clsForm

    Public Sub New()
        Me.Text = "وضعیت چک ها"
    End Sub

End Class
End Namespace
