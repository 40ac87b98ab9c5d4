Namespace الماس.مدیریت
''' <summary>
''' Screen opened inside the main window by clsOpenMIS and sysMain's start-up for a master manager.
''' Its own work is not part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class misReminder
    Inherits clsForm

    Public Sub New()
        Me.Text = "زمانبندی"
    End Sub

End Class
End Namespace
