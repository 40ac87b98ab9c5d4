' Part of the cbnDP form: it declares the form's mode enums, queues an SMS notice for the current
' voucher and blinks the voucher button. The SMS handler reads the customer's view row and mobile
' number in one batch, stops with a warning when no mobile is found, then inserts one row into the
' SMS table on DBYear. Timer1 switches btnSanad's colour scheme on every tick.
Imports Component_Library
Imports Class_Library.MessageBox
Namespace الماس
Partial Public Class cbnDP
    Inherits clsForm

#Region "Variables for Sanad and Bank"
    Private Enum FormStatus
        Show
        [New]
        Edit
    End Enum
    ''' <summary>
    ''' btnSMS compares mformName with Daryaft to choose the receipt or payment wording in the
    ''' message.
    ''' </summary>
    Public Enum frmName
        Daryaft
        Pardakht
        RecycleDP
    End Enum
#End Region

    Private Sub btnSMS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSMS.Click
        Try
            Dim acc_DS As New DataSet
            ' Both statements run in one command, so Fill creates Tables(0) from the view and
            ' Tables(1) with the mobile. One CusCode parameter serves both statements.
            Dim AD As New SqlClient.SqlDataAdapter("Select * From V_S_Customer where CusID=" & P_No & " AND BranchId=" & kind & " AND CusCode=@CusCode;select CusMobile from Customer_Info where CusCode=@CusCode;", DBYear)
            AD.SelectCommand.Parameters.AddWithValue("@CusCode", txtMoshtari.Text)
            AD.Fill(acc_DS)
            ' DBNull.ToString gives an empty string, so a null mobile, like a missing one, also stops
            ' here before anything is queued.
            If acc_DS.Tables(1).Rows.Count = 0 OrElse acc_DS.Tables(1).Rows(0)(0).ToString = "" Then
                ShowMessage("شماره تلفن همراه مشتری تعریف نشده است", MessageDlgType.Warning)
                Exit Sub
            End If
            Dim mes_DS As String = clsGeneralModule.sysLogin.CompanyName & " اقدامات مالي شما" & IIf(mformName = frmName.Daryaft, " دريافت ", "پرداخت") & "به شماره سند " & txtNo.Text & " و مبلغ " & lblSum.Text & " و تاريخ " & txtDate.Text & " به شماره پیگیری " & acc_DS.Tables(0).Rows(0)("DataPacketInfo") & " به مبلغ " & MandeHesab(txtMoshtari.Tag, txtDate.Text)
            ' The new row always has CUSID 0, unread 1, sent 0 and read 0. AddWithValue matches
            ' parameters by name, so each value goes to the column of its placeholder.
            Dim CMD As New SqlClient.SqlCommand("INSERT INTO SMS(CUSID,StateUnreaded,StateSend,SmsDate1,Body,Date1,Time1,UserID,StateReaded)VALUES(0,1,0,@SmsDate1,@Body,@Date1,@Time1,@UserID,0)", DBYear)
            CMD.Parameters.AddWithValue("@SmsDate1", clsGeneralModule.sysInfo.today.Substring(0, 10))
            CMD.Parameters.AddWithValue("@Body", Date.Now.Hour & "" & Date.Now.Minute)
            CMD.Parameters.AddWithValue("@Date1", acc_DS.Tables(1).Rows(0)(0).ToString)
            ' The two dates are compared as strings. A voucher date after today adds "0" and any
            ' other date adds "1", followed by the date itself.
            CMD.Parameters.AddWithValue("@Time1", mes_DS & "" & IIf("" & txtDate.Text > clsGeneralModule.sysInfo.today, "0", "1") & "" & txtDate.Text)
            CMD.Parameters.AddWithValue("@UserID", "" & acc_DS.Tables(0).Rows(0)("DataPacketInfo"))
            CMD.ExecuteNonQuery()
            ShowMessage("اطلاع رسانی با موفقیت انجام شد", MessageDlgType.Information)
        Catch ex As SqlClient.SqlException
            ShowMessage(ex.Message, MessageDlgType.Warning)
        End Try
    End Sub
    Private Sub txtMabD_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMabD.TextChanged
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The interval is set again on every tick, so from the second tick on the timer fires
        ' every 700 ms.
        Timer1.Interval = 700
        ' timer_color flips on each tick, so one full blink cycle takes two ticks, which is 1400
        ' ms.
        If timer_color = True Then btnSanad.SchemeColor = MaskButton.Scheme.Button_Scheme : timer_color = False Else btnSanad.SchemeColor = MaskButton.Scheme.Disabled_Scheme : timer_color = True
    End Sub
    Private Sub Label8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label8.Click
    End Sub
    Private Sub txtSharh_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSharh.TextChanged
    End Sub
    Private Sub Label10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label10.Click
    End Sub
End Class
End Namespace
