Namespace الماس.مدیریت
''' <summary>
''' Screen opened inside the main window by sysMain.OpenForms (Enter.MISDay). Its own work is not
''' part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class misDay
    Inherits clsForm

    Public Sub New()
        Me.Text = "گزارش روزانه"
    End Sub

End Class
End Namespace
