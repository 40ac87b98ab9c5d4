Namespace الماس.سیستمی
''' <summary>
''' Screen opened inside the main window by clsOpenSYS. Its own work is not part of this program: it
''' opens empty, titled with its menu entry.
''' </summary>
Public Class sysUserAccess
    Inherits clsForm

    Public Sub New()
        Me.Text = "دسترسی کاربران"
    End Sub

End Class
End Namespace
