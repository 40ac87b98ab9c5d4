Namespace الماس.نقد_و_بانک
''' <summary>
''' Due date of a voucher's cheques, shown by cbnDP (btnRaas_Click), which puts the sum, the
''' number of days and the date into lblSumMab, lblDays and lblDate and reads nothing back.
''' </summary>
Public Class dlgCbnRaas
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblSumMabTitle As New Label
    Friend WithEvents lblSumMab As New Label
    Friend WithEvents lblDaysTitle As New Label
    Friend WithEvents lblDays As New Label
    Friend WithEvents lblDateTitle As New Label
    Friend WithEvents lblDate As New Label
    Friend WithEvents btnClose As New Button

    Public Sub New()
        Me.Text = "راس چک ها"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(300, 135)

        lblSumMabTitle.Text = "جمع مبالغ"
        lblSumMabTitle.SetBounds(190, 12, 100, 20)
        lblSumMab.SetBounds(10, 12, 170, 20)
        lblDaysTitle.Text = "تعداد روز"
        lblDaysTitle.SetBounds(190, 40, 100, 20)
        lblDays.SetBounds(10, 40, 170, 20)
        lblDateTitle.Text = "تاریخ راس"
        lblDateTitle.SetBounds(190, 68, 100, 20)
        lblDate.SetBounds(10, 68, 170, 20)
        btnClose.Text = "بستن"
        btnClose.DialogResult = Windows.Forms.DialogResult.Cancel
        btnClose.SetBounds(105, 100, 90, 26)
        Me.Controls.AddRange(New Control() {lblSumMabTitle, lblSumMab, lblDaysTitle, lblDays, lblDateTitle, lblDate, btnClose})
        Me.CancelButton = btnClose
    End Sub

End Class
End Namespace
