Imports System.Data.SqlClient

Namespace الماس.سیستمی
''' <summary>
''' Lists the fiscal years of the base database (TBL_DaftarInfo, one row per year and daftar, with
''' the name of its year database) and, on OK, opens DBYear on the chosen year's database and sets
''' the year fields of sysLogin. The caller takes DBYear only when the dialog returns OK.
''' </summary>
Public Class sysChoseYear
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblYear As New Label
    Friend WithEvents lstYear As New ListBox
    Friend WithEvents btnOK As New Button
    Friend WithEvents btnCancel As New Button

    Public DBYear As SqlConnection

    Private dtYear As New DataTable

    Public Sub New()
        Me.Text = "انتخاب سال کاری"
        Me.RightToLeft = Windows.Forms.RightToLeft.Yes
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ClientSize = New Size(320, 230)

        lblYear.Text = "سال مالی"
        lblYear.SetBounds(10, 10, 300, 20)
        lstYear.Name = "lstYear"
        lstYear.SetBounds(10, 35, 300, 145)
        btnOK.Name = "btnOK"
        btnOK.Text = "تایید"
        btnOK.SetBounds(220, 192, 90, 26)
        btnCancel.Name = "btnCancel"
        btnCancel.Text = "انصراف"
        btnCancel.DialogResult = Windows.Forms.DialogResult.Cancel
        btnCancel.SetBounds(10, 192, 90, 26)
        Me.Controls.AddRange(New Control() {lblYear, lstYear, btnOK, btnCancel})
        Me.AcceptButton = btnOK
        Me.CancelButton = btnCancel

        Dim adp As New SqlDataAdapter("SELECT d.Code, d.SalMali, d.DaftarName, d.DBName, d.DateF, d.DateE, d.Y_FirstSanad, d.Y_LastSanad, d.Y_Flag, d.MarkzCode, m.Name AS MarkzName, m.CompanyID, m.CompanyName " & _
                                      "FROM TBL_DaftarInfo d LEFT JOIN Markz m ON m.Code = d.MarkzCode ORDER BY d.SalMali, d.Code", Global.الماس.clsGeneralModule.DBBase)
        adp.Fill(dtYear)
        For Each row As DataRow In dtYear.Rows
            lstYear.Items.Add(row("SalMali").ToString & " - " & row("DaftarName").ToString)
        Next
        ' The year in use stays selected when the dialog is opened again from the menu; at
        ' start-up the latest year is.
        lstYear.SelectedIndex = lstYear.Items.Count - 1
        For i As Integer = 0 To dtYear.Rows.Count - 1
            If dtYear.Rows(i)("DBName").ToString = Global.الماس.clsGeneralModule.sysLogin.DBName Then lstYear.SelectedIndex = i
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If lstYear.SelectedIndex < 0 Then
            Class_Library.MessageBox.ShowMessage("سال مالی را انتخاب کنید.", Class_Library.MessageBox.MessageDlgType.Warning)
            Exit Sub
        End If
        Dim row As DataRow = dtYear.Rows(lstYear.SelectedIndex)
        Dim Cn As New SqlConnection(Global.الماس.clsGeneralModule.ConnString & row("DBName").ToString)
        Try
            Cn.Open()
        Catch ex As Exception
            Class_Library.MessageBox.ShowMessage("اتصال به پایگاه داده سال مالی برقرار نشد." & vbNewLine & ex.Message, Class_Library.MessageBox.MessageDlgType.Error)
            Exit Sub
        End Try

        ' The previous year's connection is replaced by the caller, so it is closed here.
        If Global.الماس.clsGeneralModule.DBYear IsNot Nothing Then Global.الماس.clsGeneralModule.DBYear.Close()
        DBYear = Cn
        ' The payroll database (DB_Staff, 20-Payroll.sql) serves every year: opened once, beside the
        ' first year, with its active period. On a server without it DBEMP stays closed.
        Try
            If Global.الماس.clsGeneralModule.DBEMP.State = ConnectionState.Closed Then
                Global.الماس.clsGeneralModule.DBEMP.ConnectionString = Global.الماس.clsGeneralModule.ConnString & "DB_Staff"
                Global.الماس.clsGeneralModule.DBEMP.Open()
                حقوق_و_دستمزد.GeneralModule.GetMonthYearActive()
                حقوق_و_دستمزد.GeneralModule.GetMonthYearIn()
            End If
        Catch ex As Exception
        End Try
        With Global.الماس.clsGeneralModule.sysLogin
            .DBName = row("DBName").ToString
            .YearMali = row("SalMali").ToString
            .DaftarCode = row("Code").ToString
            .DaftarName = row("DaftarName").ToString
            .DateF = row("DateF").ToString
            .DateE = row("DateE").ToString
            .Y_FirstSanad = CInt(row("Y_FirstSanad"))
            .Y_LastSanad = CInt(row("Y_LastSanad"))
            .Y_Flag = CBool(row("Y_Flag"))
            .MarkzCode = row("MarkzCode").ToString
            .MarkzName = row("MarkzName").ToString
            .CompanyID = Val(row("CompanyID").ToString)
            .CompanyName = row("CompanyName").ToString
        End With
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
End Namespace
