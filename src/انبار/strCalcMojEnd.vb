Namespace الماس.انبار
''' <summary>
''' Screen opened inside the main window by clsOpenSTR (field and Closing only). Its own work is not
''' part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class strCalcMojEnd
    Inherits clsForm

    Public Sub New()
        Me.Text = "محاسبه موجودی پایان دوره"
    End Sub

End Class
End Namespace
