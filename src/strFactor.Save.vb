' Saves an invoice header and its item rows in one transaction on DBYear. When F_Factor is -1 it
' inserts a new header; otherwise it updates the header, deletes all existing items and inserts
' them again from dtFactor. A second command then runs the posting-control procedure together with
' one insert per row of dtKA. For a new invoice, it reads back the number the database assigned.
' It commits before optional automatic voucher creation, so voucher errors only show a warning,
' and it updates the shared state F_Factor, txtNo and txtNo.Tag so that the next save edits the
' same record.
Imports Class_Library
Imports System.Data.SqlClient
Namespace الماس
Partial Public Class strFactor
    Inherits clsForm
    ''' <summary>
    ''' Set to False at the start of every click and to True only right after the commit, so it
    ''' tells whether the latest attempt committed.
    ''' </summary>
    Private lastSaveSucceeded As Boolean

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        lastSaveSucceeded = False
        ' An F_Factor of -1 marks an unsaved invoice, and only adding one needs U_ADD; edits pass
        ' this check.
        If F_Factor = -1 AndAlso sysAccess.U_ADD = False Then MessageBox.ShowMessage(msgAccessAdd) : Exit Sub
        ' Even a call made from code stops here while the button is disabled or hidden.
        If btnSave.Enabled = False Or btnSave.Visible = False Then Exit Sub

        ' These guards run before a transaction is opened, so an early exit leaves nothing to roll
        ' back.
        If clsGeneralModule.IsClosedYear Then Exit Sub
        If CheckInformation() = False Then Exit Sub
        Dim fac_no As Integer

        '-------------------- Begin Work -----------------
        Dim TR As SqlClient.SqlTransaction = DBYear.BeginTransaction
        ' Every command run on DBYear while TR is pending must carry TR, or SqlClient refuses to
        ' execute it; cmdCheckPost and the read-back adapter below get it too.
        cmdInsHdr.Transaction = TR
        cmdEditHdr.Transaction = TR
        cmdInsITM.Transaction = TR
        cmdDelITM.Transaction = TR
        Try
            '----------------------------------------------- Save Factor ------------------
            If F_Factor = -1 Then
                '-------------------------------------------- ثبت اطلاعات سربرگ فاکتور ----------------
                cmdInsHdr.Parameters("@no").Value = IIf(txtNo.Text = "", -1, txtNo.Text)
                cmdInsHdr.Parameters("@tarikh").Value = txtDate.Text
                cmdInsHdr.Parameters("@markaz").Value = txtMarkaz.Tag
                cmdInsHdr.Parameters("@user").Value = sysLogin.UserID
                cmdInsHdr.Parameters("@kind").Value = fKind
                cmdInsHdr.Parameters("@acc_1").Value = txtAcc1.Text
                ' Kinds in the first list store the second account in @acc_2, RasidEnteghali
                ' stores it in @acc_no, and every other kind sends DBNull.Value for both.
                Select Case Factor
                    Case FactorKinds.KharidKala, FactorKinds.MarjoForosh, FactorKinds.RasidAnbar, FactorKinds.ForoshKala, FactorKinds.MarjoKharid, FactorKinds.ForoshAmani, FactorKinds.HavaleAnbar, FactorKinds.PishFactor, strFactor.FactorKinds.SefareshKharid
                        cmdInsHdr.Parameters("@acc_2").Value = txtAcc2.Text
                        cmdInsHdr.Parameters("@acc_no").Value = DBNull.Value
                    Case FactorKinds.RasidEnteghali
                        cmdInsHdr.Parameters("@acc_no").Value = txtAcc2.Text
                        cmdInsHdr.Parameters("@acc_2").Value = DBNull.Value
                    Case Else
                        cmdInsHdr.Parameters("@acc_2").Value = DBNull.Value
                        cmdInsHdr.Parameters("@acc_no").Value = DBNull.Value
                End Select
                If Factor = FactorKinds.HavaleMasraf Or Factor = FactorKinds.GhabzBargasht Or Factor = FactorKinds.VorodTolid Then
                    cmdInsHdr.Parameters("@storeCode").Value = DBNull.Value
                Else
                    cmdInsHdr.Parameters("@storeCode").Value = DBNull.Value
                End If
                ' An empty serial is stored as DBNull.Value rather than an empty string.
                cmdInsHdr.Parameters("@serial").Value = IIf(txtSerial.Text <> "", txtSerial.Text, System.DBNull.Value)
                cmdInsHdr.Parameters("@tarikh_tahvil").Value = txtDateTahvil.Text
                cmdInsHdr.Parameters("@kol_tozihat").Value = ""
                ' Money2Float turns the formatted totals shown in the labels back into numbers.
                cmdInsHdr.Parameters("@mablagh").Value = Functions.Money2Float(lblMab.Text)
                cmdInsHdr.Parameters("@mablagh_kosorat").Value = Functions.Money2Float(lblKosorat.Text)
                cmdInsHdr.Parameters("@mablagh_ezafat").Value = Functions.Money2Float(lblEzafat.Text)
                cmdInsHdr.Parameters("@kol_mablagh").Value = Functions.Money2Float(lblMabKol.Text)
                ' IIf always evaluates both of its arguments, so the conversion in the next line
                ' runs even when the text is empty.
                cmdInsHdr.Parameters("@porsant").Value = IIf(txtPorsant.Text = "", System.DBNull.Value, txtPorsant.Text)
                cmdInsHdr.Parameters("@mablagh_porsant").Value = IIf(txtPorsantMab.Text = "", System.DBNull.Value, Functions.Money2Float(txtPorsantMab.Text))
                cmdInsHdr.Parameters("@porsantIsFix").Value = porsantIsFix
                cmdInsHdr.Parameters("@isDarsad").Value = chkDarsad.Checked
                cmdInsHdr.Parameters("@mablagh_avarez").Value = Functions.Money2Float(lblAvarez.Text)
                cmdInsHdr.Parameters("@mablagh_maliat").Value = Functions.Money2Float(lblMaliat.Text)
                cmdInsHdr.Parameters("@Driver").Value = txtDriver.Text
                cmdInsHdr.ExecuteNonQuery()
                ' Parameters(0) is read after execution as the new row's ID. That ID keys the
                ' items and the lookup by ID further down, and it is separate from the displayed
                ' number.
                fac_no = cmdInsHdr.Parameters(0).Value
            Else   '--------------------- Edit Factor -----------------
                '-------------------------------------------- ثبت اطلاعات سربرگ فاکتور ----------------
                cmdEditHdr.Parameters("@no").Value = F_Factor
                cmdEditHdr.Parameters("@tarikh").Value = txtDate.Text
                cmdEditHdr.Parameters("@markaz").Value = txtMarkaz.Tag
                cmdEditHdr.Parameters("@user").Value = sysLogin.UserID
                cmdEditHdr.Parameters("@acc_1").Value = txtAcc1.Text
                ' Account placement follows the same rule as the insert branch.
                Select Case Factor
                    Case FactorKinds.KharidKala, FactorKinds.MarjoForosh, FactorKinds.RasidAnbar, FactorKinds.ForoshKala, _
                    FactorKinds.MarjoKharid, FactorKinds.ForoshAmani, FactorKinds.HavaleAnbar, FactorKinds.PishFactor, strFactor.FactorKinds.SefareshKharid
                        cmdEditHdr.Parameters("@acc_2").Value = txtAcc2.Text
                        cmdEditHdr.Parameters("@acc_no").Value = DBNull.Value
                    Case FactorKinds.RasidEnteghali
                        cmdEditHdr.Parameters("@acc_no").Value = txtAcc2.Text
                        cmdEditHdr.Parameters("@acc_2").Value = DBNull.Value
                    Case Else
                        cmdEditHdr.Parameters("@acc_2").Value = DBNull.Value
                        cmdEditHdr.Parameters("@acc_no").Value = DBNull.Value
                End Select
                If Factor = FactorKinds.HavaleMasraf Or Factor = FactorKinds.GhabzBargasht Or Factor = FactorKinds.VorodTolid Then
                    cmdEditHdr.Parameters("@storeCode").Value = DBNull.Value
                Else
                    cmdEditHdr.Parameters("@storeCode").Value = DBNull.Value
                End If
                cmdEditHdr.Parameters("@serial").Value = IIf(txtSerial.Text <> "", txtSerial.Text, System.DBNull.Value)
                cmdEditHdr.Parameters("@tarikh_tahvil").Value = txtDateTahvil.Text
                cmdEditHdr.Parameters("@kol_tozihat").Value = ""
                cmdEditHdr.Parameters("@mablagh").Value = Functions.Money2Float(lblMab.Text)
                cmdEditHdr.Parameters("@mablagh_kosorat").Value = Functions.Money2Float(lblKosorat.Text)
                cmdEditHdr.Parameters("@mablagh_ezafat").Value = Functions.Money2Float(lblEzafat.Text)
                cmdEditHdr.Parameters("@kol_mablagh").Value = Functions.Money2Float(lblMabKol.Text)
                cmdEditHdr.Parameters("@porsant").Value = IIf(txtPorsant.Text = "", System.DBNull.Value, txtPorsant.Text)
                cmdEditHdr.Parameters("@mablagh_porsant").Value = IIf(txtPorsantMab.Text = "", System.DBNull.Value, Functions.Money2Float(txtPorsantMab.Text))
                cmdEditHdr.Parameters("@porsantIsFix").Value = porsantIsFix
                cmdEditHdr.Parameters("@isDarsad").Value = chkDarsad.Checked
                cmdEditHdr.Parameters("@mablagh_avarez").Value = Functions.Money2Float(lblAvarez.Text)
                cmdEditHdr.Parameters("@mablagh_maliat").Value = Functions.Money2Float(lblMaliat.Text)
                cmdEditHdr.Parameters("@Driver").Value = txtDriver.Text
                cmdEditHdr.ExecuteNonQuery()

                '-------------------------------------------- Delete All Item's Factor ----------------
                cmdDelITM.Parameters("@no").Value = F_Factor
                ' An edit keeps its ID. Deleting all items first and reinserting the grid makes
                ' the grid the complete item set, so rows removed in the grid disappear from the
                ' table.
                fac_no = F_Factor
                cmdDelITM.ExecuteNonQuery()
            End If
            '-------------------------------------------- ثبت ريز اقلام فاکتور---------------------
            Dim i As Integer = 0
            Dim dr As DataRow
            For Each dr In dtFactor.Rows
                ' Row numbers restart at 1 on each save and follow grid order; three rows get 1, 2
                ' and 3 whatever numbers they had before.
                i = i + 1
                cmdInsITM.Parameters("@factor_no").Value = fac_no
                cmdInsITM.Parameters("@row_no").Value = i
                cmdInsITM.Parameters("@shenase_kala").Value = dr.Item(F_col_code)
                cmdInsITM.Parameters("@nam_kala").Value = IIf(dr.Item(F_col_kala) Is DBNull.Value, "", dr.Item(F_col_kala))
                cmdInsITM.Parameters("@tedad").Value = CDbl(dr.Item(F_col_tedad))
                ' A blank unit is stored as 0.
                cmdInsITM.Parameters("@vahed").Value = IIf(dr.Item(F_col_unit).ToString = "", 0, dr.Item(F_col_unit))
                ' When the unit title is blank or cEmpty, the label comes from the caption column
                ' and @vahed_type below is 0. Otherwise the title is used and the type is 1.
                cmdInsITM.Parameters("@vahed_lbl").Value = IIf(dr.Item(F_col_unitTitle).ToString = cEmpty Or dr.Item(F_col_unitTitle).ToString = "", dr.Item(F_col_uCaption), dr.Item(F_col_unitTitle))
                cmdInsITM.Parameters("@kam_mablagh").Value = dr.Item(F_col_mab)
                cmdInsITM.Parameters("@vahed_type").Value = IIf(dr.Item(F_col_unitTitle).ToString = cEmpty Or dr.Item(F_col_unitTitle).ToString = "", 0, 1)
                cmdInsITM.Parameters("@zarib").Value = dr.Item(F_col_zarib)
                cmdInsITM.Parameters("@mablagh").Value = Functions.Money2Float(dr.Item(F_col_priceF))
                cmdInsITM.Parameters("@mablagh_total").Value = dr.Item(F_col_total)
                cmdInsITM.Parameters("@tozihat").Value = dr.Item(F_col_tozih)
                ' @isModir is sent only while chkNaghd is visible; a DBNull cell becomes False,
                ' and a hidden checkbox sends DBNull.Value.
                cmdInsITM.Parameters("@isModir").Value = IIf(chkNaghd.Visible = True, CBool(IIf(dr.Item(F_col_Modir) Is DBNull.Value, 0, dr.Item(F_col_Modir))), DBNull.Value)
                cmdInsITM.Parameters("@serial").Value = dr.Item(F_col_serial)
                cmdInsITM.Parameters("@Modir_acc").Value = txtAcc1.Text
                ' Only RasidEnteghali sends the second account per item; other kinds send -1.
                cmdInsITM.Parameters("@Tafzili_acc").Value = IIf(Factor = FactorKinds.RasidEnteghali, txtAcc2.Text, -1)
                ' A per-item percentage is stored only when the cell is not empty and chkDarsad is
                ' checked.
                cmdInsITM.Parameters("@porsant").Value = IIf(dr.Item(strFactor.F_col_porsant).ToString <> "" And chkDarsad.Checked = True, dr.Item(strFactor.F_col_porsant), DBNull.Value)
                cmdInsITM.Parameters("@masraf").Value = IIf(dr.Item(strFactor.F_col_masraf).ToString <> "", dr.Item(strFactor.F_col_masraf), DBNull.Value)
                cmdInsITM.Parameters("@masraf2").Value = IIf(dr.Item(strFactor.F_col_masraf2).ToString <> "", dr.Item(strFactor.F_col_masraf2), DBNull.Value)
                cmdInsITM.ExecuteNonQuery()
            Next


            '------------------------------------------------------------- Control Posting ------------------
            Dim cmdCheckPost As New SqlCommand("spr_ControlPostingFac " & fac_no, DBYear)
            ' The label text is converted implicitly to a number for the comparison.
            If lblKosorat.Text > 0 Or lblEzafat.Text > 0 Then
                Dim drKosoratEzafat As DataRow
                Dim kaRow As Integer = 0
                For Each drKosoratEzafat In dtKA.Rows
                    kaRow = kaRow + 1
                    ' Each dtKA row appends an INSERT with numbered parameters. Two rows give
                    ' @kaMab1 to @kaDesc1 and @kaMab2 to @kaDesc2, and all of them run in the same
                    ' batch after the procedure.
                    cmdCheckPost.CommandText += " INSERT INTO FactorKA (factor_ID,mablagh,tafsili_ID,KB_desc) VALUES (" & fac_no & ",@kaMab" & kaRow & ",@kaTaf" & kaRow & ",@kaDesc" & kaRow & ") "
                    cmdCheckPost.Parameters.AddWithValue("@kaMab" & kaRow, drKosoratEzafat.Item("mablagh"))
                    cmdCheckPost.Parameters.AddWithValue("@kaTaf" & kaRow, drKosoratEzafat.Item("@tafID"))
                    cmdCheckPost.Parameters.AddWithValue("@kaDesc" & kaRow, drKosoratEzafat.Item("@desc"))
                Next
            End If
            cmdCheckPost.Transaction = TR
            ' A RAISERROR from the procedure surfaces here as SqlException 50000 and is handled
            ' below.
            cmdCheckPost.ExecuteNonQuery()
            If F_Factor = -1 Then   '----------------------------------- If Insert, Get Max Factor Number
                ' For a new invoice the displayed number is read back by ID inside TR, so the row
                ' is visible before the commit.
                Dim oDA As New SqlDataAdapter("Select no from factor where ID=" & fac_no, DBYear)
                Dim ds As New DataSet
                oDA.SelectCommand.Transaction = TR
                oDA.Fill(ds)
                txtNo.Text = ds.Tables(0).Rows(0).Item(0)
                MessageBox.ShowMessage("اين سند به شماره  " & txtNo.Text & " ثبت گرديد", MessageBox.MessageDlgType.Information)
                ' From now on F_Factor holds the ID, so a second click edits this record instead
                ' of inserting again.
                F_Factor = fac_no
            Else
                ' The message shows txtNo.Tag, the number the invoice had when loaded, and the tag
                ' is then updated to the current text.
                MessageBox.ShowMessage("سند با شمارة" & (" " + txtNo.Tag + " ") & "ويراستاري گرديد", MessageBox.MessageDlgType.Information)
                txtNo.Tag = txtNo.Text
            End If
            ' Committing before leaving edit mode and creating the voucher means later failures
            ' cannot undo the saved invoice.
            TR.Commit()
            lastSaveSucceeded = True
            ExitFromEditFactor()
            ' Releases the reservation keyed by "factor-", the two-character code of fKind and the
            ' number in txtNo.Tag.
            ExitFromReserv("factor-" & SetCode(fKind, 2), txtNo.Tag)
            ' The chkDarsad state is stored so that later sessions can restore it.
            SaveSetting(ProgramRegEdit, SubKeyPrg, Key_Darsad, chkDarsad.Checked)
            ' Errors from the automatic voucher are shown as a warning; the invoice is already
            ' committed and stays saved. Finally still resets the form.
            Try
                ' A voucher is created automatically only when K_Auto is set, lblMab is not cEmpty
                ' and the kind is in the list below.
                If KindVahed.K_Auto Then  '-- Auto sanad
                    If lblMab.Text <> cEmpty Then
                        Select Case Factor
                            Case FactorKinds.KharidKala, FactorKinds.TadilEzafe, FactorKinds.MarjoForosh, FactorKinds.RasidAnbar, FactorKinds.ForoshKala, FactorKinds.TadilKasr, FactorKinds.MarjoKharid, FactorKinds.ForoshAmani, FactorKinds.HavaleAnbar
                                btnSanad_Click(Nothing, Nothing)
                        End Select
                    End If
                End If
            Catch ex As Exception
                MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Warning)
            Finally
                ' This runs whether or not the voucher succeeded and returns the form to read-only
                ' display mode with the new number in the title.
                EnableForm(False)
                EnableBtn(FormStatus.Show)
                lblTitle.Text = " " & factorName & " : " & txtNo.Text
            End Try
        Catch ex As SqlException
            ' 2627 is SQL Server's unique key violation and 50000 is the number of a RAISERROR
            ' with a custom message. Any other number is shown with its number in front.
            ' Exceptions that are not SqlException are not caught here.
            Select Case ex.Number
                Case 2627
                    MessageBox.ShowMessage(msgDuplicateSanad)
                    txtSanad.Focus()
                    ' The rollback undoes the header, items and extra-amount rows together.
                    TR.Rollback()
                Case 50000 '-------------------- Raisrank error
                    TR.Rollback()
                    grdFactor.Focus()
                    MessageBox.ShowMessage(ex.Message)
                Case Else
                    MsgBox(ex.Number & " : " & ex.Message)
            End Select
        Finally
            ' Disposing a transaction that was neither committed nor rolled back rolls it back.
            TR.Dispose()
        End Try
        ' This runs after a successful save and after a handled SQL error. It opens the report
        ' when the voucher button is hidden and the print settings ask for it.
        If Not btnSanad.Visible And Prn_Msg.rowStr("open_ask") Then
            OpenReport()
        End If
    End Sub
End Class
End Namespace
