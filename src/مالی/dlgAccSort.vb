Namespace الماس.مالی
''' <summary>
''' Dialog shown by clsOpenACC ("SortAccDocument"). Its own work is not part of this program: it
''' opens empty, titled with its menu entry.
''' </summary>
Public Class dlgAccSort
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "مرتب سازي اسناد مالی"
    End Sub

End Class
End Namespace
