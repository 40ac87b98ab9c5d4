Namespace الماس.مدیریت
''' <summary>
''' Screen opened inside the main window by sysMain.OpenForms (Enter.misCheckMange). Its own work is
''' not part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class misManageCheck
    Inherits clsForm

    Public Sub New()
        Me.Text = "مدیریت چک ها"
    End Sub

End Class
End Namespace
