Imports Class_Library
Imports Component_Library
Imports Class_Library.Functions
Imports System
Imports System.ComponentModel
Imports System.Resources
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Fentedor_COI.clsRGC
Imports StringProtection

Namespace الماس
Partial Public Class cbnEnteghal
    Inherits clsForm

#Region " Windows Form Designer generated code "

#End Region
    ''' <summary>
    ''' Result of the last btnSave_Click. It is cleared on entry and set only after the commit and
    ''' the success message, so cbnEnteghal_Closing can tell whether a save it started went through.
    ''' </summary>
    Private lastSaveSucceeded As Boolean

    ''' <summary>
    ''' Saves the header and all grid rows in one transaction on DBYear. A new record (P_No -1)
    ''' inserts a header. An existing record updates its header, deletes all its item rows and
    ''' inserts the grid rows again, so the grid fully replaces the stored items. The checks run
    ''' first in this order: add permission for new records, button enabled, closed year, then
    ''' CheckInformation.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        lastSaveSucceeded = False
        If P_No = -1 AndAlso Not sysAccess.U_ADD Then
            MessageBox.ShowMessage(StringDecryptor.Decrypt(31070), MessageBox.MessageDlgType.Warning)
            Exit Sub
        ElseIf Not btnSave.Enabled Then
            Exit Sub
        ElseIf IsClosedYear() Then
            Exit Sub
        ElseIf Not CheckInformation() Then
            Exit Sub
        End If

        Dim cmdIns As New SqlCommand("", DBYear)
        Dim MySqlTrans As SqlTransaction
        Dim insertedID As Integer
        ' Every command run while the transaction is open must carry it. SqlClient rejects a
        ' command on a connection with a pending local transaction unless the command's
        ' Transaction is set.
        MySqlTrans = DBYear.BeginTransaction()
        cmdInsHdr.Transaction = MySqlTrans
        cmdEditHdr.Transaction = MySqlTrans
        cmdDelITM.Transaction = MySqlTrans
        cmdIns.Transaction = MySqlTrans

        Try
            If P_No = -1 Then
                ' A blank number is sent as -1. After the insert, Parameters(0) is read back as
                ' insertedID.
                cmdInsHdr.Parameters(StringDecryptor.Decrypt(95628)).Value = IIf(txtNo.Text = "", -1, txtNo.Text)
                cmdInsHdr.Parameters(StringDecryptor.Decrypt(95642)).Value = txtDate.Text
                cmdInsHdr.Parameters(StringDecryptor.Decrypt(95656)).Value = txtMarkaz.Tag
                cmdInsHdr.Parameters(StringDecryptor.Decrypt(95672)).Value = sysLogin.UserID
                cmdInsHdr.Parameters(StringDecryptor.Decrypt(95686)).Value = kind
                ' On insert both of these go in as NULL. On edit the second takes txtSanad.Text,
                ' or NULL when it is blank.
                cmdInsHdr.Parameters(StringDecryptor.Decrypt(107608)).Value = System.DBNull.Value
                cmdInsHdr.Parameters(StringDecryptor.Decrypt(107630)).Value = System.DBNull.Value
                cmdInsHdr.Parameters(StringDecryptor.Decrypt(107646)).Value = IsArz()
                cmdInsHdr.Parameters(StringDecryptor.Decrypt(16838)).Value = Money2Float(lblSum.Text)
                cmdInsHdr.ExecuteNonQuery()
                insertedID = cmdInsHdr.Parameters(0).Value
            Else
                cmdEditHdr.Parameters(StringDecryptor.Decrypt(95628)).Value = txtNo.Text
                cmdEditHdr.Parameters(StringDecryptor.Decrypt(95642)).Value = txtDate.Text
                cmdEditHdr.Parameters(StringDecryptor.Decrypt(95656)).Value = txtMarkaz.Tag
                cmdEditHdr.Parameters(StringDecryptor.Decrypt(95672)).Value = sysLogin.UserID
                cmdEditHdr.Parameters(StringDecryptor.Decrypt(95686)).Value = kind
                cmdEditHdr.Parameters(StringDecryptor.Decrypt(107608)).Value = System.DBNull.Value
                cmdEditHdr.Parameters(StringDecryptor.Decrypt(107630)).Value = IIf(txtSanad.Text = "", System.DBNull.Value, txtSanad.Text)
                cmdEditHdr.Parameters(StringDecryptor.Decrypt(107646)).Value = IsArz()
                cmdEditHdr.Parameters(StringDecryptor.Decrypt(16838)).Value = Money2Float(lblSum.Text)
                cmdEditHdr.ExecuteNonQuery()


                ' The old item rows of this number and kind are removed inside the same
                ' transaction. A failure later in the loop therefore rolls the deletion back
                ' together with the header update.
                cmdDelITM.Parameters(StringDecryptor.Decrypt(95628)).Value = P_No
                cmdDelITM.Parameters(StringDecryptor.Decrypt(95768)).Value = kind
                insertedID = Me.P_No
                cmdDelITM.ExecuteNonQuery()
            End If

            ' Each grid row becomes one INSERT built as text. Every text value passes through
            ' SqlText, so embedded quotes are doubled. A blank in the first column tested here is
            ' written back into the row as 0 before use.
            For Each dr As DataRow In Me.dtNghdBnk.Rows
                If dr.Item(StringDecryptor.Decrypt(108496)).ToString = "" Then dr.Item(StringDecryptor.Decrypt(108496)) = 0
                Dim R, M As String
                ' R and M fall back to one fixed literal when their columns are blank. Otherwise
                ' they hold escaped text.
                If dr.Item(StringDecryptor.Decrypt(126320)).ToString = "" Then
                    R = StringDecryptor.Decrypt(3716)
                Else
                    R = SqlText(dr.Item(StringDecryptor.Decrypt(126320)))
                End If
                If dr.Item(StringDecryptor.Decrypt(73320)).ToString = "" Then
                    M = StringDecryptor.Decrypt(3716)
                Else
                    M = SqlText(dr.Item(StringDecryptor.Decrypt(73320)))
                End If

                cmdIns.CommandText = StringDecryptor.Decrypt(130280) & CStr(insertedID) & StringDecryptor.Decrypt(2472) & CStr(kind) & StringDecryptor.Decrypt(2472) & SqlText(dr.Item(StringDecryptor.Decrypt(18864))) & StringDecryptor.Decrypt(130570) & SqlText(dr.Item(StringDecryptor.Decrypt(34700))) & StringDecryptor.Decrypt(34482) & Money2Float(dr.Item(StringDecryptor.Decrypt(107200))) & StringDecryptor.Decrypt(2480) & SqlText(dr.Item(StringDecryptor.Decrypt(125874))) & StringDecryptor.Decrypt(60840) & SqlText(dr.Item(StringDecryptor.Decrypt(125944))) & StringDecryptor.Decrypt(34482) & IIf(dr.Item(StringDecryptor.Decrypt(126304)) Is System.DBNull.Value, StringDecryptor.Decrypt(3716), SqlText(dr.Item(StringDecryptor.Decrypt(126304)))) & StringDecryptor.Decrypt(2472) & SqlText(dr.Item(StringDecryptor.Decrypt(108496))) & StringDecryptor.Decrypt(2472) & R & StringDecryptor.Decrypt(2472) & M & StringDecryptor.Decrypt(99776)
                cmdIns.ExecuteNonQuery()
                ' Cleared so the optional statements below start empty. The first is added only
                ' for four values of one column, and the second is appended with += in every case.
                cmdIns.CommandText = ""
                ' The follow-up statements run only for rows whose M column is non-empty. DBNull
                ' counts as empty.
                If IIf(dr.Item(StringDecryptor.Decrypt(73320)) Is System.DBNull.Value, "", dr.Item(StringDecryptor.Decrypt(73320))) <> "" Then
                    If dr.Item(StringDecryptor.Decrypt(96426)) = StringDecryptor.Decrypt(2548) Or dr.Item(StringDecryptor.Decrypt(96426)) = StringDecryptor.Decrypt(79952) Or dr.Item(StringDecryptor.Decrypt(96426)) = StringDecryptor.Decrypt(62194) Or dr.Item(StringDecryptor.Decrypt(96426)) = StringDecryptor.Decrypt(79970) Then
                        cmdIns.CommandText = StringDecryptor.Decrypt(130588) & SqlText(txtDate.Text) & StringDecryptor.Decrypt(130652) & SqlText(dr.Item(StringDecryptor.Decrypt(73320))) & StringDecryptor.Decrypt(4382)
                    End If
                    cmdIns.CommandText += StringDecryptor.Decrypt(102218) & SqlText(dr.Item(StringDecryptor.Decrypt(125944))) & StringDecryptor.Decrypt(102282) & SqlText(dr.Item(StringDecryptor.Decrypt(96426))) & StringDecryptor.Decrypt(102310) & SqlText(dr.Item(StringDecryptor.Decrypt(73320)))
                    cmdIns.ExecuteNonQuery()
                End If
            Next

            ' The commit comes before the messages, the lock release and the automatic voucher, so
            ' none of those steps can roll back the saved data.
            MySqlTrans.Commit()
            ' For a new record P_No is still -1 here, which selects the message. Only after that
            ' is P_No replaced by insertedID.
            If P_No = -1 Then
                MessageBox.ShowMessage(StringDecryptor.Decrypt(130790) & txtNo.Text & StringDecryptor.Decrypt(31498), MessageBox.MessageDlgType.Information)
                Me.P_No = insertedID
            Else
                MessageBox.ShowMessage(StringDecryptor.Decrypt(130824) & txtNo.Text & StringDecryptor.Decrypt(31498), MessageBox.MessageDlgType.Information)
            End If
            lastSaveSucceeded = True
            ' The edit hold and the reserved number are released only after a successful commit.
            ExitFromEditPayment()
            ExitFromReserv(StringDecryptor.Decrypt(99538) & SetCode(kind, 2), txtNo.Tag)

            Try
                ' With KindVahed.K_Auto the voucher is exported at once. Its errors are shown as
                ' warnings and do not touch the committed save. The form is locked and its buttons
                ' reset either way.
                If KindVahed.K_Auto Then btnSanad_Click(Nothing, Nothing)
            Catch ex As Exception
                MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Warning)
            Finally
                EnableForm(False)
                EnableBtn(FormStatus.Show)
            End Try

            ' The header caption is rebuilt from the number according to mformName, and
            ' lblTitle_TextChanged copies it to the window caption.
            If mformName = frmName.Ashkhas Then
                lblTitle.Text = StringDecryptor.Decrypt(126870) & txtNo.Text
            ElseIf mformName = frmName.Hesabha Then
                lblTitle.Text = StringDecryptor.Decrypt(127030) & txtNo.Text
            Else
                lblTitle.Text = StringDecryptor.Decrypt(127198) & txtNo.Text
            End If

        Catch ex As SqlException
            ' 2627 is SQL Server's duplicate-key error and 50000 the default number of a RAISERROR
            ' message. Both roll back and move focus to the field the user should correct.
            Select Case ex.Number()
                Case 2627
                    MessageBox.ShowMessage(StringDecryptor.Decrypt(102982), MessageBox.MessageDlgType.Warning)
                    txtSanad.Focus()
                    MySqlTrans.Rollback()
                Case 50000
                    MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Warning)
                    grdNghdBnk.Focus()
                    MySqlTrans.Rollback()
                Case Else
                    MsgBox(ex.Number & StringDecryptor.Decrypt(3552) & ex.Message)
            End Select
        Finally
            ' The transaction is disposed on every path.
            MySqlTrans.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Makes a value usable inside a quoted SQL literal by doubling single quotes, so a'b becomes
    ''' a''b. Nothing and DBNull give an empty string through Convert.ToString.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Validates the form before saving. At the first problem it shows a message, focuses the field
    ''' and returns False. The leave handlers and the row-change handler are called first, so values
    ''' still in the editors reach dtNghdBnk before they are checked.
    ''' </summary>
    Private Function CheckInformation() As Boolean
        colMab_txtLeave(Nothing, Nothing)
        txtSharh_Leave(Nothing, Nothing)
        txtMabD_Leave(Nothing, Nothing)
        grdNghdBnk_CurrentRowChange(Nothing)
        ' The date is rejected when it contains either of two fixed substrings, or when it falls
        ' outside sysLogin.DateF to DateE. That range test compares strings, so it depends on all
        ' dates sharing one fixed-width layout.
        If InStr(txtDate.Text, StringDecryptor.Decrypt(3164)) > 0 Or InStr(txtDate.Text, StringDecryptor.Decrypt(30188)) > 0 Then
            MessageBox.ShowMessage(StringDecryptor.Decrypt(111372), MessageBox.MessageDlgType.Warning)
            txtDate.Focus()
            Return False
        ElseIf txtDate.Text > sysLogin.DateE Or txtDate.Text < sysLogin.DateF Then
            MessageBox.ShowMessage(StringDecryptor.Decrypt(30258), MessageBox.MessageDlgType.Warning)
            txtDate.Focus()
            Return False
        End If

        Dim i As Integer = dtNghdBnk.Rows.Count - 1

        ' The last row is dropped only when there are at least two rows, its grid column 1 is
        ' empty and its column 3 holds a fixed value. With a single row nothing is removed.
        If i > 0 AndAlso grdNghdBnk.Item(i, 1) = "" AndAlso grdNghdBnk.Item(i, 3) = StringDecryptor.Decrypt(2548) Then
            dtNghdBnk.Rows(i).Delete()
        End If

        ' Each row needs two non-empty column pairs, checked in that order and focused at columns
        ' 1 and 4. A NULL and an empty string give the same message. The value must also be
        ' non-zero after CLng, which rounds, so 0.4 counts as zero.
        For i = 0 To dtNghdBnk.Rows.Count - 1
            If dtNghdBnk.Rows(i).Item(StringDecryptor.Decrypt(125874)) Is System.DBNull.Value Then
                MessageBox.ShowMessage(StringDecryptor.Decrypt(79100), MessageBox.MessageDlgType.Warning)
                grdNghdBnk.FocusCell(i, 1)
                Return False
            ElseIf dtNghdBnk.Rows(i).Item(StringDecryptor.Decrypt(125874)) = "" Then
                MessageBox.ShowMessage(StringDecryptor.Decrypt(79100), MessageBox.MessageDlgType.Warning)
                grdNghdBnk.FocusCell(i, 1)
                Return False
            ElseIf IIf(dtNghdBnk.Rows(i).Item(StringDecryptor.Decrypt(125924)) Is System.DBNull.Value, "", dtNghdBnk.Rows(i).Item(StringDecryptor.Decrypt(125924))) = "" Then
                MessageBox.ShowMessage(StringDecryptor.Decrypt(79150), MessageBox.MessageDlgType.Warning)
                grdNghdBnk.FocusCell(i, 1)
                Return False
            ElseIf dtNghdBnk.Rows(i).Item(StringDecryptor.Decrypt(125944)) Is System.DBNull.Value Then
                MessageBox.ShowMessage(StringDecryptor.Decrypt(79100), MessageBox.MessageDlgType.Warning)
                grdNghdBnk.FocusCell(i, 4)
                Return False
            ElseIf dtNghdBnk.Rows(i).Item(StringDecryptor.Decrypt(125944)) = "" Then
                MessageBox.ShowMessage(StringDecryptor.Decrypt(79100), MessageBox.MessageDlgType.Warning)
                grdNghdBnk.FocusCell(i, 4)
                Return False
            ElseIf IIf(dtNghdBnk.Rows(i).Item(StringDecryptor.Decrypt(125996)) Is System.DBNull.Value, "", dtNghdBnk.Rows(i).Item(StringDecryptor.Decrypt(125996))) = "" Then
                MessageBox.ShowMessage(StringDecryptor.Decrypt(79150), MessageBox.MessageDlgType.Warning)
                grdNghdBnk.FocusCell(i, 4)
                Return False
            ElseIf CLng(dtNghdBnk.Rows(i).Item(StringDecryptor.Decrypt(107200))) = 0 Then
                MessageBox.ShowMessage(StringDecryptor.Decrypt(79200), MessageBox.MessageDlgType.Warning)
                grdNghdBnk.FocusCell(i, 3)
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' On close, an editable grid with data in its first cell prompts Yes/No/Cancel. Yes validates
    ''' and saves, and keeps the form open if either fails. No discards the edits, and Cancel keeps
    ''' the form open. When the form does close, the edit hold of an existing record or the reserved
    ''' number of a new one is released.
    ''' </summary>
    Private Sub cbnEnteghal_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing


        If Not grdNghdBnk.ReadOnly AndAlso grdNghdBnk.Item(0, 1).ToString <> "" Then

            Dim dlg As DialogResult = MessageBox.ShowMessage(StringDecryptor.Decrypt(31618), MessageBox.MessageDlgType.YesNoCancel)

            Select Case dlg
                Case Windows.Forms.DialogResult.Yes
                    If Not CheckInformation() Then
                        e.Cancel = True
                        Exit Sub
                    Else
                        btnSave_Click(Nothing, Nothing)
                        ' lastSaveSucceeded is the only way to learn the outcome, because
                        ' btnSave_Click is a Sub and can stop early at any of its checks.
                        If Not lastSaveSucceeded Then e.Cancel = True : Exit Sub
                    End If
                Case Windows.Forms.DialogResult.No
                Case Windows.Forms.DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        If Not P_No = -1 And Not grdNghdBnk.ReadOnly Then
            ExitFromEditPayment()
        ElseIf P_No = -1 And Not grdNghdBnk.ReadOnly Then
            ExitFromReserv(StringDecryptor.Decrypt(99538) & SetCode(kind, 2), txtNo.Tag)
        End If

    End Sub

End Class
End Namespace
