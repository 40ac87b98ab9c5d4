Namespace الماس.سیستمی
''' <summary>
''' Screen opened inside the main window by clsOpenSYS. Its own work is not part of this program: it
''' opens empty, titled with its menu entry.
''' </summary>
Public Class sysPhoneBook
    Inherits clsForm

    Public Sub New()
        Me.Text = "دفتر تلفن"
    End Sub

End Class
End Namespace
