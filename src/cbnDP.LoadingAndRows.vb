' Loads a receipt or payment document into the form, or clears the form for a new one, and manages
' the lines of the cash-and-bank grid. CopyPayment reads the header from Daryaft by P_No and kind,
' or from Recycle_Daryaft by R_No in recycle mode, then refills dtNghdBnk. NewSanad resets the
' same fields and sets P_No to -1. The row handlers keep column 0 as a 1-based running number and
' never leave the grid empty. The key handler maps shortcuts to buttons and collects typed digits
' into codeP and CodeC, which row creation, deletion and account selection reset or overwrite.
Imports Class_Library.Functions
Imports System.Data.SqlClient
Namespace الماس
Partial Public Class cbnDP
    Inherits clsForm
    ''' <summary>
    ''' The lookup uses the form fields P_No, kind and R_No; the no parameter is not read.
    ''' </summary>
    Private Sub CopyPayment(ByVal no As Integer)
        Dim cmdCheck As New SqlCommand("Select * From Daryaft Where No = " & P_No & " and kind = " & kind, DBYear)
        ' In recycle mode the query is replaced entirely, so only R_No selects the row and kind is
        ' not filtered.
        If mformName = frmName.RecycleDP Then
            cmdCheck.CommandText = "Select * From Recycle_Daryaft Where Code = " & R_No
        End If
        Dim drCheck As SqlDataReader = cmdCheck.ExecuteReader
        Try
            ' Exit Sub here also skips the refresh calls after the Try, so the fields keep
            ' whatever they showed before.
            If Not drCheck.Read Then
                Class_Library.MessageBox.ShowMessage("سند جستجو شده موجود نمی باشد.")
                drCheck.Close()
                Exit Sub
            End If
            txtNo.Text = drCheck("No")
            ' The Tag keeps a copy of the loaded number next to the editable text.
            txtNo.Tag = txtNo.Text
            txtMarkaz.Text = drCheck("codeMarkaz").ToString
            txtMarkaz.Tag = drCheck("codeMarkaz").ToString
            txtSanad.Text = drCheck("Sanad").ToString
            txtGhest.Text = drCheck("No_Ghest").ToString
            txtDate.Text = drCheck("Date")
            txtMoshtari.Text = drCheck("Acc_Moshtari")
            ' Only recycled documents take their title from the stored kind: 1 is titled as an
            ' invoice and any other value as a pre-invoice.
            If mformName = frmName.RecycleDP Then
                If drCheck("kind") = 1 Then
                    lblTitle.Text = "فاکتور " & txtNo.Text
                Else
                    lblTitle.Text = "پیش فاکتور " & txtNo.Text
                End If
            End If
            drCheck.Close()
            If mformName <> frmName.RecycleDP Then
                ' Looks for an invoice that points back to this document through No_Daryaft.
                cmdCheck.CommandText = "Select factorNo From Factor Where No_Daryaft = " & P_No & " and kind = " & kind
                drCheck = cmdCheck.ExecuteReader
                If drCheck.Read Then
                    txtFactor.Text = drCheck("factorNo").ToString
                    lblKharidForosh.Text = "سند حسابداری"
                Else
                    ' The first reader has to be closed before the same command can execute again
                    ' on the connection.
                    drCheck.Close()
                    ' Any error while searching deleted invoices is swallowed, so the invoice
                    ' field may keep its earlier value.
                    Try
                        cmdCheck.CommandText = "Select factorNo From Recycle_Factor Where No_Daryaft = " & P_No & " and kind = " & kind
                        drCheck = cmdCheck.ExecuteReader
                        If drCheck.Read Then
                            txtFactor.Text = drCheck("factorNo").ToString
                            lblKharidForosh.Text = "فاکتور حذف شده"
                        Else
                            txtFactor.Text = ""
                        End If
                    Catch ex As Exception
                    End Try
                End If
                drCheck.Close()
            End If

            ' Recycle mode matches neither branch, so the title set above stays.
            If mformName = frmName.Daryaft Then
                If inEdit = True Then
                    lblTitle.Text = "ویرایش دریافت  " & txtNo.Text
                Else
                    lblTitle.Text = "مشاهده دریافت  " & txtNo.Text
                End If
            ElseIf mformName = frmName.Pardakht Then
                If inEdit = True Then
                    lblTitle.Text = "ویرایش پرداخت  " & txtNo.Text
                Else
                    lblTitle.Text = "مشاهده پرداخت  " & txtNo.Text
                End If
            End If

            Dim daNghdBnk As New SqlDataAdapter("SELECT * FROM daryaft_nghd_bank WHERE No = " & P_No & " AND kind = " & kind, DBYear)
            If mformName = frmName.RecycleDP Then
                daNghdBnk.SelectCommand.CommandText = "Select * From Recycle_Daryaft_Nghd_Bank Where No = " & R_No
            End If
            ' Clearing before Fill stops rows of the previously shown document from staying in the
            ' grid.
            dtNghdBnk.Clear()
            daNghdBnk.Fill(dtNghdBnk)
            ' Amounts are reformatted in place after loading, so the grid shows money-formatted
            ' text instead of raw numbers.
            For Each dr As DataRow In dtNghdBnk.Rows
                dr("Mablagh") = Float2Money(dr("Mablagh"))
            Next
            ' Reset after loading so the values just filled do not count as user edits.
            checkChanged = False

        Catch ex As Exception
            drCheck.Close()
        End Try
        ' These run after the Try, so they also run after a caught exception and refresh the
        ' customer, sums and current row.
        txtMoshtari_Leave(Nothing, Nothing)
        colMab_txtLeave(Nothing, Nothing)
        grdNghdBnk_CurrentRowChange(Nothing)
        EnableForm(inEdit)
    End Sub

    Private Sub NewSanad()
        dtNghdBnk.Clear()
        ' A P_No of -1 marks the document as not yet saved.
        P_No = -1

        inEdit = True
        Select Case mformName
            Case frmName.Daryaft
                lblTitle.Text = "سند دریافت جدید"
            Case frmName.Pardakht
                lblTitle.Text = "سند پرداخت جدید"
        End Select
        txtMarkaz.Text = sysLogin.MarkzName
        txtMarkaz.Tag = sysLogin.MarkzCode
        ' The next number comes from Max over Daryaft.No for the current user and kind, with a
        ' prefix built from "1" and SetCode(kind, 2).
        txtNo.Text = Max("No", "Daryaft", "1" & SetCode(kind, 2), sysLogin.UserID, "kind", kind)
        txtNo.Tag = txtNo.Text

        txtMabD.Text = ""
        txtMabD.Tag = ""
        lblArzSymbol.Text = ""
        ' The first 10 characters of sysInfo.today are taken as the date part.
        txtDate.Text = sysInfo.today.Substring(0, 10)


        txtSanad.Text = ""
        txtGhest.Text = ""
        ' When the form is opened from an invoice, the customer is kept and its details are
        ' reloaded instead of cleared.
        If inFactor = False Then
            txtMoshtari.Text = ""
            txtMoshtariTitle.Text = ""
            txtMande.Text = ""
        Else
            txtMoshtari_Leave(Nothing, Nothing)
        End If
        txtFactor.Text = ""
        txtSharh.Text = ""
        lblMandeAcc.Text = ""
        lblSum.Text = 0
        lblSumCheck.Text = 0
        lblSumNaghd.Text = 0
        checkChanged = False 'In New Sanad
        EnableForm(True)
        EnableBtn(FormStatus.New)
        ' Adds the first empty line so the grid is ready for input.
        btnRowNew_Click(Nothing, Nothing)
        txtNo.Enabled = True
        txtNo.Focus()
    End Sub


    ''' <summary>
    ''' Adds a line only when every existing line has a value in column 1, an account code and a
    ''' nonzero amount.
    ''' </summary>
    Private Sub btnRowNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRowNew.Click
        If btnRowNew.Visible = False Then Exit Sub
        If dtNghdBnk.Rows.Count > 0 Then
            ' The cell being edited is written back to the grid first, so its text counts in the
            ' check below.
            If grdNghdBnk.CurrentCell.ColumnNumber = 1 Then
                grdNghdBnk.Item(grdNghdBnk.CurrentRowIndex, 1) = grdNghdBnk.CurrentItem(1)
            ElseIf grdNghdBnk.CurrentCell.ColumnNumber = nCode Then
                grdNghdBnk.Item(grdNghdBnk.CurrentRowIndex, nCode) = colCode.txt
            ElseIf grdNghdBnk.CurrentCell.ColumnNumber = nMab Then
                grdNghdBnk.Item(grdNghdBnk.CurrentRowIndex, nMab) = colMab.txt
            End If

            Dim inx As Integer
            For inx = 0 To dtNghdBnk.Rows.Count - 1
                If grdNghdBnk.Item(inx, 1) Is DBNull.Value Then grdNghdBnk.Item(inx, 1) = ""
                If grdNghdBnk.Item(inx, nCode) Is DBNull.Value Then grdNghdBnk.Item(inx, nCode) = ""
                ' Null or empty amounts become 0 so the zero test below can compare them.
                If grdNghdBnk.Item(inx, nMab) Is DBNull.Value Then grdNghdBnk.Item(inx, nMab) = 0
                If grdNghdBnk.Item(inx, nMab) = "" Then grdNghdBnk.Item(inx, nMab) = 0
                ' The first incomplete cell gets focus and the routine stops without adding a row.
                If grdNghdBnk.Item(inx, 1) = "" Then grdNghdBnk.Focus() : grdNghdBnk.FocusCell(styleIndx, inx, 1) : Exit Sub
                If grdNghdBnk.Item(inx, nCode) = "" Then grdNghdBnk.Focus() : grdNghdBnk.FocusCell(styleIndx, inx, nCode) : Exit Sub
                If grdNghdBnk.Item(inx, nMab) = 0 Then grdNghdBnk.Focus() : grdNghdBnk.FocusCell(styleIndx, inx, nMab) : Exit Sub
            Next
        End If

        Dim newRow As DataRow
        newRow = dtNghdBnk.NewRow()
        ' The row number is one more than the current count: with 2 rows the new row gets 3 and
        ' sits at index 2, which the FocusCell call below targets as newRow(0) - 1.
        newRow(0) = dtNghdBnk.Rows.Count + 1
        ' Clears the digit buffers that the key handler fills, so they start fresh for the new
        ' line.
        codeP = ""
        CodeC = ""
        newRow("NoNegh") = ""
        newRow("Mablagh") = "0"
        newRow("kind_DP") = 0
        ' Placeholder date for a line that has none yet.
        newRow("Tarikh") = "1300/01/01"
        newRow("NoMoshtari") = ""



        dtNghdBnk.Rows.Add(newRow)
        grdNghdBnk.Focus()
        grdNghdBnk.FocusCell(styleIndx, newRow(0) - 1, 1)
        colKindDP.cmbList.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Deletes the current line but never leaves the table empty.
    ''' </summary>
    Private Sub btnRowDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRowDel.Click
        If btnRowDel.Visible = False Then Exit Sub
        If dtNghdBnk.Rows.Count = 0 Then Exit Sub
        Dim row As Integer
        ' The last remaining line is blanked field by field and the sums set to 0, so the grid
        ' keeps one row.
        If dtNghdBnk.Rows.Count = 1 Then
            With dtNghdBnk
                .Rows(0).Item(0) = 1
                .Rows(0).Item("NoMoshtari") = ""
                .Rows(0).Item("Acc_Moshtariname") = ""
                .Rows(0).Item("kind_DP") = "0"
                .Rows(0).Item("Tarikh") = "1300/01/01"
                .Rows(0).Item("Mablagh") = "0"
                .Rows(0).Item("nom") = ""
                .Rows(0).Item("nom_branch") = ""
                .Rows(0).Item("shomare") = ""
                .Rows(0).Item("kind") = ""
                .Rows(0).Item("Time") = DBNull.Value
                .Rows(0).Item("No_daryaft") = DBNull.Value
                .Rows(0).Item("NoNegh") = ""
                .Rows(0).Item("name") = ""
                .Rows(0).Item("code") = ""
                .Rows(0).Item("BankAcc") = ""
                .Rows(0).Item("BankBranch") = ""
            End With
            lblSumCheck.Text = 0
            lblSumNaghd.Text = 0
            lblSum.Text = 0
            codeP = ""
            CodeC = ""
        Else
            row = grdNghdBnk.CurrentCell.RowNumber
            dtNghdBnk.Rows(row).Delete()
            ' AcceptChanges removes the deleted row from Rows right away, so the indices used by
            ' the loop below have already shifted.
            dtNghdBnk.AcceptChanges()
            ' Renumbers from the deleted position on: deleting index 1 of rows 1–4 leaves rows at
            ' indices 1 and 2, which get 2 and 3.
            For inx As Integer = row To dtNghdBnk.Rows.Count - 1
                dtNghdBnk.Rows(inx).Item(0) = inx + 1
            Next
        End If

        ' Re-runs the amount leave handler so the totals follow the deletion.
        colMab_txtLeave(Nothing, Nothing)
    End Sub

    Private Sub txtMoshtari_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMoshtari.DropDown
        ' Opens the customer picker bound to txtMoshtari; its result is applied in
        ' PopupMoshtari_Closed.
        PopupMoshtari = New dlgAccMenuCode(dlgAccMenuCode.BankName.Moshtari, "", 0, txtMoshtari)
    End Sub

    Private Sub colCode_btnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles colCode.btnClick
        ' The picker gets a different account argument for receipts than for payments.
        If mformName = frmName.Daryaft Then
            PopupCode = New dlgAccMenuAcc("999999", colCode.TextBox)
        Else
            PopupCode = New dlgAccMenuAcc("9999991", colCode.TextBox)
        End If
    End Sub

    Private Sub PopupMoshtari_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMoshtari.Closed
        ' An empty returned title is treated as no selection, and the current customer stays.
        If PopupMoshtari.returnTitle <> "" Then
            txtMoshtari.Text = PopupMoshtari.returnCode
            txtMoshtariTitle.Text = PopupMoshtari.returnTitle
        End If

        PopupMoshtari.Dispose()
    End Sub

    Private Sub PopopCode_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupCode.Closed
        If PopupCode.returnTitle <> "" Then
            ' The chosen account goes into the row under the grid cursor.
            Dim dr As DataRow = dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)
            dr("Acc_Moshtariname") = Title(PopupCode.returnCode)
            dr("NoMoshtari") = PopupCode.returnCode
            ' Clears the row's Date so no earlier value stays with the new account.
            dr("Date") = DBNull.Value
            codeP = PopupCode.returnCode
            colCode.txt = PopupCode.returnCode
        End If
        PopupCode.Dispose()
        ' Called even when nothing was chosen.
        WriteLineInfo()
    End Sub

    ''' <summary>
    ''' Looks up an account's title with the database function Mohasebe.dbo.Title, passing the code
    ''' as a parameter; an empty code, or any failure, returns "".
    ''' </summary>
    Public Function Title(ByVal codeACC As String) As String
        If codeACC = "" Then Return ""
        Dim cmdAcc As SqlCommand
        Dim drAcc As SqlDataReader
        Try
            cmdAcc = New SqlCommand("Select Mohasebe.dbo.Title(@codeACC)", DBYear)
            cmdAcc.Parameters.AddWithValue("@codeACC", codeACC)
            drAcc = cmdAcc.ExecuteReader
            drAcc.Read()
            codeACC = drAcc.Item(0)
        Catch
            codeACC = ""
        Finally
            If drAcc IsNot Nothing Then drAcc.Close()
        End Try
        Return codeACC
    End Function

    ''' <summary>
    ''' Shortcut dispatcher shared by all grid column editors. Order matters: Insert adds a line
    ''' while the row button is visible and only otherwise starts a new document, and Ctrl+Delete
    ''' deletes a line before it can reach document deletion.
    ''' </summary>
    Private Sub column_txtKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        colRecordNumber.txtKeyDown, colCodeName.txtKeyDown, colKindDP.txtKeyDown, colDate.txtKeyDown, _
        colMab.txtKeyDown, colStatus.txtKeyDown, colCheck.txtKeyDown, colCode.txtKeyDown
        If e.KeyCode = Keys.Insert And btnRowNew.Visible = True Then
            btnRowNew_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Insert And btnNew.Visible = True And btnNew.Enabled = True Then
            btnNew_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.Delete And btnRowDel.Visible = True Then
            btnRowDel_Click(Nothing, Nothing)
        ElseIf (e.KeyCode = Keys.F10 Or e.KeyCode = Keys.Space) And grdNghdBnk.ReadOnly = False And colCode.ReadOnly = False And grdNghdBnk.CurrentCell.ColumnNumber = nCode Then
            colCode_btnClick(Nothing, Nothing)
        ElseIf (e.KeyCode = Keys.F11 Or e.KeyCode = Keys.Space) And grdNghdBnk.ReadOnly = False And colCheck.ReadOnly = False And grdNghdBnk.CurrentCell.ColumnNumber = nCheck Then
            colCheck_btnClick(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F4 Then
            btnClose_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F6 Then
            btnMandeAcc_Click(Nothing, Nothing)
        ElseIf (e.Control And e.KeyCode = Keys.E) And btnEdit.Visible = True Then
            btnEdit_Click(Nothing, Nothing)
        ElseIf (e.Control And e.KeyCode = Keys.S) Then
            btnSave_Click(Nothing, Nothing)
        ElseIf (e.Control And e.KeyCode = Keys.P) Then
            btnPrint_Click()
        ElseIf (e.Control And e.KeyCode = Keys.V) And btnEdit.Visible = True Then
            btnEdit_Click(Nothing, Nothing)
        ElseIf ((e.Control And e.KeyCode = Keys.Delete)) And btnDelete.Visible = True Then
            btnDelete_Click(Nothing, Nothing)
        Else
            ' Keys not handled above are appended to the digit buffer of the current column.
            Dim isNumber As Integer
            If colCode.ReadOnly = False AndAlso grdNghdBnk.CurrentCell.ColumnNumber = nCode AndAlso _
                KeyIsNumber(e.KeyValue) Then
                isNumber = 1
            Else
                isNumber = 0
            End If
            If isNumber Or (grdNghdBnk.CurrentCell.ColumnNumber = nCode AndAlso (e.KeyValue = System.Windows.Forms.Keys.Back Or e.KeyValue = System.Windows.Forms.Keys.Enter Or e.KeyValue = System.Windows.Forms.Keys.Delete)) Then
                ' Subtraction binds tighter than &, so the key's numeric value is appended: key 5
                ' has KeyValue 53, 53 - 48 = 5, and "12" becomes "125".
                codeP = codeP & e.KeyValue - 48
            Else
                Dim isNumber1 As Integer
                If colCheck.ReadOnly = False AndAlso grdNghdBnk.CurrentCell.ColumnNumber = nCheck AndAlso _
                    KeyIsNumber(e.KeyValue) Then
                    isNumber1 = 1
                Else
                    isNumber1 = 0
                End If
                If isNumber1 Or (grdNghdBnk.CurrentCell.ColumnNumber = nCheck AndAlso (e.KeyValue = System.Windows.Forms.Keys.Back Or e.KeyValue = System.Windows.Forms.Keys.Enter Or e.KeyValue = System.Windows.Forms.Keys.Delete)) Then
                    CodeC = CodeC & e.KeyValue - 48
                End If
            End If
        End If
    End Sub
End Class
End Namespace
