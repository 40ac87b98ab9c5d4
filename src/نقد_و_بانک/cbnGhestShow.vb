Namespace الماس.نقد_و_بانک
''' <summary>
''' Screen opened inside the main window by clsOpenCBN. Its own work is not part of this program: it
''' opens empty, titled with its menu entry.
''' </summary>
Public Class cbnGhestShow
    Inherits clsForm

    Public Sub New()
        Me.Text = "نمایش اقساط"
    End Sub

End Class
End Namespace
