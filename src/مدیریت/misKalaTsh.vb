Namespace الماس.مدیریت
''' <summary>
''' Screen opened inside the main window by clsOpenMIS. Its own work is not part of this program: it
''' opens empty, titled with its menu entry.
''' </summary>
Public Class misKalaTsh
    Inherits clsForm

    Public Sub New()
        Me.Text = "گزارش کالای تشابه"
    End Sub

End Class
End Namespace
