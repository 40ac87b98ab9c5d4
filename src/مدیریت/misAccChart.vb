Namespace الماس.مدیریت
''' <summary>
''' Screen opened inside the main window by clsOpenMIS; frmName tells which menu entry opened it,
''' and the title follows it. Its own work is not part of this program: it opens empty.
''' </summary>
Public Class misAccChart
    Inherits clsForm

    Public Enum frmName
        frmGroupHsabPannel
        frmChartHsab
        frmDiffGroupKala
        frmChartForosh
        frmForoshPishbini
    End Enum

    Public Sub New(ByVal frm As frmName)
        Select Case frm
            Case frmName.frmGroupHsabPannel
                Me.Text = "نمودار گروه حساب بر اساس گردش حساب"
            Case frmName.frmChartHsab
                Me.Text = "نمودار حساب بر اساس اطلاعات درحساب"
            Case frmName.frmDiffGroupKala
                Me.Text = "گزارش مقایسه کالا های دو گروه کالایی"
            Case frmName.frmChartForosh
                Me.Text = "گزارش فروش در طول سال"
            Case frmName.frmForoshPishbini
                Me.Text = "برآورد فروش بر اساس اطلاعات 5 ساله"
        End Select
    End Sub

End Class
End Namespace
