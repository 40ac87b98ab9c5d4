Imports Class_Library
Namespace الماس
Partial Public Class cbnDP
    Inherits clsForm

    Private lastSaveSucceeded As Boolean

    ''' <summary>
    ''' Writes the voucher header and all of its grid rows inside one transaction, then releases the
    ''' edit lock and the number reservation and returns the form to view mode.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' cbnDP_Closing reads this flag after calling this handler to decide whether the form may
        ' close, so it is cleared on every click and set only on the success paths below.
        lastSaveSucceeded = False
        ' P_No of -1 marks a voucher not yet stored, so only new vouchers need the add permission.
        If P_No = -1 AndAlso Not sysAccess.U_ADD Then
            MessageBox.ShowMessage(فاقد_اعتباری_برای_اضافه, MessageBox.MessageDlgType.Warning)
            Exit Sub
        End If
        ' When the form is opened from an invoice, saving only checks that the typed invoice
        ' number matches F_No or Kh_No, then closes the dialog with OK without touching the
        ' database.
        If btnEdit.Visible And inFactor Then
            If F_No <> "" AndAlso txtFactor.Text <> "" AndAlso txtFactor.Text <> F_No Then
                MessageBox.ShowMessage("کاربر گرامی، شما اجازه ندارید قبض را به فاکتور با شماره" _
                + txtFactor.Text + "پیوست نمایید.", MessageBox.MessageDlgType.Warning)
                Exit Sub
            End If
            If Kh_No <> "" AndAlso txtFactor.Text <> "" AndAlso txtFactor.Text <> Kh_No Then
                MessageBox.ShowMessage("کاربر گرامی، شما اجازه ندارید قبض را به فاکتور با شماره" _
                + txtFactor.Text + "پیوست نمایید.", MessageBox.MessageDlgType.Warning)
                Exit Sub
            End If
            DialogResult = Windows.Forms.DialogResult.OK
            lastSaveSucceeded = True
            Exit Sub
        End If
        ' Because the button state is checked here, a save started from the closing prompt also
        ' does nothing while the button is disabled or hidden.
        If Not btnSave.Enabled Or Not btnSave.Visible Then Exit Sub
        If IsClosedYear() Then Exit Sub
        If CheckInformation() = False Then Exit Sub
        Dim cmdinfc As New SqlClient.SqlCommand("", DBYear)
        Dim PARENT_No As Integer
        ' Every command used below is given this transaction, so the header, item deletes, item
        ' inserts and linked updates are committed or rolled back together.
        Dim trn As SqlClient.SqlTransaction = DBYear.BeginTransaction
        cmdInsHdr.Transaction = trn
        cmdEditHdr.Transaction = trn
        cmdInsITM.Transaction = trn
        cmdDelITM.Transaction = trn
        cmdinfc.Transaction = trn
        Try
            If P_No = -1 Then
                ' An empty number box is sent as -1.
                cmdInsHdr.Parameters(DBParameter.P01).Value = IIf(txtNo.Text = "", -1, txtNo.Text)
                cmdInsHdr.Parameters(DBParameter.P02).Value = txtDate.Text
                cmdInsHdr.Parameters(DBParameter.P03).Value = txtMarkaz.Tag
                cmdInsHdr.Parameters(DBParameter.P04).Value = sysLogin.UserID
                cmdInsHdr.Parameters(DBParameter.P05).Value = kind
                cmdInsHdr.Parameters(DBParameter.P37).Value = txtMoshtari.Text
                cmdInsHdr.Parameters(DBParameter.P38).Value = DBNull.Value
                cmdInsHdr.Parameters(DBParameter.P39).Value = IsArz()
                cmdInsHdr.Parameters(DBParameter.P08).Value = Money2Float(lblSum.Text)
                cmdInsHdr.ExecuteNonQuery()
                ' The stored header number is read back from the command's first parameter after
                ' the insert and becomes the parent of every item row.
                PARENT_No = CType(cmdInsHdr.Parameters(0).Value, Integer)
            Else
                cmdEditHdr.Parameters(DBParameter.P01).Value = txtNo.Text
                cmdEditHdr.Parameters(DBParameter.P02).Value = txtDate.Text
                cmdEditHdr.Parameters(DBParameter.P03).Value = txtMarkaz.Tag
                cmdEditHdr.Parameters(DBParameter.P04).Value = sysLogin.UserID
                cmdEditHdr.Parameters(DBParameter.P05).Value = kind
                cmdEditHdr.Parameters(DBParameter.P37).Value = txtMoshtari.Text
                cmdEditHdr.Parameters(DBParameter.P38).Value = IIf(txtSanad.Text = "", DBNull.Value, CObj(txtSanad.Text))
                cmdEditHdr.Parameters(DBParameter.P39).Value = IsArz()
                cmdEditHdr.Parameters(DBParameter.P08).Value = Money2Float(lblSum.Text)
                cmdEditHdr.ExecuteNonQuery()
                ' On edit, all stored items of this number and kind are deleted, and the loop
                ' below inserts the grid rows again, so the grid becomes the complete item list.
                cmdDelITM.Parameters(DBParameter.P01).Value = P_No
                cmdDelITM.Parameters(DBParameter.P06).Value = kind
                PARENT_No = P_No
                cmdDelITM.ExecuteNonQuery()
            End If
            Dim DtRow As DataRow
            For Each DtRow In dtNghdBnk.Rows
                ' Null _Tag and dch values are written back into the row as 0 before they are
                ' sent.
                If DtRow(_Tag) Is DBNull.Value Then DtRow(_Tag) = 0
                If DtRow(dch) Is DBNull.Value Then DtRow(dch) = 0
                cmdInsITM.Parameters(DBParameter.P07).Value = PARENT_No
                cmdInsITM.Parameters(DBParameter.P05).Value = kind
                cmdInsITM.Parameters(DBParameter.P11).Value = DtRow(Vahed)
                ' An mbKol equal to NO_LETTER is sent as False, and any other value as True.
                cmdInsITM.Parameters(DBParameter.P14).Value = IIf(DtRow(mbKol) = NO_LETTER, False, True)
                ' A row without a SanadItem sends 0.
                If IsDBNull(DtRow(SanadItem)) Then
                    cmdInsITM.Parameters(DBParameter.P09).Value = 0
                Else
                    cmdInsITM.Parameters(DBParameter.P09).Value = Convert.ToInt64(DtRow(SanadItem))
                End If
                cmdInsITM.Parameters(DBParameter.P10).Value = DtRow(cl_gr_ts).ToString

                cmdInsITM.Parameters(DBParameter.P08).Value = Money2Float(CStr(DtRow(Mablagh)))

                cmdInsITM.Parameters(DBParameter.P13).Value = DtRow(TOTAL_REC)
                cmdInsITM.Parameters(DBParameter.P28).Value = DtRow(_Tag)
                cmdInsITM.Parameters(DBParameter.P29).Value = DtRow(dch)
                ' An empty tashim is sent as NULL.
                cmdInsITM.Parameters(DBParameter.P12).Value = IIf(DtRow(tashim).ToString = "", DBNull.Value, DtRow(tashim))
                cmdInsITM.Parameters(DBParameter.P15).Value = DtRow(chooz)
                cmdInsITM.Parameters(DBParameter.P36).Value = txtMoshtari.Tag
                cmdInsITM.ExecuteNonQuery()
                ' Rows linked to a SanadItem also update the linked records, using the same
                ' transaction.
                If DtRow(SanadItem).ToString <> "" Then
                    cmdinfc.Parameters.Clear()
                    cmdinfc.Parameters.AddWithValue("@SanadItem", DtRow(SanadItem))
                    cmdinfc.Parameters.AddWithValue("@chooz", DtRow(chooz))
                    cmdinfc.CommandText = "update cbn_hesab set soud=cbn_hesab.soud-n_nsnb.soud," _
                        + txtMoshtariTitle.Text + " where item=@SanadItem "
                    cmdinfc.CommandText += " update n_nsnb set dsc_tafsili=@chooz" _
                        & " where n_item=@SanadItem"
                    Try
                        ' Only chooz values 0, 3, 5, 7 and 8 also move the linked sanad's date to
                        ' the voucher date. Any error in this check is swallowed, and the first
                        ' two updates still run.
                        If DtRow(chooz) = 0 Or DtRow(chooz) = 3 _
                        Or DtRow(chooz) = 5 Or DtRow(chooz) = 7 _
                        Or DtRow(chooz) = 8 Then
                            cmdinfc.Parameters.AddWithValue("@tarikh_sanad", txtDate.Text)
                            cmdinfc.CommandText += " update n_sanad set" _
                            + " tarikh_sanad=@tarikh_sanad" _
                            + " where item=@SanadItem "
                        End If
                    Catch
                    End Try
                    cmdinfc.ExecuteNonQuery()
                End If
            Next
            ' The commit happens only after every row has been written.
            trn.Commit()
            ' P_No is still -1 here for a new voucher, which selects the insert message before
            ' P_No takes the stored number.
            If P_No = -1 Then
                MessageBox.ShowMessage("ثبت صورت وضعیت شماره" + txtNo.Text _
                + "با موفقيت انجام شد.", MessageBox.MessageDlgType.Information)
                P_No = PARENT_No
            Else
                MessageBox.ShowMessage("اصلاح صورت وضعیت شماره" + txtNo.Text _
                + "با موفقيت انجام شد.", MessageBox.MessageDlgType.Information)
            End If

            ' Success is recorded before the follow-up steps, so an error in the automatic sanad
            ' below does not make a save count as failed.
            lastSaveSucceeded = True
            ExitFromEditPayment()
            ExitFromReserv("N.Dp.Sched-" + SetCode(kind, 2), txtNo.Tag)
            Try
                ' With K_Auto set, the sanad is created straight away. Its errors are shown as a
                ' warning, and the Finally returns the form to view mode in either case.
                If KindVahed.K_Auto = True Then btnSanad_Click(Nothing, Nothing)
            Catch ex As Exception
                MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Warning)
            Finally
                EnableForm(False)
                EnableBtn(FormStatus.Show)
                If inFactor Then DialogResult = Windows.Forms.DialogResult.OK
            End Try
            If mformName = frmName.Daryaft Then
                lblTitle.Text = "صورتجلسه مطالبات ارائه شده شماره" + txtNo.Text
            ElseIf mformName = frmName.Pardakht Then
                lblTitle.Text = "صورت وضعیت پرداخت شده شماره" + txtNo.Text
            End If
            checkChanged = True

        Catch ex As SqlClient.SqlException
            ' Number 2627 is SQL Server's unique-key violation, and 50000 is the number of a
            ' message raised by RAISERROR without an explicit number, so that text is shown as
            ' written.
            Select Case ex.Number
                Case 2627
                    MessageBox.ShowMessage(DuplicateCode, MessageBox.MessageDlgType.Warning)
                    txtSanad.Focus()
                    trn.Rollback()
                Case 50000
                    MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Warning)
                    grdNghdBnk.Focus()
                    trn.Rollback()
                Case Else
                    MsgBox(ex.Number & " : " & ex.Message)
            End Select
        Finally
            ' The transaction is disposed on every path, whether it was committed or rolled back.
            trn.Dispose()
        End Try
    End Sub

End Class
End Namespace
