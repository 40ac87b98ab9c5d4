Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Screen opened inside the main window by clsOpenEmp ("frmVamPerson"). Its own work is not part of
''' this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class empVamPerson
    Inherits clsForm

    Public Sub New()
        Me.Text = "وام پرسنل"
    End Sub

End Class
End Namespace
