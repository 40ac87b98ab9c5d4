Imports Class_Library
Imports Component_Library
Namespace الماس
    Partial Public Class accSanad
        Inherits clsForm

        ''' <summary>
        ''' Set False at the start of every save attempt and True only right after a commit, so any
        ''' exit, check failure or exception leaves it False.
        ''' </summary>
        Private lastSaveSucceeded As Boolean

        ''' <summary>
        ''' The checks run in a fixed order and any failure exits before a transaction exists. After
        ''' that, one transaction writes the header, reinserts every line and runs the mode-specific
        ''' follow-up queries, then commits once.
        ''' </summary>
        Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
            lastSaveSucceeded = False

            ' Only an unsaved new voucher (S_Sanad -1) needs add permission. The other negative
            ' modes and loaded vouchers skip this check.
            If S_Sanad = -1 AndAlso Not sysAccess.U_ADD Then
                MessageBox.ShowMessage(Resources_Messages.No_Access, MessageBox.MessageDlgType.Warning) : Exit Sub
            End If


            ' The archive mode -3 skips the closed-year check, since it saves through its own
            ' connection to the database named by mYear and mDaftar.
            If (S_Sanad <> -3) Then
                If IsClosedYear() Then Exit Sub
            End If


            ' The handler does nothing when Save is hidden (Show status) or disabled, so it only
            ' acts in the New and Edit states EnableBtn sets.
            If Not Me.btnSave.Visible Or Not Me.btnSave.Enabled Then Exit Sub

            ' CheckSanads and CheckDate show their own warning and move focus before returning
            ' False, so the caller only has to exit.
            If Not Me.CheckSanads Then Exit Sub

            If Not Me.CheckInformation Then Exit Sub

            If Not Me.CheckDate Then Exit Sub

            ' Mode -4 loads the vouchers still at status 0, so saving asks for confirmation first.
            ' Any answer other than OK stops here.
            If S_Sanad = -4 Then
                If MessageBox.ShowMessage(Resources_Messages.Question_SanadOpen, MessageBox.MessageDlgType.YesNo) <> Windows.Forms.DialogResult.OK Then Exit Sub
            End If

            ' Both are declared outside the Try so Finally can dispose the transaction and close a
            ' connection opened here, whichever way the block ends.
            Dim Trans As SqlClient.SqlTransaction = Nothing
            Dim Cn As SqlClient.SqlConnection = Nothing
            Try
                ' Mode -3 opens a new connection whose string is ConnString followed by defDBName,
                ' mYear and mDaftar, e.g. year 12 and daftar 3 end it in "123". Only the two
                ' insert commands are pointed at it, because this negative mode only inserts.
                If S_Sanad = -3 Then
                    Cn = New SqlClient.SqlConnection
                    Cn.ConnectionString = ConnString & defDBName & mYear.ToString & mDaftar.ToString
                    Cn.Open()
                    Me.cmdInsHdr.Connection = Cn
                    Me.cmdInsITM.Connection = Cn
                    Trans = Cn.BeginTransaction
                Else
                    Trans = DBYear.BeginTransaction

                End If
                ' All four writing commands share one transaction, so the header and its lines
                ' commit or roll back together.
                Me.cmdInsHdr.Transaction = Trans
                Me.cmdEditHdr.Transaction = Trans

                Me.cmdInsITM.Transaction = Trans
                Me.cmdDelITM.Transaction = Trans

                Dim Sanad As Integer
                ' A negative S_Sanad means no header is saved yet, so one is inserted. An empty
                ' number box sends -1, and the voucher number is then read back from the command's
                ' first parameter.
                If S_Sanad < 0 Then
                    Me.cmdInsHdr.Parameters(FN.N_SanadShomare).Value = IIf(Me.txtSanad.Text = "", -1, Me.txtSanad.Text)
                    Me.cmdInsHdr.Parameters(FN.S_Date).Value = Me.txtDate.Text
                    Me.cmdInsHdr.Parameters(FN.MarkazCode).Value = sysLogin.MarkzCode
                    Me.cmdInsHdr.Parameters(FN.U_ID).Value = sysLogin.UserID
                    Me.cmdInsHdr.ExecuteNonQuery()
                    Sanad = Me.cmdInsHdr.Parameters(0).Value
                Else
                    Me.cmdEditHdr.Parameters(FN.N_ID).Value = Me.lblNo.Text
                    Me.cmdEditHdr.Parameters(FN.N_SanadShomare).Value = Me.txtSanad.Text
                    Me.cmdEditHdr.Parameters(FN.S_Date).Value = Me.txtDate.Text
                    Me.cmdEditHdr.Parameters(FN.U_ID).Value = sysLogin.UserID
                    Me.cmdEditHdr.Parameters(FN.MarkazCode).Value = sysLogin.MarkzCode
                    Me.cmdEditHdr.ExecuteNonQuery()
                    Me.cmdDelITM.Parameters(FN.N_SanadShomare).Value = Me.txtSanad.Text
                    Me.cmdDelITM.ExecuteNonQuery()
                    Sanad = Me.txtSanad.Text
                End If

                'حذف،‌‌تغییر و افزودن سطرهای جدید به جزئیات سند
                Dim itmP As Integer
                ' Lines are never updated in place: every grid row is inserted. Nulls in the two
                ' description columns and the currency amount first become empty strings, so the
                ' text comparisons below never meet DBNull.
                For Each dRowItm As DataRow In Me.dtSanad.Rows
                    If dRowItm("X_SharhJozeFa") Is DBNull.Value Then dRowItm("X_SharhJozeFa") = ""
                    If dRowItm("X_Sharh") Is DBNull.Value Then dRowItm("X_Sharh") = ""
                    If dRowItm(FN.M_ArzBed) Is DBNull.Value Then dRowItm(FN.M_ArzBed) = ""
                    Me.cmdInsITM.Parameters(FN.N_SanadShomare).Value = Sanad
                    Me.cmdInsITM.Parameters(FN.N_Radif).Value = dRowItm(FN.N_Radif)
                    Me.cmdInsITM.Parameters(FN.N_HesabCode).Value = Trim(dRowItm(FN.N_HesabCode))
                    Me.cmdInsITM.Parameters(FN.N_ShenaseTafzili).Value = Trim(dRowItm(FN.N_ShenaseTafzili).ToString)
                    ' Grid amounts are held as money-formatted text and are turned back into
                    ' numbers with Money2Float.
                    Me.cmdInsITM.Parameters(FN.M_Bed).Value = Functions.Money2Float(dRowItm(FN.M_Bed))
                    Me.cmdInsITM.Parameters(FN.M_Bes).Value = Functions.Money2Float(dRowItm(FN.M_Bes))
                    ' One column, M_ArzBed, holds the currency amount. It goes to X_Arz when the
                    ' debit is positive and to X_ArzBes otherwise, and the other side gets 0.
                    ' Empty text sends 0. Otherwise Val is rounded to K_Float places, e.g.
                    ' "12.3456" with K_Float 2 gives 12.35.
                    If Functions.Money2Float(dRowItm(FN.M_Bed)) > 0 Then
                        Me.cmdInsITM.Parameters(FN.X_Arz).Value = Trim(IIf(dRowItm(FN.M_ArzBed).ToString = "", 0, Math.Round(Val(dRowItm(FN.M_ArzBed)), KindVahed.K_Float)))
                        Me.cmdInsITM.Parameters(FN.X_ArzBes).Value = 0
                    Else
                        Me.cmdInsITM.Parameters(FN.X_Arz).Value = 0
                        Me.cmdInsITM.Parameters(FN.X_ArzBes).Value = Trim(IIf(dRowItm(FN.M_ArzBed).ToString = "", 0, Math.Round(Val(dRowItm(FN.M_ArzBed)), KindVahed.K_Float)))
                    End If
                    ' Empty descriptions are stored as DBNull rather than empty strings.
                    If dRowItm("X_SharhJozeFa") <> "" Then
                        Me.cmdInsITM.Parameters(FN.X_SharhJozeFa).Value = dRowItm("X_SharhJozeFa")
                    Else : Me.cmdInsITM.Parameters(FN.X_SharhJozeFa).Value = DBNull.Value
                    End If

                    If dRowItm("X_Sharh") <> "" Then
                        Me.cmdInsITM.Parameters(FN.X_Sharh).Value = dRowItm("X_Sharh")
                    Else : Me.cmdInsITM.Parameters(FN.X_Sharh).Value = DBNull.Value
                    End If

                    Me.cmdInsITM.ExecuteNonQuery()
                    ' Each insert overwrites itmP, so after the loop it holds the first parameter
                    ' of the last line inserted. A new voucher shows that value in lblNo.
                    itmP = Me.cmdInsITM.Parameters(0).Value
                Next

                ' cmdChk borrows the lines' connection and transaction, so in mode -3 it runs on
                ' the archive connection and otherwise on DBYear, inside the same unit of work.
                Dim cmdChk As New SqlClient.SqlCommand
                cmdChk.Connection = Me.cmdInsITM.Connection
                cmdChk.Transaction = Me.cmdInsITM.Transaction
                'آپلودچک جدید در بانک اطلاعات سند جاری
                If Prn_Msg.rowAcc(OptfrmSanad.A_AddChek) Then
                    cmdChk.CommandText = Resources_SQLQuery.AddNewChekInCurrentYear & Sanad
                    cmdChk.ExecuteNonQuery()
                End If
                ' For new vouchers each mode appends the saved number to its own query. Modes -5
                ' and -4 also record the number as the login's first or last voucher. Mode -3 uses
                ' mYear and mDaftar instead of the login's year and daftar.
                If S_Sanad < 0 Then
                    Me.lblNo.Text = itmP
                    Me.txtSanad.Text = Sanad
                    If S_Sanad = -5 Then
                        cmdChk.CommandText = Resources_SQLQuery.AddNewRecordInJournalY & CStr(Sanad) & Resources_SQLQuery.AndYearMali & sysLogin.YearMali & _
                        Resources_SQLQuery.AndDaftarCode & sysLogin.DaftarCode & Resources_SQLQuery.SanadOldCodeEq & Me.txtSanad.Text
                        cmdChk.ExecuteNonQuery()
                        sysLogin.Y_FirstSanad = Me.txtSanad.Text
                    ElseIf S_Sanad = -4 Then
                        cmdChk.CommandText = Resources_SQLQuery.AddNewRecordInJournalP & CStr(Sanad) & Resources_SQLQuery.AndYearMali & sysLogin.YearMali & _
                                Resources_SQLQuery.AndDaftarCode & sysLogin.DaftarCode & Resources_SQLQuery.SanadOldCodeEq & Me.txtSanad.Text
                        cmdChk.ExecuteNonQuery()
                        sysLogin.Y_LastSanad = Me.txtSanad.Text
                    ElseIf S_Sanad = -3 Then
                        cmdChk.CommandText = Resources_SQLQuery.AddNewRecordInJournalO & CStr(Sanad) & Resources_SQLQuery.AndYearMali & CStr(mYear) & _
                        Resources_SQLQuery.AndDaftarCode & CStr(mDaftar) & Resources_SQLQuery.SanadOldCodeEq & Me.txtSanad.Text
                        cmdChk.ExecuteNonQuery()
                    ElseIf S_Sanad = -2 Then
                        cmdChk.CommandText = Resources_SQLQuery.AddNewRecord_SanadRuzaneh_DFT & Me.txtSanad.Text
                        cmdChk.ExecuteNonQuery()
                    End If
                    If S_Sanad = -1 Then
                        cmdChk.CommandText = Resources_SQLQuery.AddNewRecord_Sanad_DFT & Me.txtSanad.Text
                        cmdChk.ExecuteNonQuery()
                    End If
                    ' The flag is set only after Commit returns, so a failed commit leaves it
                    ' False.
                    Trans.Commit()
                    lastSaveSucceeded = True
                    MessageBox.ShowMessage(Resources_Messages.SanadReg1 & Me.txtSanad.Text & Resources_Messages.SanadReg2, MessageBox.MessageDlgType.Information)
                Else
                    Trans.Commit()
                    lastSaveSucceeded = True
                    MessageBox.ShowMessage(Resources_Messages.SanadNumberReg & Me.txtSanad.Text & Resources_Messages.SanadReg2, MessageBox.MessageDlgType.Information)
                End If

                'بستن کانکشن در صورت سند جدید
                If S_Sanad = -3 Then If Cn.State = ConnectionState.Open Then Cn.Close()
                'تعیین وضعیت فرم مانند سند
                If S_Sanad > 0 Then
                    ' A loaded voucher leaves edit mode, and a new one (-1) passes its reserved
                    ' number, kept in txtSanad.Tag, to ExitFromReserv. A loaded voucher numbered 0
                    ' and the other negative modes take neither path.
                    ExitFromEditSanad()
                ElseIf S_Sanad = -1 Then

                    'انتقال شماره رزرو به آخرین شماره رزرو ثبت شده
                    ExitFromReserv(STR_FactorNumber, CType(Me.txtSanad.Tag, String))
                End If

                'مشخصات سند جاری
                Me.S_Sanad = Me.txtSanad.Text
                Me.lblSpace.Tag = ""

                'فرم فقط خواندنی و تغییر نوار ابزار
                EnableForm(False)
                ' Whatever the mode, the saved voucher then becomes the current one, read-only and
                ' in Show status.
                EnableBtn(accSanad.FormStatus.Show)

                'تعیین عنوان فرم متناسب با وضعیت جدید
                Me.lblTitle.Text = Resources_Lbl.AccSanadTitle & Me.txtSanad.Text

            Catch ex As SqlClient.SqlException
                ' These are SQL Server error numbers. 2627 is a unique-key violation, read here as
                ' a repeated voucher number. 547 is a constraint conflict. 50000 is what RAISERROR
                ' reports for ad hoc messages, so ex.Message is shown as the server wrote it.
                Select Case ex.Number
                    Case Is = 2627
                        MessageBox.ShowMessage(Resources_Messages.RepetativeDocNo, MessageBox.MessageDlgType.Warning)
                        Me.txtSanad.Focus()
                        Trans.Rollback()

                    Case Is = 547
                        If S_Sanad = -3 Then
                            MessageBox.ShowMessage(Resources_Messages.ErrorCodeEstelam, MessageBox.MessageDlgType.Warning)
                        Else
                            MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Warning)
                        End If
                        Me.txtSanad.Focus()
                        Trans.Rollback()
                    Case Is = 50000
                        MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Warning)
                        Me.grdSanad.Focus()
                        Trans.Rollback()
                    ' Any other SQL error only shows its number and message. Non-SQL exceptions
                    ' are not caught here.
                    Case Else
                        MsgBox(CStr(ex.Number) & " - " & ex.Message)
                End Select
            Finally
                ' Disposing a transaction that was never committed rolls it back, so this also
                ' covers the paths that did not call Rollback.
                If Trans IsNot Nothing Then Trans.Dispose()
                ' Closes the archive connection when an exception skipped the close that follows
                ' the commit.
                If Cn IsNot Nothing AndAlso Cn.State = ConnectionState.Open Then Cn.Close()
            End Try
        End Sub

        ''' <summary>
        ''' Each guard exits on failure: the button's state, edit permission, closed year, then the
        ''' date rule. The voucher's flag row is then read, and only then is the edit lock requested
        ''' through cmdSetEditSanad.
        ''' </summary>
        Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
            'چک باید فعال باشد
            If Not Me.btnEdit.Enabled Or Not Me.btnEdit.Visible Then Exit Sub

            'در صورت عدم وجود دسترسی کاربر به عملیات ویرایش اخطار داده می شود
            If Not sysAccess.U_Edit Then MessageBox.ShowMessage(Resources_Messages.No_Access, MessageBox.MessageDlgType.Warning) : Exit Sub

            If IsClosedYear() Then Exit Sub

            If Not AccessToEditLastSanads(Me.txtDate.Text) Then Exit Sub

            Dim Cmd As New SqlClient.SqlCommand(Resources_SQLQuery.SelFlgWFK_Sanad & CStr(S_Sanad), DBYear)
            Dim dr As SqlClient.SqlDataReader = Cmd.ExecuteReader
            Try
                ' With no row for this number, nothing can be checked, so editing is refused.
                If Not dr.Read Then
                    MessageBox.ShowMessage(Resources_Messages.EditSanadError, MessageBox.MessageDlgType.Warning)
                    dr.Close()
                    Exit Sub
                End If

                'اگر سند توسط سند تبصره
                If dr(0) = True Then
                    MessageBox.ShowMessage(Resources_Messages.SanadAttach, MessageBox.MessageDlgType.Warning)
                    dr.Close()
                    Exit Sub
                End If

                'اگر سند بسته باشد
                If dr(1) = "B" Then
                    MessageBox.ShowMessage(Resources_Messages.EditClosedSanadError, MessageBox.MessageDlgType.Warning)
                    dr.Close()
                    Exit Sub
                End If

                'اگر سند باطل باشد
                If dr(1) = "a" Then
                    MessageBox.ShowMessage(Resources_Messages.BatelSanad, MessageBox.MessageDlgType.Warning)
                    dr.Close()
                    Exit Sub
                End If

                'اگر سند عادی باشد فیلد ویرایش سند جاری را بروزرسانی می کند
                If dr(1) = STR_FactorNumber Then
                    ' edtSanadEf is only set to True here. btnNext and btnPreview recompute it
                    ' when they load another voucher.
                    Me.edtSanadEf = True
                End If
                ' The reader must be closed before cmdSetEditSanad runs on the shared DBYear
                ' connection. The second Close in Finally does nothing on a closed reader.
                dr.Close()
                'آپلود ویرایش
                Me.cmdSetEditSanad.Parameters(FN.N_SanadShomare).Value = Me.S_Sanad
                Me.cmdSetEditSanad.Parameters(FN.U_ID).Value = sysLogin.UserID
                Me.cmdSetEditSanad.ExecuteNonQuery()
                ' The command's first parameter reports whether the edit lock was granted. False
                ' means another user holds it, so the form is put back in Show status.
                If CBool(Me.cmdSetEditSanad.Parameters(0).Value) Then
                    Me.inEdit = True
                    EnableForm(inEdit)
                    EnableBtn(accSanad.FormStatus.Edit)
                Else
                    MessageBox.ShowMessage(Resources_Messages.ErrorEditSanadByAnotherUser, MessageBox.MessageDlgType.Warning)
                    Me.inEdit = False
                    EnableForm(inEdit)
                    EnableBtn(accSanad.FormStatus.Show)
                End If
                ' The title only changes when editing was granted.
                If Me.edtSanadEf And Me.inEdit Then
                    Me.lblTitle.Text = Resources_Lbl.Title_EditSanad & CStr(Me.S_Sanad)
                ElseIf Me.inEdit Then
                    Me.lblTitle.Text = Resources_Lbl.Title_EditSanadUnEf & CStr(Me.S_Sanad)
                End If
                Me.txtSanad.Focus()

            Catch ex As SqlClient.SqlException
                ' Error 50000 carries a server-written message, which is shown as is.
                If ex.Number = 50000 Then
                    MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Warning)
                Else
                    MsgBox(CStr(ex.Number) & " - " & ex.Message)
                End If
            Finally
                dr.Close()
            End Try
        End Sub


        Private Sub btnEdtChk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdtChk.Click
            If Me.grdSanad.ReadOnly Or Not Me.btnEdtChk.Enabled Then Exit Sub
            ' CurrentRowIndex indexes dtSanad.Rows directly, which matches the grid's row only
            ' while dvSanad keeps the table's order with no sort or filter.
            frmCheck(CStr(Me.dtSanad.Rows(Me.grdSanad.CurrentRowIndex)(FN.N_HesabCode)))
        End Sub

        Private Sub btnDelChk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelChk.Click
            ' The row number in the question is CurrentRowIndex plus 1, so the user sees a 1-based
            ' number. On OK the currency amount and the detail-account fields of that row are
            ' blanked, then WriteLineInfo runs.
            If MessageBox.ShowMessage(clsMessages.Question_DelRelCheck(CStr(Me.grdSanad.CurrentRowIndex + 1)), MessageBox.MessageDlgType.YesNo) = Windows.Forms.DialogResult.OK Then
                Me.dtSanad.Rows(Me.grdSanad.CurrentRowIndex)(FN.M_ArzBed) = ""
                Me.dtSanad.Rows(Me.grdSanad.CurrentRowIndex)(FN.N_ShenaseTafzili_DFT) = ""
                Me.dtSanad.Rows(Me.grdSanad.CurrentRowIndex)(FN.N_ShenaseTafzili) = ""
                Me.dtSanad.Rows(Me.grdSanad.CurrentRowIndex)(FN.X_ShenaseTafziliDFT) = ""
                Me.dtSanad.Rows(Me.grdSanad.CurrentRowIndex)(FN.X_ShenaseTafzili) = ""
                WriteLineInfo()
            End If
        End Sub

        Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
            ' This handler repeats the visibility check, since NewSanad discards the current
            ' voucher's rows.
            If Not Me.btnNew.Enabled Or Not Me.btnNew.Visible Then Exit Sub
            If Not sysAccess.U_ADD Then MessageBox.ShowMessage(Resources_Messages.No_Access, MessageBox.MessageDlgType.Warning) : Exit Sub
            NewSanad()
        End Sub

        Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
            If Not Me.btnNext.Enabled Then Exit Sub
            ' An empty number box falls back to the number kept in Tag. When both are empty there
            ' is nothing to step from.
            If Me.txtSanad.Text = "" And Me.txtSanad.Tag = "" Then Exit Sub
            If Me.txtSanad.Text = "" Then Me.txtSanad.Text = Me.txtSanad.Tag

            'شماره سند بعدی
            Dim No As Object
            ' Takes the smallest number above the current one, e.g. current 57 among 55, 58 and 60
            ' gives 58. A query error or a null result (no higher number) leaves the form
            ' unchanged.
            Dim Cmd As New SqlClient.SqlCommand("SELECT MIN(NSanad) FROM Sanad WHERE NSanad > @NSanad", DBYear)
            Cmd.Parameters.AddWithValue("@NSanad", Me.txtSanad.Text)
            Try
                No = Cmd.ExecuteScalar
            Catch ex As Exception
                Exit Sub
            End Try
            If No Is Nothing OrElse No Is DBNull.Value Then Exit Sub

            'خروج از ویرایش یا رزرو سند جاری
            If S_Sanad <> -1 And Not Me.grdSanad.ReadOnly Then
                ExitFromEditSanad()
            ElseIf S_Sanad = -1 And Not Me.grdSanad.ReadOnly Then
                ExitFromReserv("EXECfn_ReservNumberSanad", Me.txtSanad.Tag)
            End If

            Me.inEdit = False
            Me.S_Sanad = CInt(No)
            ' edtSanadEf is recomputed for the loaded voucher: True only when it is the login's
            ' first voucher. CopySanad uses it to pick the title.
            Me.edtSanadEf = (sysLogin.Y_FirstSanad = Me.S_Sanad)
            CopySanad(Me.S_Sanad)
            EnableBtn(accSanad.FormStatus.Show)
        End Sub

        Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
            If Not Me.btnPreview.Enabled Then Exit Sub
            If Me.txtSanad.Text = "" And Me.txtSanad.Tag = "" Then Exit Sub
            If Me.txtSanad.Text = "" Then Me.txtSanad.Text = Me.txtSanad.Tag

            'شماره سند قبلی
            Dim No As Object
            ' The mirror of btnNext: the largest number below the current one, e.g. current 57
            ' among 55, 58 and 60 gives 55.
            Dim Cmd As New SqlClient.SqlCommand("SELECT MAX(NSanad) FROM Sanad WHERE NSanad < @NSanad", DBYear)
            Cmd.Parameters.AddWithValue("@NSanad", Me.txtSanad.Text)
            Try
                No = Cmd.ExecuteScalar
            Catch ex As Exception
                Exit Sub
            End Try
            If No Is Nothing OrElse No Is DBNull.Value Then Exit Sub

            'خروج از ویرایش یا رزرو سند جاری
            If S_Sanad <> -1 And Not Me.grdSanad.ReadOnly Then
                ExitFromEditSanad()
            ElseIf S_Sanad = -1 And Not Me.grdSanad.ReadOnly Then
                ExitFromReserv("EXECfn_ReservNumberSanad", Me.txtSanad.Tag)
            End If

            Me.inEdit = False
            Me.S_Sanad = CInt(No)
            Me.edtSanadEf = (sysLogin.Y_FirstSanad = Me.S_Sanad)
            CopySanad(Me.S_Sanad)
            EnableBtn(accSanad.FormStatus.Show)
        End Sub

        ''' <summary>
        ''' A voucher with no rows is rejected. This also guarantees the line loop in the save sets
        ''' itmP at least once.
        ''' </summary>
        Private Function CheckSanads() As Boolean
            'سند بدون سطر ثبت نمی شود
            If Me.dtSanad.Rows.Count = 0 Then
                MessageBox.ShowMessage("سند هیچ سطری ندارد" & vbCrLf & "سند قابل ثبت نمی باشد", MessageBox.MessageDlgType.Warning)
                Me.grdSanad.Focus()
                Return False
            End If
            Return True
        End Function

        Private Function CheckDate() As Boolean
            'تاریخ به صورت سال/ماه/روز: شش ماه اول ۳۱ روز و شش ماه دوم ۳۰ روز
            Dim Parts() As String = Me.txtDate.Text.Split("/"c)
            Dim Valid As Boolean = Parts.Length = 3 AndAlso IsNumeric(Parts(0)) AndAlso IsNumeric(Parts(1)) AndAlso IsNumeric(Parts(2))
            If Valid Then
                Dim Mah As Integer = CInt(Parts(1))
                Dim Roz As Integer = CInt(Parts(2))
                ' Months 1 to 6 allow 31 days and months 7 to 12 allow 30, e.g. month 6 day 31
                ' passes while month 7 day 31 fails.
                Valid = Mah >= 1 AndAlso Mah <= 12 AndAlso Roz >= 1 AndAlso Roz <= IIf(Mah <= 6, 31, 30)
            End If
            If Not Valid Then
                MessageBox.ShowMessage("تاریخ وارد شده غیرمجاز است", MessageBox.MessageDlgType.Warning)
                Me.txtDate.Focus()
            End If
            Return Valid
        End Function

    End Class
End Namespace
