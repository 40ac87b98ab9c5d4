' Moves cheques from the grd2 list into dt1 and saves a cheque-control document built from those
' rows. Double-clicking a grd2 row looks the cheque up in T_Cheques and may ask for confirmation.
' It then copies the cheque's row into dt1, removes it from the grd2 source and refreshes the row
' counter and the total. btnSave_Click runs CheckInformation, then in one DBYear transaction it
' writes the header, clears the old items and writes every dt1 and dt2 row into Acc_VGhesab. Only
' after the commit does it clear the edit flag, release the reservation and optionally issue the
' voucher.
Imports System.Data.SqlClient
Imports Class_Library

Namespace الماس
Partial Public Class cbnCheckDP
    Inherits clsForm

    Private Sub grd2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grd2.DoubleClick
        If grd2.ReadOnly Or dt2.Rows.Count = 0 Then Exit Sub

        Dim j, r As Integer
        r = grd2.CurrentCell.RowNumber

        Dim dr As DataRow = dt1.NewRow
        ' Matches by cheque number read from grid column 1 and skips rows whose C_Marhale is 0 or
        ' 7; if nothing matches, tmpdr(0) later throws and the move is abandoned.
        Dim tmpdr() As DataRow = dv2.Table.Select("C_No=" & grd2.Item(r, 1).ToString & " And C_Marhale<>0 and C_Marhale<>7")

        Dim MyCommand1 As New SqlCommand("Select C_Sanad From T_Cheques Where C_No=" & grd2.Item(r, 1).ToString & " ", DBYear)
        Dim reader As SqlDataReader = MyCommand1.ExecuteReader

        ' Any error here, such as no T_Cheques row to read, is swallowed and the move carries on
        ' without asking.
        Try
            reader.Read()
            ' Asks only when the stored C_Sanad is 0 or 7; the message names 0 as automatic keys
            ' and 7 as manual, and only a Cancel answer stops the move.
            If (reader.Item(0) = 0 Or reader.Item(0) = 7) AndAlso Not (tmpdr(0)("C_Marhale") = 0 Or tmpdr(0)("C_Marhale") = 7) Then
                If MessageBox.ShowMessage("چک مربوطه در سند شماره " & IIf(reader.Item(0) = 0, "با کلید های خودکار", "دستی") & " " & "پرداخت گردیده است." & vbNewLine & _
                    "در صورت تائید، از سند حذف نخواهد شد و ویرایش سند پس از خروج انجام خواهد شد.", Class_Library.MessageBox.MessageDlgType.Confirm_YesNo) = DialogResult.Cancel Then
                    reader.Close()
                    Exit Sub
                End If
            End If
        Catch ex As Exception
        End Try
        reader.Close()

        ' Copies by position for as many columns as dt2 has, so dt1 must start with the same
        ' columns in the same order.
        For j = 0 To dt2.Columns.Count - 1
            dr(j) = tmpdr(0)(j)
        Next
        dr("Ref_Dh") = dt2.Rows(r)("CheckSarResid")
        ' Ref_Dh comes from the grid row's CheckSarResid; 1 gives Kol2Moen, 2 gives Daryafti, and
        ' any other value, such as 3, gives ChekPasDade_AzHesabPas.
        dr("Kind_Dh") = IIf(dr("Ref_Dh") = 1, "Kol2Moen", IIf(dr("Ref_Dh") = 2, "Daryafti", "ChekPasDade_AzHesabPas"))
        dt1.Rows.Add(dr)
        ' Deleting the source row and then accepting changes removes it outright, so it no longer
        ' counts in CalcSumCheck.
        tmpdr(0).Delete()
        dt2.AcceptChanges()

        ' The row counter is text and is converted to a number for the decrement; the two calls
        ' after it refresh the filter and the total.
        txtRadif.Text -= 1
        cmbField_SelectedIndexChanged(Nothing, Nothing)
        CalcSumCheck()
    End Sub

    ''' <summary>
    ''' Sums MabNet_Dh over dt2; with no rows the label shows the formatted zero.
    ''' </summary>
    Private Sub CalcSumCheck()
        Dim dr As DataRow
        Dim SumCheck As Double
        For Each dr In dt2.Rows
            SumCheck += dr("MabNet_Dh")
        Next
        lblSumCheck.Text = Float2Money(SumCheck)
    End Sub

    Private Sub cmbKindC_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKindC.SelectedIndexChanged
        ' Tag stores the code the rest of the form uses: indexes 0 to 2 keep their value, index 3
        ' stores 4, and any other index leaves Tag unchanged.
        Select Case cmbKindC.SelectedIndex
            Case 0, 1, 2
                cmbKindC.Tag = cmbKindC.SelectedIndex
            Case 3
                cmbKindC.Tag = 4
        End Select
    End Sub

    Private Function CheckInformation() As Boolean
        ' Runs the Leave handlers first so the account name boxes are refreshed before they are
        ' tested below.
        txtAcc1_Leave(Nothing, Nothing)
        txtAcc2_Leave(Nothing, Nothing)

        ' Checks stop at the first failure, which shows one message and returns False; the date
        ' must fall within the login's DateF to DateE range.
        If txtDate.Text > sysLogin.DateE Or txtDate.Text < sysLogin.DateF Then
            MessageBox.ShowMessage(ErrorDate2, errState)
            txtDate.Focus()
        ElseIf dt2.Rows.Count = 0 Then
            MessageBox.ShowMessage(FillGridRow, errState)
        ElseIf txtAcc2.Text = "" Then
            ' The label's last character is cut off before it goes into the message, so a label
            ' like "Account:" becomes "Account".
            MessageBox.ShowMessage(EnterX(lblAcc2.Text.Substring(0, lblAcc2.Text.Length - 1)), errState)
        ElseIf txtAccName2.Text = "" Then
            MessageBox.ShowMessage(NotValidX(lblAcc2.Text.Substring(0, lblAcc2.Text.Length - 1)), errState)
        Else
            Return True
        End If

        Return False
    End Function


    ''' <summary>
    ''' Reset at the start of each save and set only after the commit, so it reports whether the
    ''' last attempt reached the database.
    ''' </summary>
    Private lastSaveSucceeded As Boolean

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        lastSaveSucceeded = False
        ' P_No of -1 marks a new document, which needs add permission.
        If P_No = -1 AndAlso sysAccess.U_ADD = False Then
            MessageBox.ShowMessage(AccessError, errState)
            Exit Sub
        End If

        If btnSave.Enabled = False Then Exit Sub

        If IsClosedYear() Then Exit Sub

        If CheckInformation() = False Then Exit Sub

        Dim dr As DataRow
        Dim i As Integer

        Dim MyCommand As New SqlCommand("", DBYear)

        Dim dbtrans As SqlTransaction
        ' All header, delete and line commands share this transaction, so a failed line insert
        ' rolls back the header write too.
        dbtrans = DBYear.BeginTransaction

        cmdInsHdr.Transaction = dbtrans
        cmdEditHdr.Transaction = dbtrans
        MyCommand.Transaction = dbtrans
        cmdDelITM.Transaction = dbtrans

        Try
            If P_No = -1 Then
                ' An empty document number is sent as -1.
                cmdInsHdr.Parameters("@P_Ref").Value = IIf(txtNo.Text = "", -1, txtNo.Text)
                cmdInsHdr.Parameters("@P_Date").Value = txtDate.Text
                cmdInsHdr.Parameters("@P_Markaz").Value = txtMarkaz.Tag
                cmdInsHdr.Parameters("@P_Prsn").Value = sysLogin.UserID
                cmdInsHdr.Parameters("@P_Kind").Value = kind
                cmdInsHdr.Parameters("@P_Acc1").Value = txtAcc1.Text
                cmdInsHdr.Parameters("@P_Acc2").Value = txtAcc2.Text
                cmdInsHdr.ExecuteNonQuery()
                ' The new document's key is read from the first parameter of the insert command
                ' after it runs.
                i = cmdInsHdr.Parameters(0).Value
            Else
                cmdEditHdr.Parameters("@P_Ref").Value = txtNo.Text
                cmdEditHdr.Parameters("@P_Date").Value = txtDate.Text
                cmdEditHdr.Parameters("@P_Markaz").Value = txtMarkaz.Tag
                cmdEditHdr.Parameters("@P_Prsn").Value = sysLogin.UserID
                cmdEditHdr.Parameters("@P_Kind").Value = kind
                cmdEditHdr.Parameters("@P_Acc1").Value = txtAcc1.Text
                cmdEditHdr.Parameters("@P_Acc2").Value = txtAcc2.Text
                cmdEditHdr.ExecuteNonQuery()

                cmdDelITM.Parameters("@P_Ref").Value = P_No
                cmdDelITM.Parameters("@Kind").Value = kind

                i = P_No
                ' Editing deletes every existing item of this document and kind, and the loops
                ' below rewrite them all.
                cmdDelITM.ExecuteNonQuery()
            End If

            MyCommand.Parameters.AddWithValue("@Acc1", txtAcc1.Text)
            ' Account 2 gets a "V" prefix and the date an "R" prefix before they are used in the
            ' line inserts.
            MyCommand.Parameters.AddWithValue("@Acc2", "V" & txtAcc2.Text)
            MyCommand.Parameters.AddWithValue("@Date", "R" & txtDate.Text)

            For Each dr In dt1.Rows
                MyCommand.CommandText = "insert into Acc_VGhesab     select @Acc1," & dr("CheckSarResid") & ",0,0,''," & dr("BedMab")
                MyCommand.ExecuteNonQuery()
            Next

            ' k numbers the dt2 lines from 1 in grid order.
            Dim k As Integer = 1
            For Each dr In dt2.Rows
                ' When CodeAcc_Dh is 0, the six account columns are NULL. Ref_Dh 0, 3, 5, 7 or 8
                ' appends @Date, so Ref_Dh 3 yields "@Acc2,'3' + @Date".
                MyCommand.CommandText = "insert into Acc_VGhesab select " & k & "," & i & "," & kind & "," & dr("BedMab") & _
                    "," & dr("Ref_Dh") & "," & dr("MabNet_Dh") & "," & dr("Ghabel_TahvilBank_Dh") & _
                    "," & IsNullTextInt(dr("CodeZimanat_ChekBaloon_Dh").ToString) & _
                    "," & dr("Sood_Tanzil") & _
                    "," & IIf(dr("CodeAcc_Dh") = 0, "NULL,NULL,NULL,NULL,NULL,NULL", _
                    "@Acc2,'" & dr("Ref_Dh") & "'" & IIf(dr("Ref_Dh") = 0 Or dr("Ref_Dh") = 3 _
                    Or dr("Ref_Dh") = 5 Or dr("Ref_Dh") = 7 Or dr("Ref_Dh") = 8 _
                    , " + @Date", "") & ",0,0,''," & dr("BedMab"))
                k += 1
                MyCommand.ExecuteNonQuery()
            Next

            ' Nothing after this point can undo the saved rows; later failures only affect the
            ' screen.
            dbtrans.Commit()
            lastSaveSucceeded = True


            ExitFromEditPayment()
            ' The reservation key joins the form constant with kind formatted by SetCode to width
            ' 2.
            ExitFromReserv(Form_bnDailyCashDP & SetCode(kind, 2), txtNo.Tag)

            If P_No = -1 Then
                MessageBox.ShowMessage(SaveOK & txtNo.Text & NewLine2 & _
                    "آيا مايليد سند صادر شود؟", Class_Library.MessageBox.MessageDlgType.Information)
                ' P_No takes the new key after the message, so a later save of the same form runs
                ' as an edit.
                P_No = i
            Else
                MessageBox.ShowMessage(EditOK & txtNo.Text & NewLine2 & _
                    "آيا مايليد سند صادر شود؟", Class_Library.MessageBox.MessageDlgType.Information)
            End If

            ' Errors from automatic voucher issue are shown as a warning, and the form returns to
            ' show mode either way.
            Try
                If KindVahed.K_Auto = True Then
                    btnSanad_Click(Nothing, Nothing)
                End If
            Catch ex As Exception
                MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Warning)
            Finally
                EnableForm(False)
                EnableBtn(FormStatus.Show)
            End Try

            If mformName = frmName.Daryafti Then
                lblTitle.Text = "کنترل چک دریافتنی شماره " & txtNo.Text
            ElseIf mformName = frmName.Pardakhti Then
                lblTitle.Text = "کنترل چک پرداختنی شماره " & txtNo.Text
            End If
        Catch ex As SqlException
            ' 2627 is SQL Server's duplicate-key error and 50000 is the number of a user-raised
            ' error, whose text is shown as is.
            Select Case ex.Number
                Case 2627
                    MessageBox.ShowMessage(" سند در سيستم ثبت شده است ", errState)
                    txtSanad.Focus()
                    dbtrans.Rollback()
                Case 50000
                    MessageBox.ShowMessage(ex.Message, errState)
                    grd2.Focus()
                    dbtrans.Rollback()
                ' Other SQL errors only show their number and message; the Finally block still
                ' disposes the transaction.
                Case Else
                    MsgBox(ex.Number & " -> " & ex.Message)
            End Select
        Finally
            dbtrans.Dispose()
        End Try
    End Sub

    Private Sub ExitFromEditPayment()
        ' Clears the edit flag only on rows that this user marked for this document and kind; any
        ' error is ignored.
        Dim MyCommand As New SqlCommand("Update T_BankCash Set IsEdit=0 Where Ref_Bank=" & P_No & " and Kind=" & kind & _
                                        " and EditPrsn=" & sysLogin.UserID, DBYear)
        Try
            MyCommand.ExecuteNonQuery()
        Catch : End Try
    End Sub


End Class
End Namespace
