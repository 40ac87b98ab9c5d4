' Handles keyboard shortcuts, check entry, editing and deletion for a form built around the grid
' grdNghdBnk, which is bound to the table dtNghdBnk. The key handlers send each key to a button
' handler, to one of two check dialogs, or to grid navigation. Check details arrive either from
' the modal accCheck dialog (F8) or from the dlgAccMenuCheck popup (F11, read back in
' PopupCheck_Closed). Both routes write the same columns into the current row and then call
' grdNghdBnk_CurrentRowChange, which copies the row into the detail controls and recomputes lblSum
' through colMab_txtLeave. Edit and delete first check the closed year and the user's permissions,
' then run stored commands; delete runs inside a transaction on clsGeneralModule.DBYear.
Imports System.Data.SqlClient
Imports Class_Library

Namespace الماس
Partial Public Class cbnEnteghal
    Inherits clsForm

#Region " Popup Check Detail "
    ''' <summary>
    ''' Runs when the F11 popup closes. An empty returnCode means nothing was chosen, so only the
    ''' popup is disposed. IsUniqCheck runs against the current row number before any column is
    ''' written, so a check number it rejects leaves the row unchanged.
    ''' </summary>
    Private Sub PopupCheck_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles PopupCheck.Closed
        If PopupCheck.returnCode <> "" Then
            With Me
                If Not .IsUniqCheck(PopupCheck.returnCode, Me.grdNghdBnk.CurrentCell.RowNumber) Then _
                    Exit Sub
            End With
            ' Only fld_CheckKind and fld_Mablagh pass through Functions.Int2Money; the other
            ' values are stored exactly as the popup returns them.
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("fld_Code") = PopupCheck.returnCode
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("fld_Date") = PopupCheck.returnDate
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("fld_BankShobe") = PopupCheck.returnBankShobe
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("fld_CheckKind") = Functions.Int2Money(PopupCheck.returnKind)
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("fld_ArzMablagh") = PopupCheck.returnArzMab
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("Arz_Symbol") = PopupCheck.returnArzSymbol
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("Arz_Code") = PopupCheck.returnArzType
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("fld_ArzEqual") = PopupCheck.returnArzEqual
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("fld_Mablagh") = Functions.Int2Money(PopupCheck.returnMab)
            ' Copies the updated row back into the detail controls, which also recalculates the
            ' total.
            grdNghdBnk_CurrentRowChange(Nothing)
        End If
        PopupCheck.Dispose()
    End Sub
#End Region

    ''' <summary>
    ''' Modal route for check entry. The dialog's cmbHsb is preset from the row's fld_Hesab. On OK,
    ''' the check number is tested for uniqueness before the dialog's fields are copied into the
    ''' current row.
    ''' </summary>
    Private Sub OpenDlgCheck()

        Dim frmCheck As New مالی.accCheck(False)
        Dim curRow As DataRow

        curRow = dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)
        With frmCheck
            .useInDP = True
            .cmbHsb.Text = curRow.Item("fld_Hesab").ToString
            ' Cancel, or any result other than OK, leaves the row unchanged and only disposes the
            ' dialog.
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                With Me
                    If Not .IsUniqCheck(frmCheck.txtCheck.Text, Me.grdNghdBnk.CurrentCell.RowNumber) Then
                        frmCheck.Dispose()
                        Exit Sub
                    End If
                End With
                curRow.Item("fld_Code") = frmCheck.txtCheck.Text
                curRow.Item("fld_Date") = frmCheck.txtDateC.Text
                curRow.Item("fld_BankShobe") = frmCheck.txtBankName.Text
                ' Unlike the popup route, this stores the combo's SelectedIndex directly, and the
                ' currency code and equivalent come from the Tag properties of txtMabD and txtMab.
                curRow.Item("fld_CheckKind") = frmCheck.cmbKindC.SelectedIndex
                ' An empty foreign amount is stored as DBNull, so IsArz does not count this row as
                ' having a foreign amount.
                curRow.Item("fld_ArzMablagh") = IIf(frmCheck.txtMabD.Text = "", DBNull.Value, frmCheck.txtMabD.Text)
                curRow.Item("Arz_Symbol") = frmCheck.lblArzSymbol.Text
                curRow.Item("fld_Mablagh") = frmCheck.txtMab.Text
                curRow.Item("Arz_Code") = frmCheck.txtMabD.Tag
                curRow.Item("fld_ArzEqual") = frmCheck.txtMab.Tag
                grdNghdBnk_CurrentRowChange(Nothing)
            End If
        End With
        frmCheck.Dispose()
    End Sub

    ''' <summary>
    ''' Shared KeyDown handler for the grid column text boxes. Only the first matching ElseIf runs,
    ''' so branch order sets priority. Insert adds a row when btnRowNew is visible and otherwise
    ''' starts a new document. Ctrl+Delete deletes the row before document deletion is considered.
    ''' Ctrl+E and Ctrl+V both call btnEdit_Click. Keys that match no command and are digits,
    ''' Backspace, Enter or Delete in column 1 or 4 are appended to codeP1 or codeP2.
    ''' </summary>
    Private Sub column_txtKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles colMab.txtKeyDown, colCode1.txtKeyDown, colCode2.txtKeyDown, colCodeName1.txtKeyDown, colCodeName2.txtKeyDown, colRecordNumber.txtKeyDown
        If e.KeyCode = Keys.Insert And btnRowNew.Visible Then
            btnRowNew_Click(Nothing, Nothing)

        ElseIf e.KeyCode = Keys.Insert And btnNew.Visible And btnNew.Enabled Then
            btnNew_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.Delete And btnRowDel.Visible Then
            btnRowDel_Click(Nothing, Nothing)

        ElseIf (grdNghdBnk.CurrentCell.ColumnNumber = 1 AndAlso (e.KeyCode = Keys.F10 Or e.KeyCode = Keys.Space)) And Not grdNghdBnk.ReadOnly And Not colCode1.ReadOnly Then
            colCode1_btnClick(Nothing, Nothing)

        ElseIf (grdNghdBnk.CurrentCell.ColumnNumber = 4 AndAlso (e.KeyCode = Keys.F10 Or e.KeyCode = Keys.Space)) And Not grdNghdBnk.ReadOnly And Not colCode2.ReadOnly Then
            colCode2_btnClick(Nothing, Nothing)

        ElseIf e.KeyCode = Keys.F11 AndAlso mformName <> frmName.Ashkhas AndAlso Not grdNghdBnk.ReadOnly Then
            Dim curRow As DataRow = dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)
            ' The popup caption is built from the current row's fld_Hesab.
            PopupCheck = New dlgAccMenuCheck("صندوق " & curRow.Item("fld_Hesab").ToString & " : ", sender)

        ElseIf e.KeyCode = Keys.F8 AndAlso mformName <> frmName.Ashkhas AndAlso Not grdNghdBnk.ReadOnly Then
            OpenDlgCheck()

        ElseIf e.KeyCode = Keys.F4 Then
            Me.Close()

        ElseIf e.Control And e.KeyCode = Keys.E And btnEdit.Visible Then
            btnEdit_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.S Then
            btnSave_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.P Then
            btnPrint_Click()

        ElseIf e.Control And e.KeyCode = Keys.V And btnEdit.Visible Then
            btnEdit_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.Delete And btnDelete.Visible Then
            btnDelete_Click(Nothing, Nothing)

        ElseIf (Not colCode1.ReadOnly And grdNghdBnk.CurrentCell.ColumnNumber = 1) AndAlso (Functions.KeyIsNumber(e.KeyValue) Or _
            e.KeyValue = 8 Or e.KeyValue = 13 Or e.KeyValue = 46) Then
            '8 BackSpace, 13 Enter, 46 Delete
            codeP1 &= e.KeyValue - 48
        ElseIf (Not colCode2.ReadOnly And grdNghdBnk.CurrentCell.ColumnNumber = 4) AndAlso (Functions.KeyIsNumber(e.KeyValue) Or _
            e.KeyValue = 8 Or e.KeyValue = 13 Or e.KeyValue = 46) Then
            '8 BackSpace, 13 Enter, 46 Delete
            codeP2 &= e.KeyValue - 48
        End If
    End Sub

    ''' <summary>
    ''' Form-level counterpart of column_txtKeyDown for the header controls, the buttons and the
    ''' form itself. It uses the same first-match priority and adds Enter-key navigation between
    ''' txtSharh, cmbKindC, txtMabD and the grid.
    ''' </summary>
    Private Sub cbnEnteghal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMabD.KeyDown, txtSharh.KeyDown, btnNext.KeyDown, btnPreview.KeyDown, btnNew.KeyDown, _
        MyBase.KeyDown, btnDelete.KeyDown, btnEdit.KeyDown, btnRowDel.KeyDown, btnRowNew.KeyDown, btnSanad.KeyDown, _
        btnSave.KeyDown, cmbKindC.KeyDown, txtDate.KeyDown, txtNo.KeyDown
        If e.KeyCode = Keys.Insert And btnRowNew.Visible Then
            btnRowNew_Click(Nothing, Nothing)

        ElseIf e.KeyCode = Keys.Insert And btnNew.Visible And btnNew.Enabled Then
            btnNew_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.V And btnEdit.Visible Then
            btnEdit_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.Delete And btnRowDel.Visible Then
            btnRowDel_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.Delete And btnDelete.Visible Then
            btnDelete_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.E And btnEdit.Visible Then
            btnEdit_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.S Then
            btnSave_Click(Nothing, Nothing)

        ElseIf e.KeyCode = Keys.F2 Then
            Me.grdNghdBnk.Focus()

        ElseIf sender Is Me.txtNo And e.KeyCode = Keys.Return Then
            txtNo_Leave(Nothing, Nothing)

        ElseIf e.KeyCode = Keys.Enter And (sender Is txtSharh Or sender Is cmbKindC) Then
            ' Enter moves to the foreign amount box when it is enabled; otherwise it moves
            ' straight on to the next grid row.
            If txtMabD.Enabled Then
                txtMabD.Focus()
            Else
                ' On the last row Enter adds a new row; otherwise it focuses column 1 of the next
                ' row. For example, with 3 rows and CurrentRowIndex 2, a row is added.
                If Me.grdNghdBnk.CurrentRowIndex = dtNghdBnk.Rows.Count - 1 Then
                    btnRowNew_Click(Nothing, Nothing)
                Else
                    grdNghdBnk.FocusCell(grdNghdBnk.CurrentRowIndex + 1, 1)
                End If
            End If
        ElseIf sender Is Me.txtMabD And e.KeyCode = Keys.Enter Or _
        sender Is txtSharh And e.KeyCode = Keys.Enter And _
                txtMabD.ReadOnly Then
            ' Same last-row rule as above, applied after Enter in txtMabD.
            If Me.grdNghdBnk.CurrentRowIndex = dtNghdBnk.Rows.Count - 1 Then
                btnRowNew_Click(Nothing, Nothing)
            Else
                grdNghdBnk.FocusCell(grdNghdBnk.CurrentRowIndex + 1, 1)
            End If
        ElseIf sender Is txtDate AndAlso e.KeyCode = Keys.Enter AndAlso txtDate.Enabled Then
            ' Enter in the date field starts grid entry at row 0, column 1.
            Me.grdNghdBnk.Focus()
            grdNghdBnk.FocusCell(0, 1)
        ElseIf e.KeyCode = Keys.Next Then
            btnPreview_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Prior Then
            btnNext_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The help topic depends on mformName; any other form value shows no help.
    ''' </summary>
    Public Overrides Sub btnHelp_Click()
        Select Case Me.mformName
            Case frmName.Ashkhas
                Windows.Forms.Help.ShowHelp(Me, HelpURL, "3002")
            Case frmName.Hesabha
                Windows.Forms.Help.ShowHelp(Me, HelpURL, "3005")
            Case frmName.PCheckM
                Windows.Forms.Help.ShowHelp(Me, HelpURL, "3007")
        End Select
    End Sub

    ''' <summary>
    ''' Enter in the grid: an empty code in column 1 or 4 opens that column's lookup instead of
    ''' moving on. From column 4 or higher, focus goes to txtSharh; otherwise it moves one column
    ''' right, so column 2 goes to 3.
    ''' </summary>
    Private Sub grdNghdBnk_EnterKeyPressed(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) Handles grdNghdBnk.EnterKeyPressed
        If grdNghdBnk.CurrentCell.ColumnNumber = 1 And colCode1.txt = "" Then
            grdNghdBnk.FocusCell(grdNghdBnk.CurrentRowIndex, 1)
            Me.colCode1.TextBox.Focus()
            colCode1_btnClick(Nothing, Nothing)
        ElseIf grdNghdBnk.CurrentCell.ColumnNumber = 4 And colCode2.txt = "" Then
            grdNghdBnk.FocusCell(grdNghdBnk.CurrentRowIndex, 4)
            Me.colCode2.TextBox.Focus()
            colCode2_btnClick(Nothing, Nothing)
        ElseIf grdNghdBnk.CurrentCell.ColumnNumber >= 4 Then
            txtSharh.Focus()
        Else
            grdNghdBnk.FocusCell(grdNghdBnk.CurrentRowIndex, grdNghdBnk.CurrentCell.ColumnNumber + 1)
        End If
    End Sub

    ''' <summary>
    ''' Copies the current row into the detail controls. CurrentRowIndex -1 means there is no row,
    ''' so nothing is read.
    ''' </summary>
    Private Sub grdNghdBnk_CurrentRowChange(ByVal e As System.EventArgs) Handles grdNghdBnk.CurrentRowChange
        If grdNghdBnk.CurrentRowIndex = -1 Then Exit Sub
        Dim curRow As DataRow = dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)

        txtSharh.Text = dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("fld_Sharh").ToString
        Me.lblArzSymbol.Text = curRow.Item("Arz_Symbol").ToString
        Me.lblArzSymbol.Tag = curRow.Item("Arz_Code").ToString
        txtMabD.Text = curRow.Item("fld_ArzMablagh").ToString
        txtMabD.Tag = curRow.Item("fld_ArzEqual").ToString

        txtSharh.Tag = curRow.Item("fld_Tafzil").ToString
        txtCheck.Text = curRow.Item("fld_Code").ToString
        txtDateC.Text = curRow.Item("fld_Date").ToString
        txtBank.Text = curRow.Item("fld_BankShobe").ToString
        ' An empty fld_CheckKind becomes SelectedIndex -1, which leaves the combo with no
        ' selection.
        Me.cmbKindC.SelectedIndex = CInt(IIf(curRow.Item("fld_CheckKind").ToString = "", -1, curRow.Item("fld_CheckKind").ToString))
        ' A row with a check number keeps its amount fixed, so both amount inputs become
        ' read-only.
        If txtCheck.Text <> "" Then
            colMab.ReadOnly = True
            txtMabD.ReadOnly = True
        Else
            colMab.ReadOnly = False
            txtMabD.ReadOnly = False
        End If
        ' The check-kind combo is enabled only when the grid is editable and the row already has a
        ' check number.
        If grdNghdBnk.ReadOnly Or curRow.Item("fld_Code").ToString = "" Then
            cmbKindC.Enabled = False

        Else
            cmbKindC.Enabled = True
        End If
        colMab_txtLeave(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Totals fld_Mablagh over every row through Money2Float and shows the result through
    ''' Float2Money; for example, rows of 1000 and 2500 show 3500. Any exception is swallowed, so
    ''' lblSum keeps its previous text.
    ''' </summary>
    Private Sub colMab_txtLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles colMab.txtLeave
        Try
            Dim sum As Double, R As DataRow
            For Each R In dtNghdBnk.Rows
                sum += Functions.Money2Float(R("fld_Mablagh"))
            Next

            lblSum.Text = Functions.Float2Money(sum)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Checks run in this order: button enabled, year not closed, U_Edit permission, then
    ''' AccessToEditLastSanads for the document date. Only then does the form ask the database for
    ''' edit rights on document P_No of this kind.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Not btnEdit.Enabled Then Exit Sub
        If clsGeneralModule.IsClosedYear Then Exit Sub
        If Not sysAccess.U_Edit Then
            Class_Library.MessageBox.ShowMessage(P05303, 0)
            Exit Sub
        End If

        If Not AccessToEditLastSanads(txtDate.Text) Then Exit Sub

        cmdSetEditPayment.Parameters("@No").Value = P_No
        cmdSetEditPayment.Parameters("@kind").Value = kind
        cmdSetEditPayment.Parameters("@UserID").Value = sysLogin.UserID
        cmdSetEditPayment.ExecuteNonQuery()

        ' The command's first parameter carries the result: 1 enters edit mode, while 2 and 0 show
        ' their messages. Any other value does nothing.
        Select Case cmdSetEditPayment.Parameters.Item(0).Value
            Case 1
                inEdit = True
                EnableForm(inEdit)
                EnableBtn(FormStatus.Edit)

                ' The title prefix depends on mformName and is followed by the document number.
                If mformName = frmName.Ashkhas Then
                    lblTitle.Text = P118I02 & txtNo.Text
                ElseIf mformName = frmName.Hesabha Then
                    lblTitle.Text = P118I03 & txtNo.Text
                Else
                    lblTitle.Text = P118I04 & txtNo.Text
                End If

                ' Entering edit mode sets the center fields to the logged-in user's center.
                txtMarkaz.Text = sysLogin.MarkzName
                txtMarkaz.Tag = sysLogin.MarkzCode
                Me.txtNo.Focus()
            Case 2  'بسته شده
                Class_Library.MessageBox.ShowMessage(P03810, 0)
            Case 0 'سند حذف شده است
                Class_Library.MessageBox.ShowMessage(P0877, 0)
        End Select

    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If clsGeneralModule.IsClosedYear Then Exit Sub
        If Not btnDelete.Enabled Then Exit Sub
        If Not sysAccess.U_Del Then
            Class_Library.MessageBox.ShowMessage(P05304, 0)
            Exit Sub
        End If
        If Class_Library.MessageBox.ShowMessage(clsMessages.Question_DelPayment(P_No), 1) = Windows.Forms.DialogResult.OK Then

            ' The transaction must be assigned to the command before it executes. After commit,
            ' NewSanad resets the form for a new document.
            Dim C As SqlClient.SqlTransaction = clsGeneralModule.DBYear.BeginTransaction
            cmdDelPayment.Transaction = C
            Try
                cmdDelPayment.Parameters("@No").Value = txtNo.Text
                cmdDelPayment.Parameters("@kind").Value = kind
                cmdDelPayment.Parameters("@UserID").Value = sysLogin.UserID
                cmdDelPayment.ExecuteNonQuery()
                C.Commit()
                Me.NewSanad()
            Catch Ex As SqlException
                ' SQL Server number 547 is a constraint conflict and maps to a fixed message.
                ' Number 50000 is the number RAISERROR gives to ad hoc messages, so their text is
                ' shown as it is. Other errors are shown with their number prepended, and the
                ' transaction is rolled back after the message.
                Select Case Ex.Number
                    Case 547
                        Class_Library.MessageBox.ShowMessage(P0877, 0)
                    Case 50000
                        Class_Library.MessageBox.ShowMessage(Ex.Message, 0)
                    Case Else
                        Class_Library.MessageBox.ShowMessage(Ex.Number & Ex.Message, 0)
                End Select
                C.Rollback()
            Finally
                ' The transaction is disposed on both the commit path and the rollback path.
                C.Dispose()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns True at the first row whose fld_ArzMablagh is neither DBNull nor empty. An empty
    ''' table, or rows with no foreign amounts, gives False.
    ''' </summary>
    Private Function IsArz() As Boolean
        For Each curRow As DataRow In dtNghdBnk.Rows
            If curRow.Item("fld_ArzMablagh") IsNot DBNull.Value AndAlso _
                curRow.Item("fld_ArzMablagh") <> "" Then
                Return True
            End If
        Next
        Return False
    End Function

End Class
End Namespace
