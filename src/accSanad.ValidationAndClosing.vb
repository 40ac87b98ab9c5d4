' Handles line editing, validation and closing for a voucher-entry form whose lines live in
' dtSanad and are shown in grdSanad. Pop-up dialogs fill the current line with an account code and
' its level titles, or with a description. Key handlers on the debit and credit columns allow only
' one side per line. Leaving either column recomputes the totals and the difference label.
' CheckInformation reruns that total, checks the date and every line, and gates the save offered
' on closing. After that prompt, closing either deletes the user's TS_SANAD row or passes the
' reserved number in txtSanad.Tag to ExitFromReserv, depending on S_Sanad.
Imports System.Data.SqlClient
Imports Class_Library.MessageBox
Imports Class_Library.Functions

Namespace الماس
Partial Public Class accSanad
    Inherits clsForm

    ''' <summary>
    ''' When an account was picked, CODE gets the full code and three title columns get the titles
    ''' of its prefixes through Title. For "110203", ACC_CODE gets the title of "11", ACC_MON the
    ''' title of "1102", and ACC_TAF the title of "110203". A four-character code leaves ACC_TAF
    ''' empty.
    ''' </summary>
    Private Sub PopopCode_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupCode.Closed
        'Close the pop-up
        If PopupCode.returnTitle <> "" Then
            dtSanad.Rows(grdSanad.CurrentRowIndex)("ACC_CODE") = Title(PopupCode.returnCode, "ACC_TYPE5")
            dtSanad.Rows(grdSanad.CurrentRowIndex)("ACC_MON") = Title(PopupCode.returnCode, "ACC_TYPE4")
            dtSanad.Rows(grdSanad.CurrentRowIndex)("ACC_TAF") = Title(PopupCode.returnCode, "ACC_TYPE3")
            dtSanad.Rows(grdSanad.CurrentRowIndex)("CODE") = PopupCode.returnCode
            colCode.txt = PopupCode.returnCode
            WriteNameKind(PopupCode.returnCode)
        End If
        ' The dialog is disposed whether or not a choice was made, so it cannot be shown again and
        ' each opening needs a new instance.
        PopupCode.Dispose()
    End Sub

    Private WithEvents PopupCode As dlgAccMenuAcc
    Private WithEvents PopupShrh As dlgAccMenuCode

    ''' <summary>
    ''' Puts the chosen text into the shrh column and its editor, then moves the caret to the end
    ''' and focuses the editor so typing continues after it.
    ''' </summary>
    Private Sub PopopShrh_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupShrh.Closed
        'Close the pop-up
        If PopupShrh.returnTitle <> "" Then
            dtSanad.Rows(grdSanad.CurrentRowIndex)("shrh") = PopupShrh.returnTitle
            colShrh.txt = PopupShrh.returnTitle
            colShrh.TextBox.SelectionStart = colShrh.txt.Length
            colShrh.TextBox.Focus()
        End If
        PopupShrh.Dispose()
    End Sub

    ''' <summary>
    ''' Looks up ACCOUNT.ACC_TITLE for one level of codeACC: ACC_TYPE5 uses the first 2 characters,
    ''' ACC_TYPE4 the first 4, and any other type the whole code. It returns "" for a 2-character
    ''' code unless the type is ACC_TYPE5, and for a 4-character code with ACC_TYPE3. It also
    ''' returns "" when Substring fails on a code that is too short or null. For example, "1102"
    ''' with ACC_TYPE4 queries "1102", but with ACC_TYPE3 it gives "".
    ''' </summary>
    Public Function Title(ByVal codeACC As String, ByVal type As String) As String
        Dim rd As SqlDataReader

        Try
            If (codeACC.Length = 2 And type <> "ACC_TYPE5") Then Return ""
            If codeACC.Length = 4 And type = "ACC_TYPE3" Then Return ""
            If type = "ACC_TYPE5" Then
                codeACC = codeACC.Substring(0, 2)
            ElseIf type = "ACC_TYPE4" Then
                codeACC = codeACC.Substring(0, 4)
            End If
        Catch ex As Exception
            Return ""
        End Try

        'Check if the code is kol, mon, taf or tafsily
        Try
            Dim cmd As New SqlCommand("SELECT ACC_TITLE FROM ACCOUNT WHERE ACC_CODE=@AccCode", DBYear)
            cmd.Parameters.AddWithValue("@AccCode", codeACC)
            rd = cmd.ExecuteReader
            ' If no row matches, Read returns False and rd(0) throws; a DBNull title makes CStr
            ' throw. Both cases end in "".
            rd.Read()
            codeACC = CStr(rd(0))
        Catch ex As Exception
            codeACC = ""
        Finally
            ' rd stays Nothing when the command or ExecuteReader failed, hence the check before
            ' closing.
            If rd IsNot Nothing Then rd.Close()
        End Try
        Return codeACC
    End Function

    Private Sub colBed_txtKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles colBed.txtKeyPress
        ' A line that already has a credit above zero swallows keys in the debit cell. Otherwise,
        ' when ACC_ARZ reads "True", the key opens btnArz_Click instead of being typed.
        If grdSanad.CurrentItem(4) > 0 Then
            e.Handled = True
        Else
            If dtSanad.Rows(grdSanad.CurrentRowIndex).Item("ACC_ARZ").ToString = "True" Then
                btnArz_Click(Nothing, Nothing)
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub colBes_txtKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles colBes.txtKeyPress
        ' Mirror of the debit handler: a positive debit blocks credit input.
        If grdSanad.CurrentItem(3) > 0 Then
            e.Handled = True
        Else
            If dtSanad.Rows(grdSanad.CurrentRowIndex).Item("ACC_ARZ").ToString = "True" Then
                btnArz_Click(Nothing, Nothing)
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub colMoney_txtLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles colBed.txtLeave, colBes.txtLeave
        Try
            Dim I, mBed, mBes As Double
            For I = 0 To dtSanad.Rows.Count - 1
                If grdSanad(I, 3) Is DBNull.Value Then grdSanad(I, 3) = 0
                If grdSanad(I, 4) Is DBNull.Value Then grdSanad(I, 4) = 0
                If grdSanad(I, 3) = "" Then grdSanad(I, 3) = 0
                If grdSanad(I, 4) = "" Then grdSanad(I, 4) = 0

                mBed += Money2Float(grdSanad(I, 3))
                mBes += Money2Float(grdSanad(I, 4))
            Next
            lblBed.Text = Float2Money(SetMoneyNumeric(mBed))
            lblBes.Text = Float2Money(SetMoneyNumeric(mBes))

            If mBed <> mBes Then
                tslDiff.Text = "اختلاف: " & Float2Money(SetMoneyNumeric(Math.Abs(mBed - mBes)))
            Else
                tslDiff.Text = ""
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmCheck(ByVal code As String)
        If code = "" Then Exit Sub
        ' A DBNull ACC_ARZ becomes -1, so only values 2 to 5 open the accCheck dialog.
        Dim ACC_VSTAT As Object = IIf(dtSanad.Rows(grdSanad.CurrentRowIndex)("ACC_ARZ") Is DBNull.Value, -1, dtSanad.Rows(grdSanad.CurrentRowIndex)("ACC_ARZ"))
        If (ACC_VSTAT = 2 OrElse ACC_VSTAT = 3 OrElse ACC_VSTAT = 4 OrElse ACC_VSTAT = 5) Then
            Dim frmChk As New مالی.accCheck(False)
            With frmChk
                .useInSanad = True
                .cmbHsb.Text = code

                ' The dialog title is the most specific non-empty one of the detail, middle and
                ' general labels.
                If lblTitleTaf.Text <> "" Then
                    .txtTitleH.Text = lblTitleTaf.Text
                ElseIf lblTitleMon.Text <> "" Then
                    .txtTitleH.Text = lblTitleMon.Text
                Else
                    .txtTitleH.Text = lblTitleKol.Text
                End If

                .txtCheck.Text = dtSanad.Rows(grdSanad.CurrentRowIndex)("ACC_CHK").ToString

                ' Only OK copies the dialog's fields back into the line, then refreshes the line
                ' display through WriteLineInfo.
                If .ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    dtSanad.Rows(grdSanad.CurrentRowIndex)("ACC_CHK") = .txtCheck.Text
                    dtSanad.Rows(grdSanad.CurrentRowIndex)("ACC_CHKH") = .cmbHsb.Text
                    dtSanad.Rows(grdSanad.CurrentRowIndex)("ACC_MABCHK") = .txtMab.Text
                    dtSanad.Rows(grdSanad.CurrentRowIndex)("ACC_DATECHK") = .txtDateC.Text
                    dtSanad.Rows(grdSanad.CurrentRowIndex)("ACC_MABD_CHK") = .txtMabD.Text
                    WriteLineInfo()
                End If
            End With
        End If
    End Sub

    Private Sub EnableForm(ByVal status As Boolean)
        ' txtSanad and the editing controls are never enabled together: choosing a number and
        ' editing lines are separate states.
        txtSanad.Enabled = Not status
        txtDate.Enabled = status
        grdSanad.ReadOnly = Not status

        btnArz.Enabled = status
        btnDelChk.Enabled = status
        btnEdtChk.Enabled = status
    End Sub

    Private Function CheckInformation() As Boolean
        ' Refreshes lblBed and lblBes first, because the balance rule below compares those label
        ' texts.
        Call colMoney_txtLeave(Nothing, Nothing)

        ' Rejects a date whose mask still has empty parts.
        If InStr(txtDate.Text, "//") > 0 Or InStr(txtDate.Text, " /   /") > 0 Then
            ShowMessage("تاریخ وارد شده غیرمجاز است", MessageDlgType.Warning)
            txtDate.Focus()
            Return False
        ElseIf S_Sanad <> -3 Then
            If (txtDate.Text > sysLogin.DateE Or txtDate.Text < sysLogin.DateF) Then
                ShowMessage("تاریخ وارد شده خارج از سال مالی فعلی میباشد", MessageDlgType.Warning)
                txtDate.Focus()
                Return False
            End If
        ElseIf S_Sanad = -3 Then
            If (txtDate.Text > mDateE Or txtDate.Text < mDateF) Then
                ShowMessage("تاریخ وارد شده خارج از سال مالی فعلی میباشد", MessageDlgType.Warning)
                txtDate.Focus()
                Return False
            End If
        End If

        Dim lastSat As Integer = dtSanad.Rows.Count - 1
        ' A blank last line is dropped only when other lines exist; a single blank line stays and
        ' then fails the code check.
        If lastSat > 0 Then
            If grdSanad(lastSat, 1).ToString = "" AndAlso grdSanad(lastSat, 2).ToString = "" AndAlso grdSanad(lastSat, 3) = "0" AndAlso grdSanad(lastSat, 4) = "0" Then
                dtSanad.Rows(lastSat).Delete()
            End If
        End If

        ' Mended: the checks read the lines as the grid and btnOK_Click have them (code, description,
        ' debit, credit), not the CODE/ACC_CODE/ACC_MEM/ACC_NFOZ columns no typed line has.
        For I As Integer = 0 To dtSanad.Rows.Count - 1
            ' Lines are checked in order, and the first failure focuses the offending cell and
            ' stops validation.
            If dtSanad.Rows(I).Item(FN.N_HesabCode) Is DBNull.Value Then
                ShowMessage("کد حساب را انتخاب نمایید", MessageDlgType.Warning)
                grdSanad.FocusCell(I, 1)
                Return False
            ElseIf dtSanad.Rows(I).Item(FN.N_HesabCode) = "" Then
                ShowMessage("کد حساب را انتخاب نمایید", MessageDlgType.Warning)
                grdSanad.FocusCell(I, 1)
                Return False
            ElseIf dtSanad.Rows(I).Item("X_Sharh").ToString = "" Then
                ShowMessage("شرح اضافی را وارد نمایید", MessageDlgType.Warning)
                grdSanad.FocusCell(I, 1)
                Return False
            ElseIf dtSanad.Rows(I).Item(FN.M_Bed) = 0 And dtSanad.Rows(I).Item(FN.M_Bes) = 0 And (S_Sanad <> -5 And Not edtSanadEf) Then
                ShowMessage("مبلغ بدهی یا بستانکاری را وارد نمایید", MessageDlgType.Warning)
                grdSanad.FocusCell(I, 3)
                Return False
            End If
        Next

        ' Equality is of the formatted totals as displayed.
        If lblBed.Text <> lblBes.Text And (S_Sanad <> -5 And Not edtSanadEf) Then
            ShowMessage("مجموع بدهی با مجموع بستانکاری برابر نیست" & vbCrLf & "سند قابل ثبت نمی باشد", MessageDlgType.Warning)
            grdSanad.FocusCell(0, 3)
            Return False
        End If
        Return True
    End Function

    Private Sub accSanad_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The save prompt appears only when the form is editable and the first line has content;
        ' an empty table skips it.
        ' Mended: the first line's account code is the grid's code column, FN.N_HesabCode.
        If Not grdSanad.ReadOnly AndAlso dtSanad.Rows.Count > 0 AndAlso dtSanad.Rows(0).Item(FN.N_HesabCode).ToString <> "" Then
            ' Yes validates and saves, keeping the form open if either fails. No closes without
            ' saving, and Cancel keeps the form open.
            Select Case ShowMessage("ایا اطلاعات ذخیره شود", MessageDlgType.YesNoCancel)
                Case Windows.Forms.DialogResult.Yes
                    If Not CheckInformation() Then e.Cancel = True : Exit Sub
                    btnOK_Click(Nothing, Nothing)
                    ' Closing is cancelled unless lastSaveSucceeded is set after btnOK_Click runs.
                    If Not lastSaveSucceeded Then e.Cancel = True : Exit Sub
                Case Windows.Forms.DialogResult.No

                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' S_Sanad -1 marks a new voucher whose number was reserved; any other value on an editable
        ' form is an existing voucher being edited.
        If S_Sanad <> -1 And Not grdSanad.ReadOnly Then
            ExitFromEditSanad()
        ElseIf (S_Sanad = -1 And Not grdSanad.ReadOnly) Then 'add state
            ExitFromReserv("EXECfn_ReservNumberSanad", txtSanad.Tag)
        End If
    End Sub

    Private Sub ExitFromEditSanad()
        ' Removes this voucher's TS_SANAD row for the current user only. Errors are ignored so the
        ' form can still close.
        Dim cmdDeleteNotSave As New SqlCommand("DELETE FROM TS_SANAD WHERE S_ID=@SanadID AND S_User=@UserID", DBYear)
        cmdDeleteNotSave.Parameters.AddWithValue("@SanadID", S_Sanad)
        cmdDeleteNotSave.Parameters.AddWithValue("@UserID", sysLogin.UserID)
        Try
            cmdDeleteNotSave.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnMandeAcc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMandeAcc.Click
        ' Takes the account from the line's CODE, falling back to the text typed in grid column 1,
        ' and leaves the label untouched when both are empty.
        Dim acc As String = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("CODE").ToString
        If acc = "" Then
            If grdSanad(grdSanad.CurrentRowIndex, 1) Is DBNull.Value Then Exit Sub
            If grdSanad(grdSanad.CurrentRowIndex, 1) = "" Then Exit Sub
            acc = grdSanad(grdSanad.CurrentRowIndex, 1)
        End If

        Dim cmd As New SqlCommand("EXEC spc_MandeHesabAcc @Acc", DBYear)
        cmd.Parameters.AddWithValue("@Acc", acc)
        Dim rd As SqlDataReader = cmd.ExecuteReader

        Try
            rd.Read()
            lblMandeAcc.Text = Float2Money(SetMoneyNumeric(rd.Item(0)))
            ' A non-negative balance gets " (ب)" in green. A negative one loses the first
            ' character of its formatted text and gets " (ط)" in pink.
            If rd(0) >= 0 Then
                lblMandeAcc.Text &= " (ب)"
                lblMandeAcc.ForeColor = Color.LimeGreen
            Else
                lblMandeAcc.Text = lblMandeAcc.Text.Substring(1, lblMandeAcc.Text.Length - 1) & " (ط)"
                lblMandeAcc.ForeColor = Color.DeepPink
            End If
            ' The label's Tag keeps the account whose balance is shown.
            lblMandeAcc.Tag = acc
        Catch ex As Exception
            lblMandeAcc.Text = "0"
        Finally
            rd.Close()
        End Try
    End Sub

    Private Sub colCode_txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles colCode.txtEnter
        ' Keeps the line's CODE as it was on entering the code cell, in lastAcc.
        lastAcc = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("CODE").ToString
    End Sub
End Class
End Namespace
