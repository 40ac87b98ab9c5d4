Namespace Forms_Library
''' <summary>
''' Locks the program until the login's password is typed again. The dialog has no close box:
''' it returns OK on the right password and Cancel only through the exit button.
''' </summary>
Public Class frmLockSystem
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblPassword As New Label
    Friend WithEvents txtPassword As New TextBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnExit As New Button

    ''' <summary>
    ''' The password to match, such as Login.Password. A null one becomes empty, and then an empty
    ''' box unlocks.
    ''' </summary>
    Private UserPassword As String

    Public Sub New(ByVal Password As String)
        UserPassword = If(Password, "")

        Me.Text = "سیستم قفل است"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        ' With no control box and no CancelButton, neither a close box nor Escape can dismiss the
        ' dialog. TopMost keeps it above the other windows.
        Me.ControlBox = False
        Me.TopMost = True
        Me.ClientSize = New Size(300, 100)

        lblPassword.Text = "رمز عبور"
        lblPassword.SetBounds(200, 18, 85, 20)
        txtPassword.Name = "txtPassword"
        txtPassword.PasswordChar = "*"c
        txtPassword.SetBounds(20, 15, 170, 20)
        btnOK.Name = "btnOK"
        btnOK.Text = "تایید"
        btnOK.SetBounds(190, 60, 90, 26)
        btnExit.Name = "btnExit"
        btnExit.Text = "خروج از برنامه"
        btnExit.SetBounds(20, 60, 110, 26)
        Me.Controls.AddRange(New Control() {lblPassword, txtPassword, btnOK, btnExit})
        Me.AcceptButton = btnOK
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' On a mismatch the dialog stays open with the box cleared, as many times as needed.
        If txtPassword.Text = UserPassword Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Class_Library.MessageBox.ShowMessage("رمز عبور اشتباه است.", Class_Library.MessageBox.MessageDlgType.Error)
            txtPassword.Text = ""
            txtPassword.Focus()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        ' The only way to get Cancel from this dialog; what follows is up to the caller.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
End Class
End Namespace
