Imports Component_Library
Imports Class_Library
Imports System.Data.SqlClient
Namespace الماس
Partial Public Class cbnCheckDP
    Inherits clsForm


    '------- edit



    Private Sub btnSanad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSanad.Click
        ' Issuing a voucher is refused for a closed year before any transaction starts.
        If IsClosedYear() Then Exit Sub

        Dim cmd As New SqlClient.SqlCommand("", DBYear)
        Dim trnYear As SqlClient.SqlTransaction
        ' The export procedure and every voucher line below share one transaction, so a failure at
        ' any step undoes the voucher number and all its lines together.
        trnYear = DBYear.BeginTransaction()

        cmdExportSanad.Connection = DBYear
        cmdExportSanad.Transaction = trnYear
        cmd.Transaction = trnYear
        Dim num3 As Integer
        Dim radif As Integer
        Try
            With cmdExportSanad
                .Parameters("@P_No").Value = P_No
                .Parameters("@Kind").Value = kind
                .Parameters("@Month").Value = txtDate.Text
                .Parameters("@Markz").Value = txtMarkaz.Tag
                .Parameters("@User_ID").Value = sysLogin.UserID
                .Parameters("@acc").Value = Prn_Msg.rowAcc("Acc_Des")
                .ExecuteNonQuery()
                ' The first parameter comes back as a string that holds the voucher number
                ' followed by a four-digit starting row. For example, "12340001" gives num3 1234
                ' and radif 1. The string must be longer than four characters, or CInt fails and
                ' the whole voucher rolls back.
                Dim S_sanad As String = .Parameters(0).Value
                num3 = CInt(S_sanad.Substring(0, S_sanad.Length - 4))
                radif = CInt(S_sanad.Substring(S_sanad.Length - 4, 4))
            End With

            ' The description prefix depends on the form kind. The document number is added only
            ' when dis_no is True, and AccAK sets dis_no from the Config table.
            Dim shrh As String = IIf(mformName = frmName.Daryafti, "مبلغ مندرج در سند شماره ", "مبلغ فوق جهت خرید اوراق بهادار به شماره ") & IIf(dis_no, txtNo.Text, "") & " مورخه "

            With cmd
                For Each r As DataRow In dt2.Rows
                    ' A null currency title becomes "", so CStr works and InsertInto writes a null
                    ' arz_kind for that line.
                    If r("maintitle") Is DBNull.Value Then r("maintitle") = ""
                    Dim shr As String = shrh & r("S_Sanad") & "  " & txtDate.Text
                    ' The description is capped at 250 characters: 247 kept plus "..." gives
                    ' exactly 250.
                    If shr.Length > 250 Then shr = shr.Substring(0, 247) & "..."
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@shrh", shr)
                    .Parameters.AddWithValue("@arzKind", CStr(r("maintitle")))
                    ' On a Daryafti form Acc2 is debited and Acc1 credited. Every other form
                    ' reverses the two accounts.
                    If mformName = frmName.Daryafti Then
                        .Parameters.AddWithValue("@accBed", txtAcc2.Text)
                        .Parameters.AddWithValue("@accBes", txtAcc1.Text)
                        .CommandText = InsertInto(num3, radif, txtAcc2.Text, txtAcc1.Text, shr, r("bed"), r("BedArz"), r("maintitle"))
                    Else
                        .Parameters.AddWithValue("@accBed", txtAcc1.Text)
                        .Parameters.AddWithValue("@accBes", txtAcc2.Text)
                        .CommandText = InsertInto(num3, radif, txtAcc1.Text, txtAcc2.Text, shr, r("bed"), r("BedArz"), r("maintitle"))
                    End If

                    .ExecuteNonQuery()
                    ' Each cheque writes two rows, debit at radif and credit at radif+1, so the
                    ' next cheque starts two rows later (1,2 then 3,4).
                    radif += 2
                Next

                ' Only rows with a nonzero Flag and an empty radif are renumbered as Flag + num3.
                ' The rows inserted above all have Flag 0, so this leaves them untouched.
                .CommandText = "update sanad_dp set radif= Flag + " & num3 & " where Flag <> 0 and (radif is null or radif =0) and s_sanad=" & num3

                ' The update and this insert go out as one batch with one parameter set.
                .CommandText += " insert into Peiroye_Sanadhi(S_Sanad,Month,Kind) values(" & num3 & ",@Month," & CInt(kind) & ")"
                .Parameters.Clear()
                ' @Month is bound to the document number from txtNo, not to the date, so that
                ' number is what the Month column receives.
                .Parameters.AddWithValue("@Month", txtNo.Text)
                .ExecuteNonQuery()
            End With

            ' The UI shows the voucher number and hides the issue button only after the commit
            ' succeeds.
            trnYear.Commit()

            frmMain.NotifyIcon1.ShowBalloonTip(50, "ثبت سند انجام شد", " ثبت سند با شماره سند  " & num3 & "  با موفقیت انجام شد ", ToolTipIcon.Info)
            txtSanad.Text = num3
            btnSanad.Visible = False
            lblSpace.Visible = False
        Catch ex As Exception
            ' Any exception rolls back the export procedure's work as well as the inserted lines.
            trnYear.Rollback()
            MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.kError)
        Finally

            trnYear.Dispose()
        End Try

    End Sub

    Private Function AccAK() As String
        ' dis_no is cleared first, so it stays False when the Config row is missing or the read
        ' fails.
        dis_no = False
        Dim Command As SqlClient.SqlCommand
        Dim dataReader As SqlClient.SqlDataReader
        Dim MAccAK As String

        Command = New SqlCommand("select AccAK from Config", DBBase)
        dataReader = Command.ExecuteReader
        MAccAK = ""
        Try
            dataReader.Read()
            dis_no = dataReader(0)
        Catch ex As Exception
        Finally
            If dataReader IsNot Nothing Then dataReader.Close()
        End Try
        Return 0
    End Function

    Private Function InsertInto(ByVal s_sanad As Integer, ByVal radif As Integer, ByVal accBed As String, ByVal accBes As String, ByVal shrh As String, ByVal mab As String, ByVal ArzMab As String, ByVal ArzType As String) As Object
        ' Builds one INSERT with two rows: a debit row at radif carrying the amount in bed, and a
        ' credit row at radif+1 carrying it in bes. The caller must already have added @accBed,
        ' @accBes, @shrh and @arzKind to the command. The amount text is converted with
        ' Money2Float, while ArzMab is placed in the SQL as given.
        Return "insert into sanad_dp " & _
            "(Flag,s_sanad,radif,acc,shrh,bed,bes,p_no,kind,bed_arz,arz_kind) " & _
            "values " & _
            "(0," & s_sanad & "," & radif & ",@accBed,@shrh," & Money2Float(mab) & ",0," & P_No & "," & CInt(kind) & "," & ArzMab & IIf(ArzType = "", ",null", ",@arzKind") & ")," & _
            "(0," & s_sanad & "," & (radif + 1) & ",@accBes,@shrh,0," & Money2Float(mab) & "," & P_No & "," & kind & "," & ArzMab & IIf(ArzType = "", ",null", ",@arzKind") & ")" & _
            vbCrLf
    End Function


    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' The click does nothing while the button is disabled or hidden, so calling the handler
        ' directly follows the button's state.
        If btnNew.Enabled = False Or btnNew.Visible = False Then Exit Sub

        If Not sysAccess.U_ADD Then
            MessageBox.ShowMessage("شما به اين بخش دسترسي نداريد", MessageBox.MessageDlgType.kError)
            Exit Sub

        End If
        NewSanad()


    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Navigation needs a current number. When the box is empty it falls back to the number
        ' kept in Tag.
        If txtNo.Text = "" And txtNo.Tag = "" Then Exit Sub

        If txtNo.Text = "" Then txtNo.Text = txtNo.Tag
        cmbKindC.SelectedIndex = -1
        ' Reads the next document's number for this kind. If no row exists, DP(0) throws, the
        ' reader is closed in Catch, and the form keeps its current document.
        Dim cmdDP As New SqlClient.SqlCommand("Select next_sanad from sanad_dp where kind = " & CInt(kind) & " and s_sanad= @s_sanad", DBYear)
        cmdDP.Parameters.AddWithValue("@s_sanad", txtNo.Text)
        Dim DP As SqlClient.SqlDataReader = cmdDP.ExecuteReader()
        Try
            Dim new_ As Integer : DP.Read()
            new_ = DP(0) : DP.Close()

            ' Before moving away, an existing document left in edit releases its edit flag, and a
            ' new unsaved one releases its reserved number.
            If P_No <> -1 And Not grd2.ReadOnly Then
                ExitFromEditPayment()
            ElseIf P_No = -1 And Not grd2.ReadOnly Then
                ExitFromReserv("sanad_dp" & SetCode(CInt(kind), 2), txtNo.Tag)
            End If

            ' The new number is loaded in view mode, so inEdit is cleared before CopyPayment and
            ' EnableBtn.
            P_No = new_
            inEdit = False
            CopyPayment(P_No)


            EnableBtn(inEdit)
        Catch ex As Exception
            DP.Close()
        End Try
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If txtNo.Text = "" And txtNo.Tag = "" Then Exit Sub

        If txtNo.Text = "" Then txtNo.Text = txtNo.Tag
        cmbKindC.SelectedIndex = -1
        ' This mirrors btnNext_Click but follows prev_sanad to the previous document.
        Dim cmdDP As New SqlClient.SqlCommand("Select prev_sanad from sanad_dp where kind = " & CInt(kind) & " and s_sanad= @s_sanad", DBYear)
        cmdDP.Parameters.AddWithValue("@s_sanad", txtNo.Text)
        Dim DP As SqlClient.SqlDataReader = cmdDP.ExecuteReader()
        Try
            Dim new_ As Integer : DP.Read()
            new_ = DP(0) : DP.Close()

            If P_No <> -1 And Not grd2.ReadOnly Then
                ExitFromEditPayment()
            ElseIf P_No = -1 And Not grd2.ReadOnly Then
                ExitFromReserv("sanad_dp" & SetCode(CInt(kind), 2), txtNo.Tag)
            End If

            P_No = new_

            inEdit = False
            CopyPayment(P_No)
            EnableBtn(inEdit)
        Catch ex As Exception
            DP.Close()
        End Try
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If IsClosedYear() Then Exit Sub
        If Not btnEdit.Enabled Then Exit Sub

        If Not sysAccess.U_Edit Then
            MessageBox.ShowMessage("شما اجازه ويرايش سند را نداريد", MessageBox.MessageDlgType.kError)
            Exit Sub

        End If

        ' After the year, button and permission checks, the document date must also pass
        ' AccessToEditLastSanads.
        If Not AccessToEditLastSanads(txtDate.Text) Then Exit Sub
        With cmdSetEditPayment
            .Parameters("@P_No").Value = P_No
            .Parameters("@Kind").Value = kind
            .Parameters("@User_ID").Value = sysLogin.UserID
            .ExecuteNonQuery()

            ' The procedure's first parameter decides the outcome. 1 grants the edit lock, 2 means
            ' the voucher is already issued, and 0 means the document was deleted. Any other value
            ' changes nothing.
            Select Case .Parameters(0).Value
                Case 1
                    inEdit = True
                    EnableForm(inEdit)
                    EnableBtn(FormStatus.Edit)
                    Select Case mformName
                        Case frmName.Daryafti
                            lblTitle.Text = "ويرايش اسناد دريافتي سياق شماره: " & txtNo.Text
                        Case frmName.Pardakhti
                            lblTitle.Text = "ويرايش اسناد پرداختي سياق شماره: " & txtNo.Text

                    End Select

                    ' In edit mode the center is reset to the logged-in user's center, so a save
                    ' writes that center.
                    txtMarkaz.Text = sysLogin.MarkzName
                    txtMarkaz.Tag = sysLogin.MarkzCode
                    txtNo.Focus()
                Case 2

                    MessageBox.ShowMessage("سند حسابداري اين سند صادر شده و قابل ويرايش نمي باشد", MessageBox.MessageDlgType.kError)
                Case 0

                    MessageBox.ShowMessage("اين سند قبلا حذف شده است", MessageBox.MessageDlgType.kError)
            End Select
        End With
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If IsClosedYear() Then Exit Sub
        If Not btnDelete.Enabled Then Exit Sub


        If Not sysAccess.U_Del Then
            MessageBox.ShowMessage("شما اجازه حذف سند را نداريد", MessageBox.MessageDlgType.kError)
            Exit Sub

        End If


        ' Nothing is deleted unless the user answers OK.
        If MessageBox.ShowMessage(Question_DelPayment(P_No), MessageBox.MessageDlgType.kQuestion) = DialogResult.OK Then

            Dim cmd As New SqlClient.SqlCommand("", DBYear)
            Dim trnYear As SqlClient.SqlTransaction
            trnYear = DBYear.BeginTransaction()

            ' The delete procedure and the voucher clean-up share one transaction.
            cmdDelPayment.Transaction = trnYear
            cmd.Transaction = trnYear
            Try


                With cmdDelPayment
                    ' The document number is taken from txtNo's text here, not from P_No.
                    .Parameters("@P_No").Value = txtNo.Text
                    .Parameters("@Kind").Value = kind
                    .Parameters("@User_ID").Value = sysLogin.UserID
                    .ExecuteNonQuery()
                End With

                With cmd
                    For Each r As DataRow In dt2.Rows
                        ' For each cheque, the debit is zeroed on voucher rows whose account
                        ' equals acccode and also starts with txtAcc1. For example, with Acc1
                        ' "101", acccode "10105" is cleared but "20105" is not.
                        .CommandText = "update sanad_dp set bed = 0 where acc like @accPrefix + '%' and acc = @acc and bed <>0  and s_sanad = @s_sanad"
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@accPrefix", txtAcc1.Text)
                        .Parameters.AddWithValue("@acc", r("acccode"))
                        .Parameters.AddWithValue("@s_sanad", r("S_Sanad"))
                        .ExecuteNonQuery()
                    Next
                End With

                trnYear.Commit()

                ' After the commit the form is reset to a new document.
                NewSanad()
            Catch Ex As SqlException

                Select Case Ex.Number

                    ' 547 is SQL Server's constraint-conflict error, and it is reported as the
                    ' document already being deleted.
                    Case 547
                        MessageBox.ShowMessage("اين سند قبلا حذف شده است", MessageBox.MessageDlgType.kError)
                    Case 50000
                        MessageBox.ShowMessage(Ex.Message, MessageBox.MessageDlgType.kError)
                    Case Else
                        MessageBox.ShowMessage(Ex.Number & Ex.Message, MessageBox.MessageDlgType.kError)
                End Select

                ' Every SqlException rolls back the delete and the debit clean-up after its
                ' message is shown.
                trnYear.Rollback()

            Finally

                trnYear.Dispose()
            End Try


        End If
    End Sub
End Class
End Namespace
