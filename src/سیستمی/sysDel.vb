Namespace الماس.سیستمی
''' <summary>
''' Dialog shown by clsOpenSYS. Its own work is not part of this program: it opens empty, titled
''' with its menu entry.
''' </summary>
Public Class sysDel
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "حذف اطلاعات"
    End Sub

End Class
End Namespace
