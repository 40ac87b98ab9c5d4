' Handles closing the invoice form, entering edit mode, moving between grid columns with Enter,
' and showing the current row's fields. On close, the form offers to save if the first row has
' data. It then releases one of two locks: the edit lock for an existing invoice (F_Factor not
' -1), or the reserved number for a new one. btnEdit_Click asks the database for the edit lock
' through cmdSetEditFactor and unlocks the form only on result 1.
Imports Class_Library.Functions
Imports Class_Library.clsControl
Imports System.Data.SqlClient

Namespace الماس
Partial Public Class strFactor
    Inherits clsForm

    Private Sub strFactor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim res As DialogResult
        ' An empty table skips the save prompt.
        If Not grdFactor.ReadOnly AndAlso dtFactor.Rows.Count > 0 Then
            ' The prompt appears only when the first row's second column holds text.
            If dtFactor.Rows(0)(1).ToString <> "" Then
                res = Class_Library.MessageBox.ShowMessage(Mess_TosaveData, Class_Library.MessageBox.MessageDlgType.YesNoCancel)
                Select Case res
                    Case Windows.Forms.DialogResult.Yes
                        ' A failed CheckInformation or an unsuccessful save cancels the close, so
                        ' the entered rows stay on screen.
                        If Not CheckInformation() Then e.Cancel = True : Exit Sub Else btnSave_Click(Nothing, Nothing)
                        If Not lastSaveSucceeded Then e.Cancel = True : Exit Sub
                    Case Windows.Forms.DialogResult.No
                    Case Windows.Forms.DialogResult.Cancel : e.Cancel = True : Exit Sub
                End Select
            End If
        End If

        ' Locks are released only while the grid is editable; a read-only grid leaves them alone.
        If F_Factor <> -1 And Not grdFactor.ReadOnly Then
            ExitFromEditFactor()
        ElseIf F_Factor = -1 And Not grdFactor.ReadOnly Then
            ' A new invoice releases its reserved number, keyed by "Fac" plus SetCode of fKind and
            ' the number kept in txtNo.Tag.
            ExitFromReserv("Fac" & SetCode(fKind, 2), txtNo.Tag)
        End If


        ' Runs whenever the close was not cancelled, whatever the save answer was.
        SaveSetting(ProgramRegEdit, "Fac" & Factor, "cmbModat", cmbModat.SelectedIndex)

    End Sub

    Private Sub ExitFromEditFactor()
        Dim cmd As SqlClient.SqlCommand
        cmd = New SqlClient.SqlCommand("exec ExitFromEditFactor " & F_Factor & ",@UserID", DBYear)
        cmd.Parameters.AddWithValue("@UserID", sysLogin.UserID)
        ' Release errors are swallowed, so a database failure never blocks closing.
        Try
            cmd.ExecuteNonQuery()
        Catch : End Try
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        Dim res As Object
        If IsClosedYear() Then Exit Sub
        ' Calls made while the button is disabled or hidden do nothing.
        If Not btnEdit.Enabled Or Not btnEdit.Visible Then Exit Sub

        If Not sysAccess.U_Edit Then Class_Library.MessageBox.ShowMessage(Mess_NotAccessEdit, Class_Library.MessageBox.MessageDlgType.OK) : Exit Sub
        If IsClosedYear() Then Exit Sub
        If Not AccessToEditLastSanads(txtDate.Text) Then Exit Sub

        cmdSetEditFactor.Parameters("@F_Factor").Value = F_Factor
        cmdSetEditFactor.Parameters("@UserID").Value = sysLogin.UserID
        cmdSetEditFactor.ExecuteNonQuery()
        ' Parameter 0 carries the outcome. 1 grants editing, 2 and 0 show different messages, and
        ' any other value does nothing.
        res = cmdSetEditFactor.Parameters(0).Value
        Select Case res
            Case 1
                inEdit = True
                EnableForm(inEdit)
                EnableBtn(FormStatus.Edit)
                lblTitle.Text = "ÊÛííÑ ÝÇßÊæÑ " & factorName & " - ÔãÇÑå " & txtNo.Text

                ' Entering edit mode assigns the current user's markaz to the invoice.
                txtMarkaz.Text = sysLogin.MarkzName
                txtMarkaz.Tag = sysLogin.MarkzCode
                txtNo.Focus()
            Case 2
                Class_Library.MessageBox.ShowMessage("ÇíäÐÇÑ ÏÑ ÍÇá ÇÓÊÝÇÏå ãíÈÇÔÏ.", Class_Library.MessageBox.MessageDlgType.OK)
            Case 0
                Class_Library.MessageBox.ShowMessage(Mess_RecordInUsed, Class_Library.MessageBox.MessageDlgType.OK)
        End Select
    End Sub

    Private Sub grdFactor_EnterKeyPressed(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys)
        ' Sets the last entry column. K_Vahed 1 gives 5, 2 gives 7, and anything else gives 9. For
        ' example, with K_Vahed 2, Enter on column 7 stores colMab.txt into Mab and jumps to
        ' txtShrh.
        Dim col As Integer = IIf(KindVahed.K_Vahed = 1, 5, IIf(KindVahed.K_Vahed = 2, 7, 9))
        ' An empty kala cell in column 1 opens the lookup instead of advancing.
        If grdFactor.CurrentCell.ColumnNumber = 1 And (colKala.txt = "") Then
            grdFactor.FocusCell(styleIndx, grdFactor.CurrentRowIndex, 1)
            colKala.TextBox.Focus()
            colKala_btnClick(Nothing, Nothing)
        ElseIf grdFactor.CurrentCell.ColumnNumber >= col Then
            dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Mab") = colMab.txt
            txtShrh.Focus()
        ElseIf grdFactor.CurrentCell.ColumnNumber = col - 1 And colMab.ReadOnly Then
            dtFactor.Rows(grdFactor.CurrentRowIndex).Item("Mab") = colNum.txt
            txtShrh.Focus()
        Else
            ' This is a string comparison. In style 2, a column-3 value that sorts after "0" skips
            ' the next column.
            If (styleIndx = 2 AndAlso grdFactor.CurrentCell.ColumnNumber = 3) And _
                grdFactor.CurrentItem(3).ToString > "0" Then
                grdFactor.FocusCell(styleIndx, grdFactor.CurrentRowIndex, grdFactor.CurrentCell.ColumnNumber + 2)
            Else
                grdFactor.FocusCell(styleIndx, grdFactor.CurrentRowIndex, grdFactor.CurrentCell.ColumnNumber + 1)
            End If
        End If
    End Sub

    Private Sub grdFactor_CurrentRowChange(ByVal e As System.EventArgs) Handles grdFactor.CurrentRowChange
        ' -1 means no current row, so nothing is indexed.
        If grdFactor.CurrentRowIndex = -1 Then Exit Sub
        txtShrh.Text = dtFactor.Rows(grdFactor.CurrentRowIndex)("Shf_Shrh").ToString
        ' A DBNull F_Naghd shows as unchecked.
        chkNaghd.Checked = IIf(dtFactor.Rows(grdFactor.CurrentRowIndex)("F_Naghd") Is DBNull.Value, False, dtFactor.Rows(grdFactor.CurrentRowIndex)("F_Naghd"))
        lblArzSymbol.Text = dtFactor.Rows(grdFactor.CurrentRowIndex)("Arz_KolSymbol").ToString
        lblArzSymbol.Tag = dtFactor.Rows(grdFactor.CurrentRowIndex)("Arz_KolCend").ToString
        txtMabD.Text = dtFactor.Rows(grdFactor.CurrentRowIndex)("F_Mab_Mabda").ToString
        txtMabD.Tag = dtFactor.Rows(grdFactor.CurrentRowIndex)("F_Mab_Dr").ToString

        txtDarsad.Text = dtFactor.Rows(grdFactor.CurrentRowIndex)("F_Darsad").ToString
        ' A null date falls back to DateModatDefault.
        txtDateModat.Text = IIf(dtFactor.Rows(grdFactor.CurrentRowIndex)("F_DateModat") Is DBNull.Value, _
                DateModatDefault, dtFactor.Rows(grdFactor.CurrentRowIndex)("F_DateModat"))
        WriteKalaInfo()
        WriteKalaMab()
    End Sub

End Class
End Namespace
