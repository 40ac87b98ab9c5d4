' Runs the document commands of the cbnKhadamat form: entering edit mode, deleting, starting a new
' record, stepping to the next or previous record, saving, printing and posting a Khadamat record
' over the DBYear connection. Kh_No is the shared state that picks the path: -1 marks a new,
' unsaved record whose number is reserved, and any other value is a stored record that may be
' locked for editing. Each way out of a record (navigation, txtNo_Leave, closing, saving) releases
' either the lock through ExitFromEditKhadamat or the reservation through ExitFromReserv, while
' inEdit tracks edit mode. Multi-row writes run in one DBYear transaction that is committed or
' rolled back and then disposed.
Imports System.ComponentModel
Imports Class_Library


Namespace الماس
Partial Public Class cbnKhadamat
    Inherits clsForm



    Private Function AccAK() As String
        dis_no = False
        Dim cmdSource As New SqlClient.SqlCommand("Select EditingAccSanad from sysconfig", DBBase)
        Dim srcSource As SqlClient.SqlDataReader = cmdSource.ExecuteReader

        AccAK = 0

        Try
            srcSource.Read()
            dis_no = srcSource.Item(0)

        Catch ex As Exception


        Finally
            srcSource.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds the INSERT text for one SanadMovaghat row. Text fields have single quotes doubled, so
    ''' acc "O'Neil" becomes 'O''Neil'. Money amounts go through Money2Float, currency amounts
    ''' through SqlNumber, and Kh_No comes from the form's current record. An empty ArzType becomes
    ''' SQL Null, while "USD" becomes 'USD'.
    ''' </summary>
    Private Function InsertInto(ByVal s_sanad As Integer, _
    ByVal radif As Integer, _
    ByVal acc As String, _
    ByVal shrh As String, _
    ByVal mabBed As String, _
    ByVal mabBes As String, _
    ByVal ArzBed As String, _
    ByVal ArzBes As String, _
    ByVal ArzType As String) As String

        Return "Insert into SanadMovaghat" & _
        "(S_Sanad, Radif, Acc, Shrh," & _
        "mabBed, mabBes, Kh_No,ArzBed,ArzBes,ArzType)" & _
         " values (" & s_sanad & "," & _
        radif & ",'" & Replace(acc, "'", "''") & "','" & Replace(shrh, "'", "''") & "'," & _
        Class_Library.Functions.Money2Float(mabBed) & "," & _
        Class_Library.Functions.Money2Float(mabBes) & "," & _
        Kh_No & "," & SqlNumber(ArzBed) & "," & SqlNumber(ArzBes) & "," & _
        IIf(ArzType = "", "Null", "'" & Replace(ArzType, "'", "''") & "'") & ")"
    End Function

    ''' <summary>
    ''' Turns a currency amount into SQL number text using the invariant culture, so it does not
    ''' depend on the user's locale: "1.5" stays "1.5" and "1e3" becomes "1000". "Null", in any case
    ''' and with surrounding spaces, passes through as Null. Anything else, such as "1,000"
    ''' (thousands separators are not allowed by Float), throws, and btnSanad_Click then rolls back
    ''' the whole voucher.
    ''' </summary>
    Private Shared Function SqlNumber(ByVal value As String) As String
        Dim number As Decimal
        If Decimal.TryParse(value, System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture, number) Then
            Return number.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
        If String.Equals(Trim(value), "Null", StringComparison.OrdinalIgnoreCase) Then Return "Null"
        Throw New System.ArgumentException("Value is not a number.", "value")
    End Function


    ''' <summary>
    ''' Puts the shown record into edit mode only after every guard passes: open year, enabled
    ''' button, U_Edit right and date-based access to recent records. The lock request goes to
    ''' cmdSetEditKhadamat, whose parameters are indexed by the clsDataBase.SetEditSanad positions.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If IsClosedYear() Then Exit Sub


        If Not btnEdit.Enabled Then Exit Sub

        If Not sysAccess.U_Edit Then
            MessageBox.ShowMessage(clsMessages.NoAccessEdit, MessageBox.MessageDlgType.Info)
            Exit Sub
        End If

        If IsClosedYear() Then Exit Sub

        If AccessToEditLastSanads(txtDate.Text) = False Then Exit Sub

        cmdSetEditKhadamat.Parameters(clsDataBase.SetEditSanad.Sel_No).Value = Kh_No
        cmdSetEditKhadamat.Parameters(clsDataBase.SetEditSanad.Sel_UserID).Value = sysLogin.UserID
        cmdSetEditKhadamat.ExecuteNonQuery()

        ' Only result 1 grants the lock and enables the form. Results 2 and 0 show their messages,
        ' and any other value leaves the form unchanged without a message.
        Select Case cmdSetEditKhadamat.Parameters(0).Value
            Case 1
                inEdit = True
                EnableForm(inEdit)
                EnableBtn(FormStatus.Edit)
                lblTitle.Text = "8-2 - ك خ د م ا ت " & txtNo.Text
                ' While editing, the record's markaz is replaced with the logged-in user's markaz
                ' name and code.
                txtMarkaz.Text = sysLogin.MarkzName
                txtMarkaz.Tag = sysLogin.MarkzCode
                txtNo.Focus()

            Case 2
                MessageBox.ShowMessage(clsMessages.SetEditPayment_used)

            Case 0
                MessageBox.ShowMessage(clsMessages.SetEditPayment_notDefine)
        End Select

    End Sub

    ''' <summary>
    ''' Deletes the record after the access checks and a confirmation. On success the transaction is
    ''' committed and NewSanad clears the form. For a SqlException, 547 shows the not-defined
    ''' message, 50000 (a server RAISERROR message) is shown as sent, and other numbers are shown
    ''' together with their number; the transaction is then rolled back.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        If IsClosedYear() Then Exit Sub

        If Not btnDelete.Enabled Then Exit Sub

        If Not sysAccess.U_Del Then
            MessageBox.ShowMessage(clsMessages.NoAccessDel, MessageBox.MessageDlgType.Info)
            Exit Sub
        End If

        If Not sysLogin.IsAdministrator Then
            If IsClosedYear() Then Exit Sub
        End If

        If MessageBox.ShowMessage(clsMessages.Question_DelPayment(Kh_No), MessageBox.MessageDlgType.Question) = DialogResult.OK Then

            Dim myTrans As SqlClient.SqlTransaction
            myTrans = DBYear.BeginTransaction
            cmdDelKhadamat.Transaction = myTrans

            Try
                cmdDelKhadamat.Parameters(clsDataBase.DelSanad.Sel_No).Value = txtNo.Text
                cmdDelKhadamat.Parameters(clsDataBase.DelSanad.Sel_Kind).Value = kind
                cmdDelKhadamat.Parameters(clsDataBase.DelSanad.Sel_UserID).Value = sysLogin.UserID
                cmdDelKhadamat.ExecuteNonQuery()

                myTrans.Commit()
                NewSanad()

            Catch ex As System.Data.SqlClient.SqlException
                Select Case ex.Number
                    Case 547 'Constraint Violation
                        MessageBox.ShowMessage(clsMessages.SetEditPayment_notDefine)
                    Case 50000
                        MessageBox.ShowMessage(ex.Message)
                    Case Else
                        MessageBox.ShowMessage(ex.Number & ex.Message)

                End Select

                myTrans.Rollback()

            Finally
                myTrans.Dispose()

            End Try
        End If
    End Sub

    Private Sub btnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click

        If Not btnNew.Enabled Or Not btnNew.Visible Then Exit Sub

        If Not sysAccess.U_ADD Then
            MessageBox.ShowMessage(clsMessages.NoAccessAdd, MessageBox.MessageDlgType.Info)
            Exit Sub
        End If

        NewSanad()

    End Sub

    ''' <summary>
    ''' Moves to the record that the SelectNext query returns for the current number, falling back
    ''' to txtNo.Tag when the box is empty. An enabled txtMoshtari marks edit mode, so the current
    ''' lock (Kh_No other than -1) or reservation (Kh_No = -1) is released before switching. If the
    ''' query returns no row, NewRd(0) throws and the catch closes the reader, leaving the form
    ''' unchanged.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click

        If txtNo.Text = "" And txtNo.Tag = "" Then Exit Sub

        If txtNo.Text = "" Then
            txtNo.Text = txtNo.Tag
        End If

        If Not IsNumeric(txtNo.Text) Then Exit Sub

        Dim NewCmd As New SqlClient.SqlCommand(clsDataBase.SelectNext & txtNo.Text, clsGeneralModule.DBYear)
        Dim NewRd As SqlClient.SqlDataReader = NewCmd.ExecuteReader()
        Try
            NewRd.Read()
            Dim i As Integer = NewRd(0)
            NewRd.Close()

            If Kh_No <> -1 And txtMoshtari.Enabled Then
                ExitFromEditKhadamat()

            ElseIf Kh_No = -1 And txtMoshtari.Enabled Then
                ExitFromReserv(clsDataBase.SelectReserveUpdate & Class_Library.Functions.SetCode(kind, 2), txtNo.Tag)
            End If

            Kh_No = i

            inEdit = False
            CopyKhadamat(Kh_No)
            EnableBtn(inEdit)
        Catch ex As Exception
            NewRd.Close()

        End Try
    End Sub

    ''' <summary>
    ''' Same flow as btnNext_Click, using SelectBefore to find the previous number.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If txtNo.Text = "" And txtNo.Tag = "" Then Exit Sub

        If txtNo.Text = "" Then
            txtNo.Text = txtNo.Tag
        End If

        If Not IsNumeric(txtNo.Text) Then Exit Sub

        Dim NewCmd As New SqlClient.SqlCommand(clsDataBase.SelectBefore & txtNo.Text, clsGeneralModule.DBYear)
        Dim NewRd As SqlClient.SqlDataReader = NewCmd.ExecuteReader()
        Try
            NewRd.Read()
            Dim i As Integer = NewRd(0)
            NewRd.Close()

            If Kh_No <> -1 And txtMoshtari.Enabled Then
                ExitFromEditKhadamat()

            ElseIf Kh_No = -1 And txtMoshtari.Enabled Then
                ExitFromReserv(clsDataBase.SelectReserveUpdate & Class_Library.Functions.SetCode(kind, 2), txtNo.Tag)
            End If

            Kh_No = i

            inEdit = False
            CopyKhadamat(Kh_No)
            EnableBtn(inEdit)
        Catch ex As Exception
            NewRd.Close()

        End Try

    End Sub

    ''' <summary>
    ''' A typed number that differs from the one in Tag and exists as a record releases the current
    ''' lock and reservation, then loads that record read-only. ExistKhadamat runs only when the
    ''' first two conditions hold. Because ExistKhadamat is True only for numeric text, the
    ''' assignment to Kh_No below gets a number.
    ''' </summary>
    Private Sub txtNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.Leave

        If txtNo.Text <> txtNo.Tag And Kh_No >= -1 AndAlso ExistKhadamat(txtNo.Text) Then
            ExitFromEditKhadamat()
            ExitFromReserv(clsDataBase.UpdateReserv & Class_Library.Functions.SetCode(kind, 2), txtNo.Tag)
            inEdit = False
            Kh_No = txtNo.Text
            CopyKhadamat(Kh_No)
            EnableBtn(FormStatus.Show)

        ElseIf txtNo.Text <> txtNo.Tag And Kh_No = -1 Then
            ExitFromReserv(clsDataBase.SelectReserveUpdate & Class_Library.Functions.SetCode(kind, 2), txtNo.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Empty or non-numeric input returns False without querying. Otherwise the result is True only
    ''' when the first column of the Exist_Khadamat result is true; a missing row or any error
    ''' reaches the end of the function and returns the default False.
    ''' </summary>
    Public Function ExistKhadamat(ByVal no As String) As Boolean
        Dim mCommand As SqlClient.SqlCommand
        Dim mDataReader As SqlClient.SqlDataReader
        If no = "" Then Return False
        If Not IsNumeric(no) Then Return False
        mCommand = New SqlClient.SqlCommand(clsDataBase.Exist_Khadamat & no, clsGeneralModule.DBYear)
        Try
            mDataReader = mCommand.ExecuteReader()
            mDataReader.Read()
            If mDataReader(0) Then Return True
        Catch ex As Exception

        Finally
            If mDataReader IsNot Nothing Then mDataReader.Close()
        End Try

    End Function

    ''' <summary>
    ''' Offers to save pending edits before closing. Yes validates and saves, and closing is
    ''' cancelled if either step fails. No discards the edits, and Cancel keeps the form open.
    ''' </summary>
    Private Sub cbnKhadamat_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If inEdit Then
            Select Case MessageBox.ShowMessage(clsMessages.Question_SaveChenge, MessageBox.MessageDlgType.YesNoCancel)

                Case Windows.Forms.DialogResult.Yes
                    If Not CheckInformation() Then
                        e.Cancel = True
                        Exit Sub
                    Else
                        btnSave_Click(Nothing, Nothing)
                        If Not lastSaveSucceeded Then e.Cancel = True : Exit Sub

                    End If
                Case Windows.Forms.DialogResult.No

                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub

            End Select
        End If

        ' A successful save has already set inEdit to False and released its lock, so this release
        ' runs only when the edits were discarded.
        If Kh_No <> -1 And inEdit Then
            ExitFromEditKhadamat()

        ElseIf Kh_No = -1 And inEdit Then
            ExitFromReserv(clsDataBase.SelectReserveUpdate & Class_Library.Functions.SetCode(kind, 2), txtNo.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Keeps txtSum equal to labour plus parts whenever either changes; for example, 1000 and 250
    ''' give Float2Money(1250).
    ''' </summary>
    Private Sub txHazine_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOjrat.TextChanged, txtGhatat.TextChanged
        Dim ojrat As Double
        Dim ghatat As Double
        ojrat = txtOjrat.ValueOfMoney
        ghatat = txtGhatat.ValueOfMoney
        txtSum.Text = Functions.Float2Money(ojrat + ghatat)
    End Sub

    ''' <summary>
    ''' Opens the cbnDP picker in Daryaft mode, prefilled with this record's number and customer and
    ''' preselecting the current txtDP value. On OK the chosen number is linked to this record
    ''' through InsertKharidForoshKhadamat, using the dialog's kind and Kh_No. If that insert fails,
    ''' txtDP is cleared so it never shows an unlinked number. The dialog is disposed whatever the
    ''' result.
    ''' </summary>
    Private Sub txtDP_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDP.DropDown

        Dim frm As New cbnDP(cbnDP.frmName.Daryaft)
        With frm
            .WindowState = FormWindowState.Normal
            .inFactor = True
            .Kh_No = txtNo.Text
            .lblKharidForosh.Text = "دريافتي"
            .txtMoshtari.Text = txtMoshtari.Text

            If txtDP.Text <> "" Then
                .P_No = CInt(txtDP.Text)
            End If

            If .ShowDialog() = DialogResult.OK Then
                txtDP.Text = .txtNo.Text


                Try
                    Dim cmd As New SqlClient.SqlCommand(clsDataBase.InsertKharidForoshKhadamat & txtDP.Text & "," & _
                                                           .kind & "," & Kh_No, DBYear)
                    'KharidForosh
                    cmd.ExecuteNonQuery()
                Catch ex As Exception

                    txtDP.Text = ""
                    Exit Try
                End Try

            End If
            .Dispose()
        End With
    End Sub

    Private Sub txtDP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDP.KeyDown
        e.Handled = True
    End Sub

    ''' <summary>
    ''' A non-Nothing indxRpt means a report is already being loaded, so a second request is
    ''' ignored. Otherwise the list report is started and opened when the user has the U_List right.
    ''' </summary>
    Public Overrides Sub btnPrint_Click()
        If Not btnPrintEnabled Then Exit Sub

        If Not indxRpt Is Nothing Then
            Exit Sub
        End If

        If Not sysAccess.U_List Then
            MessageBox.ShowMessage(clsMessages.NoAccessList, MessageBox.MessageDlgType.Info)
            Exit Sub
        End If

        indxRpt = frmMain.StartLoadReport("rptListKhadamat")
        Call OpenReport()

    End Sub

    ''' <summary>
    ''' btnSave_Click is a Sub, so this field carries its outcome to the Closing handler. It is
    ''' reset at the start of each save and set True only after commit.
    ''' </summary>
    Private lastSaveSucceeded As Boolean

    ''' <summary>
    ''' Saves the form in one transaction. When Kh_No is -1 the typed number is inserted; otherwise
    ''' the row with that number is updated in place. The add right is checked only for new records.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        lastSaveSucceeded = False
        If Kh_No = -1 AndAlso Not sysAccess.U_ADD Then
            MessageBox.ShowMessage(clsMessages.NoAccessAdd, MessageBox.MessageDlgType.Info)
            Exit Sub
        End If

        If Not btnSave.Enabled Or Not btnSave.Visible Then Exit Sub

        If IsClosedYear() Then Exit Sub

        If Not CheckInformation() Then Exit Sub

        ' The document is written in one transaction on DBYear: a new number is inserted, an
        ' existing one is updated in place.
        Dim myTrans As SqlClient.SqlTransaction = DBYear.BeginTransaction
        Dim cmdSave As New SqlClient.SqlCommand("", DBYear, myTrans)

        Try
            With cmdSave.Parameters
                .AddWithValue("@Kh_No", CInt(txtNo.Text))
                .AddWithValue("@Kh_Date", txtDate.Text)
                .AddWithValue("@Kh_Markaz", txtMarkaz.Tag)
                .AddWithValue("@Kh_Moshtari", txtMoshtari.Text)
                .AddWithValue("@Kh_Factor", txtFactor.Text)
                .AddWithValue("@Kh_Serial", txtSerial.Text)
                .AddWithValue("@Kh_Shrh", txtShrh.Text)
                .AddWithValue("@Kh_Motealegh", txtMotealegh.Text)
                .AddWithValue("@Kh_Acc", txtAcc.Text)
                .AddWithValue("@Kh_Kind", txtKind.Text)
                .AddWithValue("@Kh_Serial2", txtSerial2.Text)
                .AddWithValue("@Kh_Shrh2", txtShrh2.Text)
                .AddWithValue("@Kh_DateF", txtDateF.Text)
                .AddWithValue("@Kh_DateG", txtDateG.Text)
                .AddWithValue("@Kh_DateT", txtDateT.Text)
                .AddWithValue("@Kh_KalaName", txtKalaName.Text)
                .AddWithValue("@Kh_Ojrat", txtOjrat.ValueOfMoney)
                .AddWithValue("@Kh_Ghatat", txtGhatat.ValueOfMoney)
                .AddWithValue("@Kh_Sum", Class_Library.Functions.Money2Float(txtSum.Text))
                .AddWithValue("@Kh_User", sysLogin.UserID)
            End With

            If Kh_No = -1 Then
                cmdSave.CommandText = "INSERT INTO Khadamat (Kh_No, Kh_Date, Kh_Markaz, Kh_Moshtari, Kh_Factor, Kh_Serial, Kh_Shrh, Kh_Motealegh, Kh_Acc, Kh_Kind, Kh_Serial2, Kh_Shrh2, Kh_DateF, Kh_DateG, Kh_DateT, Kh_KalaName, Kh_Ojrat, Kh_Ghatat, Kh_Sum, Kh_User)" & _
                    " VALUES (@Kh_No, @Kh_Date, @Kh_Markaz, @Kh_Moshtari, @Kh_Factor, @Kh_Serial, @Kh_Shrh, @Kh_Motealegh, @Kh_Acc, @Kh_Kind, @Kh_Serial2, @Kh_Shrh2, @Kh_DateF, @Kh_DateG, @Kh_DateT, @Kh_KalaName, @Kh_Ojrat, @Kh_Ghatat, @Kh_Sum, @Kh_User)"
            Else
                cmdSave.CommandText = "UPDATE Khadamat SET Kh_Date = @Kh_Date, Kh_Markaz = @Kh_Markaz, Kh_Moshtari = @Kh_Moshtari, Kh_Factor = @Kh_Factor, Kh_Serial = @Kh_Serial, Kh_Shrh = @Kh_Shrh," & _
                    " Kh_Motealegh = @Kh_Motealegh, Kh_Acc = @Kh_Acc, Kh_Kind = @Kh_Kind, Kh_Serial2 = @Kh_Serial2, Kh_Shrh2 = @Kh_Shrh2, Kh_DateF = @Kh_DateF, Kh_DateG = @Kh_DateG, Kh_DateT = @Kh_DateT," & _
                    " Kh_KalaName = @Kh_KalaName, Kh_Ojrat = @Kh_Ojrat, Kh_Ghatat = @Kh_Ghatat, Kh_Sum = @Kh_Sum, Kh_User = @Kh_User WHERE Kh_No = @Kh_No"
            End If
            cmdSave.ExecuteNonQuery()

            myTrans.Commit()
            lastSaveSucceeded = True

            ' After commit a new record frees its reservation on the Tag number, and an edited one
            ' frees its edit lock.
            If Kh_No = -1 Then
                MessageBox.ShowMessage("ثبت خدمات شماره " & txtNo.Text & " با موفقيت انجام شد.", MessageBox.MessageDlgType.Info)
                ' The reserved number is released once the document holds it.
                ExitFromReserv(clsDataBase.SelectReserveUpdate & Class_Library.Functions.SetCode(kind, 2), txtNo.Tag)
            Else
                MessageBox.ShowMessage("اصلاح خدمات شماره " & txtNo.Text & " با موفقيت انجام شد.", MessageBox.MessageDlgType.Info)
                ExitFromEditKhadamat()
            End If

            ' Kh_No takes the saved number so later saves take the UPDATE path. Tag is synced so
            ' txtNo_Leave sees no change.
            Kh_No = CInt(txtNo.Text)
            txtNo.Tag = txtNo.Text
            inEdit = False
            EnableForm(inEdit)
            EnableBtn(FormStatus.Show)
            lblTitle.Text = "خدمات شماره " & txtNo.Text

        Catch ex As System.Data.SqlClient.SqlException
            Select Case ex.Number
                ' The number already exists, so focus returns to txtNo to pick another before
                ' retrying.
                Case 2627 'Duplicate key
                    MessageBox.ShowMessage("شماره خدمات تکراری است.", MessageBox.MessageDlgType.Info)
                    txtNo.Focus()
                Case 50000
                    MessageBox.ShowMessage(ex.Message)
                Case Else
                    MessageBox.ShowMessage(ex.Number & ex.Message)
            End Select

            myTrans.Rollback()

        Finally
            myTrans.Dispose()

        End Try
    End Sub

    ''' <summary>
    ''' Posts the saved total as a voucher. The header comes from cmdExportSanad and the two rows
    ''' come from InsertInto, all in one transaction, so a failure leaves no partial voucher.
    ''' </summary>
    Private Sub btnSanad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSanad.Click
        If IsClosedYear() Then Exit Sub

        If Not btnSanad.Enabled Or Not btnSanad.Visible Then Exit Sub

        ' Reads the voucher-numbering option into dis_no.
        AccAK()

        Dim myTrans As SqlClient.SqlTransaction = DBYear.BeginTransaction
        Dim cmdTmp As New SqlClient.SqlCommand("", DBYear, myTrans)
        cmdExportSanad.Connection = DBYear
        cmdExportSanad.Transaction = myTrans

        Try
            ' The procedure opens the voucher of this document and returns its number.
            With cmdExportSanad
                .Parameters("@Serial").Value = Kh_No
                .Parameters("@Tedad").Value = "2"
                .Parameters("@UserCode").Value = sysLogin.UserID
                ' dis_no True sends 1, and False, including a failed settings read, sends 0.
                .Parameters("@AutoFicheNo").Value = IIf(dis_no, 1, 0)
                .Parameters("@LoadSanadHazineh").Value = False
                .ExecuteNonQuery()
            End With
            Dim S_sanad As Integer = CInt(cmdExportSanad.Parameters(0).Value)

            ' Two rows: the customer owes the total, the counter account takes it.
            Dim Shrh As String = "خدمات شماره " & txtNo.Text & IIf(Trim(txtShrh.Text) = "", "", " - " & txtShrh.Text)
            ' Caps the description at 250 characters: 247 characters plus "...". For example, a
            ' 300-character text is cut to 247 characters and "..." is added.
            If Shrh.Length > 250 Then Shrh = Shrh.Substring(0, 247) & "..."

            ' Both rows carry the same text and amount. The currency amounts of "0" become 0
            ' through SqlNumber, and the empty ArzType becomes Null.
            cmdTmp.CommandText = InsertInto(S_sanad, 1, txtMoshtari.Tag.ToString, Shrh, txtSum.Text, "0", "0", "0", "")
            cmdTmp.ExecuteNonQuery()

            cmdTmp.CommandText = InsertInto(S_sanad, 2, txtAcc.Text, Shrh, "0", txtSum.Text, "0", "0", "")
            cmdTmp.ExecuteNonQuery()

            myTrans.Commit()

            ' After commit the voucher number is shown and btnSanad is hidden, so the same record
            ' cannot be posted again from this view.
            txtSanad.Text = CStr(S_sanad)
            btnSanad.Visible = False
            lblSpace.Visible = False
        Catch ex As Exception
            myTrans.Rollback()
            MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Info)
        Finally
            myTrans.Dispose()
        End Try
    End Sub
End Class
End Namespace
