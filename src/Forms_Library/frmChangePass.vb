Imports System.Data.SqlClient

Namespace Forms_Library
''' <summary>
''' Changes the password of one user in sysUser of the base database, after the current password
''' is typed correctly and the new one twice alike.
''' </summary>
Public Class frmChangePass
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblOldPass As New Label
    Friend WithEvents txtOldPass As New TextBox
    Friend WithEvents lblNewPass As New Label
    Friend WithEvents txtNewPass As New TextBox
    Friend WithEvents lblRepeatPass As New Label
    Friend WithEvents txtRepeatPass As New TextBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    ''' <summary>
    ''' The user whose sysUser row is checked and changed. DB must already be open on the base
    ''' database, as Login.DBConnection is.
    ''' </summary>
    Private UserName As String
    Private DB As SqlConnection

    Public Sub New(ByVal UserName As String, ByVal DB As SqlConnection)
        Me.UserName = UserName
        Me.DB = DB

        Me.Text = "تغيير رمز کاربر"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(320, 160)

        lblOldPass.Text = "رمز فعلی"
        lblOldPass.SetBounds(200, 18, 105, 20)
        txtOldPass.Name = "txtOldPass"
        txtOldPass.PasswordChar = "*"c
        txtOldPass.SetBounds(20, 15, 170, 20)
        lblNewPass.Text = "رمز جدید"
        lblNewPass.SetBounds(200, 48, 105, 20)
        txtNewPass.Name = "txtNewPass"
        txtNewPass.PasswordChar = "*"c
        txtNewPass.SetBounds(20, 45, 170, 20)
        lblRepeatPass.Text = "تکرار رمز جدید"
        lblRepeatPass.SetBounds(200, 78, 105, 20)
        txtRepeatPass.Name = "txtRepeatPass"
        txtRepeatPass.PasswordChar = "*"c
        txtRepeatPass.SetBounds(20, 75, 170, 20)
        btnOK.Name = "btnOK"
        btnOK.Text = "تایید"
        btnOK.SetBounds(210, 120, 90, 26)
        btnCancel.Name = "btnCancel"
        btnCancel.Text = "انصراف"
        btnCancel.DialogResult = Windows.Forms.DialogResult.Cancel
        btnCancel.SetBounds(20, 120, 90, 26)
        Me.Controls.AddRange(New Control() {lblOldPass, txtOldPass, lblNewPass, txtNewPass, lblRepeatPass, txtRepeatPass, btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Checked before any query, so a mismatch costs no database call. Two empty boxes count as
        ' equal, so an empty new password passes this test.
        If txtNewPass.Text <> txtRepeatPass.Text Then
            Class_Library.MessageBox.ShowMessage("رمز جدید و تکرار آن یکسان نیستند.", Class_Library.MessageBox.MessageDlgType.Warning)
            Exit Sub
        End If

        Dim cmd As New SqlCommand("SELECT Password FROM sysUser WHERE UserName = @UserName", DB)
        ' A null name is sent as an empty string. If no row matches, ExecuteScalar returns Nothing
        ' and the user sees the wrong-password message.
        cmd.Parameters.AddWithValue("@UserName", If(UserName, ""))
        Dim OldPass As Object = cmd.ExecuteScalar
        ' An ordinal comparison makes the check case-sensitive whatever the column's collation, as
        ' in Login.btnOK_Click. A NULL stored password reads as an empty string, so an empty
        ' old-password box matches it.
        If OldPass Is Nothing OrElse Not String.Equals(OldPass.ToString, txtOldPass.Text, StringComparison.Ordinal) Then
            Class_Library.MessageBox.ShowMessage("رمز فعلی اشتباه است.", Class_Library.MessageBox.MessageDlgType.Error)
            txtOldPass.Text = ""
            txtOldPass.Focus()
            Exit Sub
        End If

        ' Reached only after both checks pass. Every row carrying this user name gets the new
        ' password.
        cmd = New SqlCommand("UPDATE sysUser SET Password = @Password WHERE UserName = @UserName", DB)
        cmd.Parameters.AddWithValue("@Password", txtNewPass.Text)
        cmd.Parameters.AddWithValue("@UserName", If(UserName, ""))
        cmd.ExecuteNonQuery()
        Class_Library.MessageBox.ShowMessage("رمز عبور تغيير کرد.", Class_Library.MessageBox.MessageDlgType.Information)
        ' Closes the dialog, and ShowDialog returns OK to the caller once the information message
        ' is dismissed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
End Namespace
