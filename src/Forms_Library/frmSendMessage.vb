Imports System.Data.SqlClient

Namespace Forms_Library
''' <summary>
''' Sends a text message to a user of sysUser (a row of UserMessage in the base database) and
''' lists the messages sent so far.
''' </summary>
Public Class frmSendMessage
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblToUser As New Label
    Friend WithEvents cmbToUser As New ComboBox
    Friend WithEvents txtMessage As New TextBox
    Friend WithEvents btnSend As New Button
    Friend WithEvents grdMessages As New DataGridView

    Private DB As SqlConnection

    Public Sub New(ByVal DB As SqlConnection)
        Me.DB = DB

        Me.Text = "مديريت پيغامها"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.ClientSize = New Size(500, 400)

        lblToUser.Text = "گیرنده"
        lblToUser.SetBounds(400, 13, 85, 20)
        cmbToUser.Name = "cmbToUser"
        ' DropDownList limits the recipient to a listed user name, or to empty before a choice is
        ' made.
        cmbToUser.DropDownStyle = ComboBoxStyle.DropDownList
        cmbToUser.SetBounds(200, 10, 190, 21)
        txtMessage.Name = "txtMessage"
        txtMessage.Multiline = True
        txtMessage.SetBounds(10, 40, 480, 80)
        btnSend.Name = "btnSend"
        btnSend.Text = "ارسال"
        btnSend.SetBounds(10, 125, 90, 26)
        grdMessages.Name = "grdMessages"
        grdMessages.ReadOnly = True
        grdMessages.AllowUserToAddRows = False
        grdMessages.SetBounds(10, 160, 480, 230)
        grdMessages.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.Controls.AddRange(New Control() {lblToUser, cmbToUser, txtMessage, btnSend, grdMessages})

        Dim Users As New DataTable
        ' Filled once, when the form is made; users added later appear only when the form is
        ' opened again.
        Dim adp As New SqlDataAdapter("SELECT UserName FROM sysUser ORDER BY UserName", DB)
        adp.Fill(Users)
        For Each row As DataRow In Users.Rows
            cmbToUser.Items.Add(row("UserName").ToString)
        Next
        FillMessages()
    End Sub

    Private Sub FillMessages()
        Dim Messages As New DataTable
        ' Lists every message of every recipient, oldest first. Each call binds a new DataTable,
        ' so the grid shows a fresh read of the table.
        Dim adp As New SqlDataAdapter("SELECT ToUser, MsgText, MsgDate FROM UserMessage ORDER BY MsgDate", DB)
        adp.Fill(Messages)
        grdMessages.DataSource = Messages
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' Or evaluates both tests. If either field is empty, the send stops with a warning.
        If cmbToUser.Text = "" Or txtMessage.Text = "" Then
            Class_Library.MessageBox.ShowMessage("گیرنده و متن پیغام را مشخص کنید.", Class_Library.MessageBox.MessageDlgType.Warning)
            Exit Sub
        End If
        Dim cmd As New SqlCommand("INSERT INTO UserMessage (ToUser, MsgText, MsgDate) VALUES (@ToUser, @MsgText, @MsgDate)", DB)
        cmd.Parameters.AddWithValue("@ToUser", cmbToUser.Text)
        cmd.Parameters.AddWithValue("@MsgText", txtMessage.Text)
        ' The local clock of this machine, not the server's; FillMessages orders by this value.
        cmd.Parameters.AddWithValue("@MsgDate", Now)
        cmd.ExecuteNonQuery()
        ' The recipient stays selected, so several messages can go to the same user.
        txtMessage.Text = ""
        ' Read again from the table so the new row shows in the grid.
        FillMessages()
    End Sub
End Class
End Namespace
