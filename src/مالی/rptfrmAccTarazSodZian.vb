Namespace الماس.مالی
''' <summary>
''' Dialog shown by sysMain.OpenForms; the number the menu entry passes picks the title. Its own
''' work is not part of this program: it opens empty, titled with its menu entry.
''' </summary>
Public Class rptfrmAccTarazSodZian
    Inherits System.Windows.Forms.Form

    Public Sub New(ByVal rpt As Integer)
        Select Case rpt
            Case 0 ' Enter.rptAccTarazSodZian
                Me.Text = "تراز سود و زیان"
            Case 1 ' Enter.rptAccMonthlyTaraz
                Me.Text = "تراز ماهانه"
            Case 2 ' Enter.rptAccTarazTradeParty
                Me.Text = "تراز طرف حساب ها"
        End Select
    End Sub

End Class
End Namespace
