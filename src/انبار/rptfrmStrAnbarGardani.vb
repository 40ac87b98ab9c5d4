Namespace الماس.انبار
''' <summary>
''' Dialog shown by clsOpenSTR (CRR_INVENTORY_FORM). Its own work is not part of this program: it
''' opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmStrAnbarGardani
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Me.Text = "گزارش انبارگردانی"
    End Sub

End Class
End Namespace
