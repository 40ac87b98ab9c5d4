Namespace الماس.سیستمی
''' <summary>
''' The day's message: sysMain's start-up puts the calendar's text for today into Label1 and shows
''' the dialog.
''' </summary>
Public Class dlgSysMessage
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As New Label
    Friend WithEvents btnOK As New Button

    Public Sub New()
        Me.Text = "پيغام روز"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(400, 170)

        Label1.SetBounds(10, 10, 380, 115)
        btnOK.Text = "تایید"
        btnOK.DialogResult = Windows.Forms.DialogResult.OK
        btnOK.SetBounds(155, 135, 90, 26)
        Me.Controls.AddRange(New Control() {Label1, btnOK})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnOK
    End Sub

End Class
End Namespace
