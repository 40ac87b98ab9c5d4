' Validates the document form before it is saved, checks a customer's credit limit against the
' year database, and deletes the current document. CheckInformation first re-runs the fields'
' Leave handlers so that account names and totals match the typed text. It then checks the header
' fields and every row of dtFactor, calls CheckControlHadeEtebar for the credit test, and finally
' fills in the commission amount. btnDelete_Click runs cmdDelFactor inside a transaction on DBYear
' and calls NewSanad only after the commit.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Component_Library
Imports Class_Library

Namespace الماس
Partial Public Class strFactor
	Inherits clsForm

    ''' <summary>
    ''' Returns False on the first failed check, after showing a message and moving focus to the
    ''' offending field or cell. Returns True once every check passes, and may have changed
    ''' txtPorsantMab and porsantIsFix by then.
    ''' </summary>
    Private Function CheckInformation() As Boolean
        ' The handlers are called with Nothing so that derived fields such as txtAccName1,
        ' txtPorsantName and lblMabKol are refreshed before the checks below read them.
        txtAcc1_Leave(Nothing, Nothing)
        txtAcc2_Leave(Nothing, Nothing)
        txtPorsant_Leave(Nothing, Nothing)
        txtShrh_Leave(Nothing, Nothing)
        txtMabD_Leave(Nothing, Nothing)
        txtDateModat_Leave(Nothing, Nothing)
        txtDarsad_Leave(Nothing, Nothing)
        grdFactor_CurrentRowChange(Nothing)
        CalcSum_txtLeave(Nothing, Nothing)

        ' A "**" or "//" left in the masked date means the date was not fully typed.
        If InStr(txtDate.Text, "**") > 0 Or InStr(txtDate.Text, "//") > 0 Then
            MessageBox.ShowMessage("تاریخ صحیح وارد نشده است", MessageBox.MessageDlgType.Information)
            txtDate.Focus()
            Return False
        End If

        ' The dates are compared as strings, so the range test is correct only when the date and
        ' the year limits share the same fixed-width layout.
        If txtDate.Text > sysLogin.DateE Or txtDate.Text < sysLogin.DateF Then
            MessageBox.ShowMessage("تاریخ وارد شده در محدوده سال جاری نمی باشد", MessageBox.MessageDlgType.Information)
            txtDate.Focus()
            Return False
        End If

        ' An empty name means the typed code did not resolve to an existing account.
        If txtAcc1.Text = "" Then
            MessageBox.ShowMessage("تعیین حساب مالی اجباری است ", MessageBox.MessageDlgType.Information)
            txtAcc1.Focus()
            Return False
        ElseIf txtAccName1.Text = "" Then
            MessageBox.ShowMessage("تعیین حساب موجود نمی باشد", MessageBox.MessageDlgType.Information)
            txtAcc1.Focus()
            Return False
        End If

        ' The second account is required only while it is visible, and the label's last character
        ' is dropped when its text is put into the message. A new document (F_Factor = -1) whose
        ' second account carries that Tag text is refused outright.
        If txtAcc2.Visible And txtAcc2.Text = "" Then
            MessageBox.ShowMessage(clsMessages.EnterX("حساب " & lblAcc2.Text.Substring(0, lblAcc2.Text.Length - 1)), MessageBox.MessageDlgType.Information)
            txtAcc2.Focus()
            Return False
        ElseIf txtAcc2.Visible And txtAccName2.Text = "" Then
            MessageBox.ShowMessage(clsMessages.NotValidX("حساب " & lblAcc2.Text.Substring(0, lblAcc2.Text.Length - 1)), MessageBox.MessageDlgType.Information)
            txtAcc2.Focus()
            Return False
        ElseIf F_Factor = -1 And txtAccName2.Tag = "تغییرات مالی " Then
            MessageBox.ShowMessage("این نوع سند توسط تولید ایجاد می شود", MessageBox.MessageDlgType.Information)
            txtAcc2.Focus()
            Return False
        End If

        ' The commission account is optional; it is rejected only when a code was typed but no
        ' name was found for it.
        If txtPorsant.Visible And txtPorsantName.Text = "" And txtPorsant.Text <> "" Then
            MessageBox.ShowMessage(clsMessages.NotValidX("حساب " & lblPorsant.Text.Substring(0, lblPorsant.Text.Length - 1)), MessageBox.MessageDlgType.Information)
            txtPorsant.Focus()
            Return False
        End If

        ' A trailing blank row (both key cells empty and the sum "0") is removed only when other
        ' rows exist. A single blank row is kept, so it then fails the id check below.
        Dim i As Integer = dtFactor.Rows.Count - 1
        If grdFactor.Item(i, 1) Is DBNull.Value Then grdFactor.Item(i, 1) = ""
        If grdFactor.Item(i, 2) Is DBNull.Value Then grdFactor.Item(i, 2) = ""
        If i > 0 AndAlso grdFactor.Item(i, 1) = "" AndAlso grdFactor.Item(i, 2) = "" AndAlso grdFactor.Item(i, nSum) = "0" Then dtFactor.Rows(i).Delete()

        For i = 0 To dtFactor.Rows.Count - 1

            ' Null cells are given defaults so that the string comparisons below never see DBNull.
            If dtFactor.Rows(i).Item("m") Is DBNull.Value Then dtFactor.Rows(i).Item("m") = 0
            If dtFactor.Rows(i).Item("t") Is DBNull.Value Then dtFactor.Rows(i).Item("t") = ""
            If dtFactor.Rows(i).Item("n") Is DBNull.Value Then dtFactor.Rows(i).Item("n") = "0"
            If dtFactor.Rows(i).Item("d") Is DBNull.Value Then dtFactor.Rows(i).Item("d") = "0"
            If dtFactor.Rows(i).Item("N_ID") Is DBNull.Value Then dtFactor.Rows(i).Item("N_ID") = "0"
            If dtFactor.Rows(i).Item("s") Is DBNull.Value Then dtFactor.Rows(i).Item("s") = "0"
            If dtFactor.Rows(i).Item("sh") Is DBNull.Value Then dtFactor.Rows(i).Item("sh") = "0"
            If dtFactor.Rows(i).Item("m") Is DBNull.Value Then dtFactor.Rows(i).Item("m") = "0"

            If dtFactor.Rows(i).Item("id").ToString() = "" Then
                MessageBox.ShowMessage("حساب تفصیل مشخص نشده است", MessageBox.MessageDlgType.Information)
                grdFactor.FocusCell(i, 1)
                Return False
            ElseIf dtFactor.Rows(i).Item("a").ToString() = "" Then
                MessageBox.ShowMessage(clsMessages.NotValidX("حساب کل"), MessageBox.MessageDlgType.Information)
                grdFactor.FocusCell(i, 1)
                Return False
            ElseIf dtFactor.Rows(i).Item("sh").ToString() = "" Or dtFactor.Rows(i).Item("sh") = "0" Then
                MessageBox.ShowMessage(clsMessages.EnterX("تعداد"), MessageBox.MessageDlgType.Information)
                grdFactor.FocusCell(i, CShort(nNum))
                Return False
            ElseIf Not (Factor = FactorKinds.HavaleMasraf Or Factor = FactorKinds.VorodTolid Or Factor = FactorKinds.HavaleAnbar Or Factor = FactorKinds.RasidAnbar Or Factor = FactorKinds.GhabzBargasht) AndAlso (dtFactor.Rows(i).Item("m") = "" Or dtFactor.Rows(i).Item("m") = "0") Then
                MessageBox.ShowMessage(clsMessages.EnterX("مبلغ "), MessageBox.MessageDlgType.Information)
                grdFactor.FocusCell(i, CShort(nMab))
                Return False
            End If
        Next i

        ' چک کردن اعتبار
        If Factor = FactorKinds.ForoshKala Then
            ' The credit limit is checked only for ForoshKala documents that show the second
            ' account.
            If txtAcc2.Visible = True Then
                If CheckControlHadeEtebar(txtAcc2.Tag, txtDate.Text) = False Then
                    ' When Prn_Msg.rowStr is true for this key, an exceeded limit blocks the save.
                    ' Otherwise the user is warned and may choose to continue.
                    If Prn_Msg.rowStr("8800009") Then
                        MessageBox.ShowMessage("اعتبار مشتری تکمیل شده است", MessageBox.MessageDlgType.Information)
                        txtAcc2.Focus()
                        Return False
                    ElseIf MessageBox.ShowMessage("اعتبار مشتری تکمیل شده است" & vbCrLf & "خریدار اعتبار تکمیل شده اخطار می دهد" & vbCrLf & vbCrLf & "آیا مایل به ادامه عملیات هستید؟", MessageBox.MessageDlgType.Question) = Windows.Forms.DialogResult.Cancel Then
                        txtAcc2.Focus()
                        Return False
                    End If
                End If
            End If
        End If

        ' محاسبه پورسانت
        If txtPorsantName.Text <> "" Then
            ' The commission is the sum of m × sh / 100 over the rows with a non-zero sh. For
            ' example, rows with m 2,000 and sh 3 and with m 1,000 and sh 5 give 60 + 50 = 110.
            If Prn_Msg.rowStr("8800017") Then
                Dim mablagh As Double = 0
                Dim dr As DataRow
                For Each dr In dtFactor.Rows
                    If dr("sh").ToString() <> "" And dr("sh").ToString() <> "0" Then
                        mablagh = mablagh + Money2Float(dr("m")) * dr("sh") / 100
                    End If
                Next
                txtPorsantMab.Text = Float2Money(mablagh)
            Else

                ' The dialog lets the user choose either a fixed commission or a percentage.
                Dim dlg As New انبار.dlgStrInputValue(انبار.dlgStrInputValue.Type.CalcSanad)
                dlg.rdbFix.Checked = porsantIsFix
                If KindVahed.K_Float <> 0 Then
                    dlg.txtFix.MaskType = MaskTextBox.Type.Money
                    dlg.txtFix.MaxFloatLength = KindVahed.K_Float
                End If

                ' The dialog is prefilled from the last choice: the fixed amount, or the
                ' percentage kept in txtPorsantMab.Tag rounded to one decimal.
                If porsantIsFix Then dlg.txtFix.Text = Float2Money(txtPorsantMab.Text) Else dlg.txtDarsad.Text = System.Math.Round(CDbl(txtPorsantMab.Tag), 1)
                dlg.ShowDialog()
                If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
                    porsantIsFix = dlg.rdbFix.Checked
                    If porsantIsFix Then
                        txtPorsantMab.Text = dlg.txtFix.Text
                    Else
                        ' A percentage is applied to the document total and rounded to K_Float
                        ' decimals. For example, 2.5 on a total of 40,000 gives 1,000, and the
                        ' percentage is stored in Tag for the next time.
                        txtPorsantMab.Text = Float2Money(System.Math.Round(dlg.txtDarsad.Text * lblMabKol.Text / 100, KindVahed.K_Float))
                        txtPorsantMab.Tag = dlg.txtDarsad.Text
                    End If
                End If
            End If
        End If

        ' Cancelling the commission dialog still lets validation pass, and the earlier commission
        ' amount is kept.
        Return True
    End Function

    ''' <summary>
    ''' Returns False only when the account's earlier balance plus this document's total exceeds the
    ''' limit in txtEtebar. An empty code or an incomplete date skips the check.
    ''' </summary>
    Private Function CheckControlHadeEtebar(ByVal code As String, ByVal inDate As String) As Boolean
        If code = "" Then Return True

        If InStr(inDate, "**") > 0 Then Return True

        ' مانده اسناد قبلی
        Dim cmd As New SqlCommand("SELECT dbo.MandeSanadHesab(@code, @date)", DBYear)
        cmd.Parameters.AddWithValue("@code", code)
        cmd.Parameters.AddWithValue("@date", inDate)
        Dim sdr As SqlDataReader = cmd.ExecuteReader

        Dim manadeAnbar, manadeHesab As Long
        Try
            sdr.Read()
            ' lastMabKol is subtracted from the balance returned by MandeSanadHesab.
            manadeHesab = sdr.Item(0) - lastMabKol
            manadeAnbar = Money2Int(txtEtebar.Text)

            ' A zero limit means no limit is enforced.
            If manadeAnbar = 0 Then Return True
        Catch ex As Exception
            ' Any failure while reading the balance, such as a null result, is treated as being
            ' within the limit.
            manadeHesab = 0
            Return True
        Finally
            ' The reader is closed even on the early Returns in the Try block, so the connection
            ' is free for later commands.
            sdr.Close()
        End Try

        ' For example, a returned balance of 700 minus a lastMabKol of 200 gives 500; adding a
        ' total of 400 makes 900, which is above a limit of 800, so the method returns False.
        If manadeHesab + Money2Int(lblMabKol.Text) > manadeAnbar Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Deletes the document identified by F_Factor on behalf of the current user, then clears the
    ''' form for a new document.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If IsClosedYear() Then Exit Sub
        ' This guard stops the delete when the handler is reached while the button is hidden or
        ' disabled.
        If Not btnDelete.Enabled Or Not btnDelete.Visible Then Exit Sub

        If Not sysAccess.U_Del Then
            MessageBox.ShowMessage("متاسفانه شما به این عملیات دسترسی ندارید", MessageBox.MessageDlgType.Information)
            Exit Sub
        End If

        If IsClosedYear() Then Exit Sub

        ' اخطار تایید
        If MessageBox.ShowMessage(clsMessages.Question_DelFactor(txtNo.Text), MessageBox.MessageDlgType.Question) <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' The delete runs inside a transaction, so a failure leaves nothing partly removed.
        Dim tr As SqlTransaction = DBYear.BeginTransaction
        cmdDelFactor.Transaction = tr
        Try
            cmdDelFactor.Parameters("@Factor").Value = F_Factor
            cmdDelFactor.Parameters("@user").Value = sysLogin.UserID
            cmdDelFactor.ExecuteNonQuery()

            tr.Commit()
            ' NewSanad runs only after a successful commit, so the form keeps the document if the
            ' delete fails.
            NewSanad()
        Catch ex As SqlException
            Select Case ex.Number
                ' SQL Server error 547 is a constraint violation: other records still refer to
                ' this document.
                Case 547    ' exist in other table
                    MessageBox.ShowMessage("اطلاعات وارد شده در سند دیگری استفاده شده است" & vbCrLf & "امکان حذف سند وجود ندارد", MessageBox.MessageDlgType.Information)
                ' Error 50000 is a user-defined error raised in SQL, and its text is shown as it
                ' stands.
                Case 50000
                    MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Information)
                Case Else   ' other error
                    MessageBox.ShowMessage(ex.Number.ToString & ex.Message, MessageBox.MessageDlgType.Information)
            End Select
            ' The rollback happens after the message and only for SqlException; the Finally block
            ' disposes the transaction in every case.
            tr.Rollback()
        Finally
            tr.Dispose()
        End Try
    End Sub

End Class
End Namespace
