Imports Class_Library
Imports System.Data.SqlClient
Imports Component_Library
Imports Reports.General
Imports System.Linq

Namespace الماس
Partial Public Class cbnEnteghal
    Inherits clsForm

    ''' <summary>
    ''' Exports the current record as a draft accounting voucher inside one transaction on DBYear.
    ''' cmdExportSanad creates the voucher header. Each grid row then yields two lines: one on its
    ''' cq account in the first loop and one on its bk account in the second. A final batch links
    ''' the voucher to tblSanad, tblCheck and the check master rows. Any exception rolls everything
    ''' back and shows its message.
    ''' </summary>
    Private Sub btnSanad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSanad.Click
        If IsClosedYear() Then Return
        Dim mCmd As New SqlCommand("", DBYear)
        Dim mTrans As SqlTransaction = DBYear.BeginTransaction
        cmdExportSanad.Connection = DBYear
        cmdExportSanad.Transaction = mTrans
        mCmd.Transaction = mTrans
        Try
            Dim mNo As Integer
            Dim mRadif As Integer
            With cmdExportSanad
                .Parameters("@BankNo").Value = P_No
                .Parameters("@Kind").Value = kind
                .Parameters("@Date").Value = txtDate.Text
                .Parameters("@mCode").Value = txtMarkaz.Tag
                .Parameters("@Login").Value = sysLogin.UserID
                .Parameters("@accTanzim").Value = Prn_Msg.rowAcc("acSanad")
                .ExecuteNonQuery()
                ' The first parameter returns the voucher number with the first line number in its
                ' last four digits. For example, "1250001" gives mNo 125 and mRadif 1.
                Dim strNo As String = CStr(.Parameters(0).Value)
                mNo = strNo.Substring(0, strNo.Length - 4)
                mRadif = strNo.Substring(strNo.Length - 4, 4)
            End With
            With mCmd
                Dim sqlText As String
                ' @shrh is added once, and its value is replaced for each line.
                .Parameters.AddWithValue("@shrh", "")
                For Each row As DataRow In dtNghdBnk.Rows
                    ' Blank bkDiscr and bkValue are filled in the table itself, so the second loop
                    ' sees the same defaults.
                    If row("bkDiscr") Is DBNull.Value Then row("bkDiscr") = ""
                    If row("bkValue") Is DBNull.Value Then row("bkValue") = 0
                    If mformName = frmName.Ashkhas Then
                        sqlText = "سند پرداخت " & IIf(dis_no, "شماره " & txtNo.Text, "") & " مورخ " & row("cqTime") & IIf(row("PBankName").ToString = "", "", " بانک " & row("PBankName") & " به شماره " & row("cqSNo")) & IIf(Trim(row("cqANumber").ToString) = "", "", " به حساب شماره " & row("cqANumber"))
                    ElseIf mformName = frmName.Hesabha Then
                        sqlText = "سند دریافت " & IIf(dis_no, "شماره " & txtNo.Text, "") & " مورخ " & row("cqTime") & IIf(row("PBankName").ToString = "", "", " بانک " & row("PBankName") & " به شماره " & row("cqSNo")) & IIf(Trim(row("cqANumber").ToString) = "", "", " به حساب شماره " & row("cqANumber"))
                    Else
                        sqlText = "سند چک " & IIf(dis_no, "شماره " & txtNo.Text, "") & " سررسید " & row("cqTime") & IIf(row("PBankName").ToString = "", "", " بانک " & row("PBankName") & " به شماره " & row("cqSNo")) & IIf(Trim(row("cqANumber").ToString) = "", "", " به حساب شماره " & row("cqANumber"))
                    End If
                    ' Descriptions longer than 250 characters are cut to 247 characters plus
                    ' "...", exactly 250.
                    If sqlText.Length > 250 Then sqlText = sqlText.Substring(0, 247) & "..."
                    .Parameters("@shrh").Value = sqlText
                    ' PCheckM puts cqValue on the credit side of the cq line and the debit side of
                    ' the bk line, and the other kinds do the reverse. bkValue goes in ArzBed on
                    ' the first line and ArzBes on the second. bkDiscr goes in as ArzType.
                    If mformName = frmName.PCheckM Then
                        .CommandText = InsertInto(mNo, mRadif, row("cqSAccount"), sqlText, 0, row("cqValue"), row("bkValue"), 0, row("bkDiscr"))
                    Else
                        .CommandText = InsertInto(mNo, mRadif, row("cqSAccount"), sqlText, row("cqValue"), 0, row("bkValue"), 0, row("bkDiscr"))
                    End If
                    .ExecuteNonQuery()
                    mRadif += 1
                Next
                For Each row As DataRow In dtNghdBnk.Rows
                    If mformName = frmName.Ashkhas Then
                        sqlText = "سند پرداخت " & IIf(dis_no, "شماره " & txtNo.Text, "") & " سررسید " & row("bkDate") & IIf(row("PBankName").ToString = "", "", " بانک " & row("PBankName") & " به شماره " & row("cqSNo")) & IIf(Trim(row("cqANumber").ToString) = "", "", " به حساب شماره " & row("cqANumber"))
                    ElseIf mformName = frmName.Hesabha Then
                        sqlText = "سند دریافت " & IIf(dis_no, "شماره " & txtNo.Text, "") & " سررسید " & row("bkDate") & IIf(row("PBankName").ToString = "", "", " بانک " & row("PBankName") & " به شماره " & row("cqSNo")) & IIf(Trim(row("cqANumber").ToString) = "", "", " به حساب شماره " & row("cqANumber"))
                    Else
                        sqlText = "سند چک " & IIf(dis_no, "شماره " & txtNo.Text, "") & " مورخ " & row("bkDate") & IIf(row("PBankName").ToString = "", "", " بانک " & row("PBankName") & " به شماره " & row("cqSNo")) & IIf(Trim(row("cqANumber").ToString) = "", "", " به حساب شماره " & row("cqANumber"))
                    End If
                    If sqlText.Length > 250 Then sqlText = sqlText.Substring(0, 247) & "..."
                    .Parameters("@shrh").Value = sqlText
                    If mformName = frmName.PCheckM Then
                        .CommandText = InsertInto(mNo, mRadif, row("bkSAccount"), sqlText, row("cqValue"), 0, 0, row("bkValue"), row("bkDiscr"))
                    Else
                        .CommandText = InsertInto(mNo, mRadif, row("bkSAccount"), sqlText, 0, row("cqValue"), 0, row("bkValue"), row("bkDiscr"))
                    End If
                    .ExecuteNonQuery()
                    mRadif += 1
                Next
                ' The closing batch runs as one command. It sets sLink of the voucher to its own
                ' number in tblSanad and stores the voucher on the tblCheck record of this number
                ' and kind. It then appends the UPDATE from UpdateCheckSanads, which is empty when
                ' no row has a check key.
                .CommandText = "Update tblSanad Set sLink=" & mNo & " Where sNo=" & mNo
                .CommandText = .CommandText & " Update tblCheck Set cqSanadNoCheck=" & mNo & " Where cqNo=@cqNo And cqKind=" & kind
                .Parameters.AddWithValue("@cqNo", txtNo.Text)
                .CommandText += UpdateCheckSanads(mNo)
                .ExecuteNonQuery()
            End With
            mTrans.Commit()
            frmMain.NotifyIcon1.ShowBalloonTip(50, "", "سند " & mNo & " با موفقیت ثبت شد و به صورت پیش نویس در سیستم قرار گرفت.", ToolTipIcon.Info)
            ' After the commit the voucher number is shown and the export button hidden, so the
            ' export is not offered again for this record.
            txtSanad.Text = mNo
            btnSanad.Visible = False
            lblSpace.Visible = False
        Catch ex As Exception
            mTrans.Rollback()
            Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.Error)
        Finally
            mTrans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the acAKNo flag from the first row of tblAccTanzim on DBBase into dis_no, which
    ''' decides whether voucher descriptions include the record number. dis_no is cleared first, so
    ''' a missing row or a read error leaves it False. The return value is always 0.
    ''' </summary>
    Private Function AccAK() As String
        dis_no = False
        Dim mCmd = New SqlCommand("Select acAKNo from tblAccTanzim", DBBase)
        Dim dr As SqlDataReader = mCmd.ExecuteReader
        Dim sPrefix As String = ""
        Try
            dr.Read()
            dis_no = dr(0)
        Catch ex As Exception

        Finally
            dr.Close()
        End Try
        Return 0
    End Function
End Class
End Namespace
