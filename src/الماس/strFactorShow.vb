Namespace الماس
''' <summary>
''' Screen opened inside the main window by clsOpenSTR: the invoices ("فاکتور فی زمان"), or with
''' Riz True the detailed list. The dispatchers call the btnRefresh_Click it takes from clsForm.
''' Its own work is not part of this program: it opens empty.
''' </summary>
Public Class strFactorShow
    Inherits clsForm

    Public Sub New(ByVal Main As Form, Optional ByVal Riz As Boolean = False)
        Me.Text = If(Riz, "فاکتور فی زمان ریز", "فاکتور فی زمان")
    End Sub

End Class
End Namespace
