Namespace الماس.سیستمی
''' <summary>
''' Dialog shown by clsOpenSYS. Its own work is not part of this program: it opens empty, titled
''' with its menu entry.
''' </summary>
Public Class sysAbout
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "درباره برنامه"
    End Sub

End Class
End Namespace
