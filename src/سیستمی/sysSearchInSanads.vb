Namespace الماس.سیستمی
''' <summary>
''' Screen opened inside the main window by sysMain.OpenForms (Enter.accSearchDocumentSharh). Its
''' own work is not part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class sysSearchInSanads
    Inherits clsForm

    Public Sub New()
        Me.Text = "جستجو در شرح اسناد"
    End Sub

End Class
End Namespace
