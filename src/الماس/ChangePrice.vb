Namespace الماس
''' <summary>
''' Price change of a goods row, shown by strFactor (BtnChangePrice_Click), which puts the goods
''' code into lbl_code and reads nothing back. Its own work is not part of this program: it shows
''' the code and closes.
''' </summary>
Public Class ChangePrice
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblCode As New Label
    Friend WithEvents lbl_code As New Label
    Friend WithEvents btnClose As New Button

    Public Sub New()
        Me.Text = "تغییر قیمت"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterParent
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(300, 80)

        lblCode.Text = "کد کالا"
        lblCode.SetBounds(200, 12, 90, 20)
        lbl_code.SetBounds(10, 12, 180, 20)
        btnClose.Text = "بستن"
        btnClose.DialogResult = Windows.Forms.DialogResult.Cancel
        btnClose.SetBounds(105, 45, 90, 26)
        Me.Controls.AddRange(New Control() {lblCode, lbl_code, btnClose})
        Me.CancelButton = btnClose
    End Sub

End Class
End Namespace
