Imports System.Data.SqlClient

Namespace Forms_Library
''' <summary>
''' Start-up gate. Asks for a user name and password and checks them against sysUser of the base
''' database. The server comes from the settings file named by the fourth argument, read from the
''' program's folder as Key=Value lines (Server, Port, User, Password, Database). On success the
''' dialog returns OK and keeps the open base connection and the user's rights for the caller.
''' </summary>
Public Class Login
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblUserName As New Label
    Friend WithEvents txtUserName As New TextBox
    Friend WithEvents lblPassword As New Label
    Friend WithEvents txtPassword As New TextBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    Private BaseDB As String

    ''' <summary>Ends in "Initial Catalog=", so a database name can be appended.</summary>
    Public ReadOnly Property connString As String
    ''' <summary>Open on the base database after a successful login.</summary>
    Public ReadOnly Property DBConnection As SqlConnection
    Public ReadOnly Property Programid_ As String
    Public ReadOnly Property UserName As String
    Public ReadOnly Property Password As String
    Public ReadOnly Property UserID As String
    Public ReadOnly Property IsAdministrator As Boolean
    Public ReadOnly Property U_Kind As Integer
    Public ReadOnly Property U_ADD As Boolean
    Public ReadOnly Property U_Del As Boolean
    Public ReadOnly Property U_Edit As Boolean
    Public ReadOnly Property U_List As Boolean
    Public ReadOnly Property U_Add_DB As Boolean
    Public ReadOnly Property U_Del_DB As Boolean
    Public ReadOnly Property U_TimeF As String
    Public ReadOnly Property U_DateL As String
    ''' <summary>The operation ids (sysUserAccess.OpID) the user may open.</summary>
    Public ReadOnly Property U_HGD As String()

    Public Sub New(ByVal ProgramName As String, ByVal ProgramID As String, ByVal DefaultUser As String, ByVal SettingFile As String)
        ' The program passes its own ID, which is still empty at start-up; the program name
        ' stands in for it then.
        _Programid_ = If(ProgramID = "", ProgramName, ProgramID)

        Dim Setting As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim SettingPath As String = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Login).Assembly.Location), SettingFile)
        If IO.File.Exists(SettingPath) Then
            For Each Line As String In IO.File.ReadAllLines(SettingPath)
                Dim i As Integer = Line.IndexOf("="c)
                If i > 0 AndAlso Not Line.StartsWith("#") Then Setting(Line.Substring(0, i).Trim) = Line.Substring(i + 1).Trim
            Next
        End If
        Dim Port As String = If(Environment.GetEnvironmentVariable("ALMAS_SQL_PORT"), GetSetting(Setting, "Port"))
        _connString = "Data Source=" & GetSetting(Setting, "Server") & If(Port = "", "", "," & Port) & _
                      ";User ID=" & GetSetting(Setting, "User") & ";Password=" & GetSetting(Setting, "Password") & ";Initial Catalog="
        BaseDB = GetSetting(Setting, "Database")

        Me.Text = "ورود به سیستم"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(300, 130)

        lblUserName.Text = "نام کاربر"
        lblUserName.SetBounds(200, 18, 85, 20)
        txtUserName.Name = "txtUserName"
        txtUserName.Text = DefaultUser
        txtUserName.SetBounds(20, 15, 170, 20)
        lblPassword.Text = "رمز عبور"
        lblPassword.SetBounds(200, 48, 85, 20)
        txtPassword.Name = "txtPassword"
        txtPassword.PasswordChar = "*"c
        txtPassword.SetBounds(20, 45, 170, 20)
        btnOK.Name = "btnOK"
        btnOK.Text = "ورود"
        btnOK.SetBounds(190, 90, 90, 26)
        btnCancel.Name = "btnCancel"
        btnCancel.Text = "انصراف"
        btnCancel.DialogResult = Windows.Forms.DialogResult.Cancel
        btnCancel.SetBounds(20, 90, 90, 26)
        Me.Controls.AddRange(New Control() {lblUserName, txtUserName, lblPassword, txtPassword, btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel
    End Sub

    Private Shared Function GetSetting(ByVal Setting As Dictionary(Of String, String), ByVal Key As String) As String
        If Setting.ContainsKey(Key) Then Return Setting(Key)
        Return ""
    End Function

    ''' <summary>
    ''' A wrong pair shows a message and leaves the dialog open for another try. The password is
    ''' compared here, case-sensitively, whatever the database's collation.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim Cn As New SqlConnection(_connString & BaseDB)
        Try
            Cn.Open()
        Catch ex As Exception
            Class_Library.MessageBox.ShowMessage("اتصال به سرور پایگاه داده برقرار نشد." & vbNewLine & ex.Message, Class_Library.MessageBox.MessageDlgType.Error)
            Exit Sub
        End Try

        Dim cmd As New SqlCommand("SELECT UserID, UserName, Password, IsAdministrator, U_Kind, U_ADD, U_Del, U_Edit, U_List, U_Add_DB, U_Del_DB, U_TimeF, U_DateL FROM sysUser WHERE UserName = @UserName", Cn)
        cmd.Parameters.AddWithValue("@UserName", txtUserName.Text.Trim)
        Dim dr As SqlDataReader = cmd.ExecuteReader
        If Not dr.Read() OrElse Not String.Equals(dr("Password").ToString, txtPassword.Text, StringComparison.Ordinal) Then
            dr.Close()
            Cn.Close()
            Class_Library.MessageBox.ShowMessage("نام کاربر یا رمز عبور اشتباه است.", Class_Library.MessageBox.MessageDlgType.Error)
            txtPassword.Text = ""
            txtPassword.Focus()
            Exit Sub
        End If
        _UserID = dr("UserID").ToString
        _UserName = dr("UserName").ToString
        _Password = txtPassword.Text
        _IsAdministrator = CBool(dr("IsAdministrator"))
        _U_Kind = CInt(dr("U_Kind"))
        _U_ADD = CBool(dr("U_ADD"))
        _U_Del = CBool(dr("U_Del"))
        _U_Edit = CBool(dr("U_Edit"))
        _U_List = CBool(dr("U_List"))
        _U_Add_DB = CBool(dr("U_Add_DB"))
        _U_Del_DB = CBool(dr("U_Del_DB"))
        _U_TimeF = dr("U_TimeF").ToString
        _U_DateL = dr("U_DateL").ToString
        dr.Close()

        Dim OpIDs As New List(Of String)
        cmd = New SqlCommand("SELECT OpID FROM sysUserAccess WHERE UserID = @UserID", Cn)
        cmd.Parameters.AddWithValue("@UserID", CInt(_UserID))
        dr = cmd.ExecuteReader
        While dr.Read
            OpIDs.Add(dr("OpID").ToString)
        End While
        dr.Close()
        _U_HGD = OpIDs.ToArray

        _DBConnection = Cn
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
End Namespace
