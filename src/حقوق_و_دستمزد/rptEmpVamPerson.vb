Namespace الماس.حقوق_و_دستمزد
''' <summary>
''' Dialog shown by clsOpenEmp ("rptVamPerson"). Its own work is not part of this program: it opens
''' empty, titled with its menu entry.
''' </summary>
Public Class rptEmpVamPerson
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "گزارش وام پرسنل"
    End Sub

End Class
End Namespace
