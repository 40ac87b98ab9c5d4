Namespace الماس.مالی
''' <summary>
''' Currency-rate kinds, shown by dlgAccArz and dlgAccArzKol (btnNew_Click), which pass Nothing
''' and set the title. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class dlgAccArzDefine
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal frm As accParamtr)
        Me.Text = "تعریف انواع نرخ ارز"
    End Sub

End Class
End Namespace
