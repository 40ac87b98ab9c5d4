Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Screen opened inside the main window by clsOpenEmp ("frmKarkrd2"). Its own work is not part of
''' this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class empKarkrd2
    Inherits clsForm

    Public Sub New()
        Me.Text = "کارکرد ماهانه"
    End Sub

End Class
End Namespace
