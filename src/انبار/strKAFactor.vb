Namespace الماس.انبار
''' <summary>
''' Screen opened inside the main window by clsOpenSTR. Its own work is not part of this program: it
''' opens empty, titled with its menu entry.
''' </summary>
Public Class strKAFactor
    Inherits clsForm

    Public Sub New()
        Me.Text = "فهرست فاکتور ها"
    End Sub

End Class
End Namespace
