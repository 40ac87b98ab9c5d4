Namespace الماس.انبار
''' <summary>
''' Dialog shown by clsOpenSTR; RptName tells which menu entry opened it, and the title follows it.
''' Its own work is not part of this program: it opens empty.
''' </summary>
Public Class rptfrmStrMIS
    Inherits System.Windows.Forms.Form

    Public Enum RptName
        MoreHormoojodi
        NotOrdered
        CantMoveTime
        SalesDetailMojodi
        AnbardariDetailFactor
        FaliData
        TolidDirect
        MojodiMafroz
        ANALIZ_STR
        MAZAYA_STR
        SandoghArz
    End Enum

    Public Sub New(ByVal rpt As RptName)
        Select Case rpt
            Case RptName.MoreHormoojodi ' MIS 3 Rpt
                Me.Text = "کالاهای بیش از حد موجودی"
            Case RptName.NotOrdered ' MIS 4 Rpt
                Me.Text = "کالاهای سفارش داده نشده"
            Case RptName.CantMoveTime ' MIS 5 Rpt
                Me.Text = "کالاهای بدون گردش"
            Case RptName.SalesDetailMojodi ' MIS 8 Rpt
                Me.Text = "ریز فروش و موجودی"
            Case RptName.AnbardariDetailFactor ' MIS 9 Rpt
                Me.Text = "ریز فاکتورهای انبارداری"
            Case RptName.FaliData ' MIS 10 Rpt
                Me.Text = "اطلاعات فعالیت"
            Case RptName.TolidDirect ' MIS 11 Rpt
                Me.Text = "تولید مستقیم"
            Case RptName.MojodiMafroz ' MIS 12 Rpt
                Me.Text = "موجودی مفروض"
            Case RptName.ANALIZ_STR ' ANALYZ_STR Rpt
                Me.Text = "تحلیل انبار"
            Case RptName.MAZAYA_STR ' MIS_MAZAYA_STR Rpt
                Me.Text = "مزایای انبار"
            Case RptName.SandoghArz ' MIS 15 Rpt
                Me.Text = "صندوق ارزی"
        End Select
    End Sub

End Class
End Namespace
