Namespace الماس.مدیریت
''' <summary>
''' Screen opened inside the main window by clsOpenMIS; frmName tells which menu entry opened it,
''' and the title follows it. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class misChartDiffDate
    Inherits clsForm

    Public Enum frmName
        frmDatePanel
        frmKharidForosh
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.frmDatePanel
                Me.Text = "نمودار مقایسه مبلغ خرید و فروش هر فاکتور"
            Case frmName.frmKharidForosh
                Me.Text = "نمودار مقایسه خرید و فروش"
        End Select
    End Sub

End Class
End Namespace
