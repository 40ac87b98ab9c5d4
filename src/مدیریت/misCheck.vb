Namespace الماس.مدیریت
''' <summary>
''' Screen opened inside the main window by sysMain.OpenForms (Enter.rptMisCheck) and by
''' accChecksShow, which puts the chosen cheque's number into cmbCheck. Its own work is not part of
''' this program: it shows the cheque number only.
''' </summary>
Public Class misCheck
    Inherits clsForm

    Friend WithEvents lblCheck As New Label
    Friend WithEvents cmbCheck As New ComboBox

    Public Sub New()
        Me.Text = "گزارش چک ها"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes

        lblCheck.Text = "شماره چک"
        lblCheck.SetBounds(200, 12, 90, 20)
        cmbCheck.SetBounds(10, 10, 180, 20)
        Me.Controls.AddRange(New Control() {lblCheck, cmbCheck})
    End Sub

End Class
End Namespace
