Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Dialog shown by clsOpenEmp ("Morkhasy"). Its own work is not part of this program: it opens
''' empty, titled with its menu entry.
''' </summary>
Public Class dlgEmpHghMorkhasy
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "مرخصی"
    End Sub

End Class
End Namespace
