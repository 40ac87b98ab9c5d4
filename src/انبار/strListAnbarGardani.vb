Namespace الماس.انبار
''' <summary>
''' Screen opened inside the main window by the dispatchers; frmName tells which menu entry opened
''' it, and the title follows it. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class strListAnbarGardani
    Inherits clsForm

    Public Enum frmName
        Sabt
        rptListAnbar
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.Sabt ' clsOpenSTR, INVENTORY_FORM
                Me.Text = "انبارگردانی"
            Case frmName.rptListAnbar ' clsOpenMIS
                Me.Text = "گزارش موجودی هر کالا در انبارها"
        End Select
    End Sub

End Class
End Namespace
