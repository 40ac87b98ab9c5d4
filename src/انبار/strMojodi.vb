Namespace الماس.انبار
''' <summary>
''' Screen opened inside the main window by clsOpenSTR. Its own work is not part of this program: it
''' opens empty, titled with its menu entry.
''' </summary>
Public Class strMojodi
    Inherits clsForm

    Public Sub New()
        Me.Text = "موجودي فزيکي"
    End Sub

End Class
End Namespace
