Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Screen opened inside the main window by clsOpenEmp ("frmHokm"). Its own work is not part of this
''' program: it opens empty, titled with its menu entry.
''' </summary>
Public Class empHokm
    Inherits clsForm

    Public Sub New()
        Me.Text = "احکام"
    End Sub

End Class
End Namespace
