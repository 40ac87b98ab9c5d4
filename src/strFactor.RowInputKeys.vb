' Handles row-level input for the strFactor invoice grid. The Leave and Change handlers copy
' values from the detail textboxes and checkbox into the dtFactor row at
' grdFactor.CurrentRowIndex, so that index must point at a real row of dtFactor. colNum_txtChange
' checks a typed quantity against stock and can roll the row back to values saved earlier. The two
' KeyDown handlers turn shortcuts into calls to the form's button handlers. On Enter they move
' focus through the visible detail fields, and after the last field they either add a new row or
' move to column 1 of the next row.
Namespace الماس
Partial Public Class strFactor
    Inherits clsForm


#Region "Declarations"

#End Region

#Region "Function"
    ''' <summary>
    ''' Returns True only when a row other than rowIndx already has codeKala; it then warns and
    ''' clears the code in both the row and colKala. For example, with codes A, B, A and rowIndx 2,
    ''' row 0 matches, so row 2's code is blanked.
    ''' </summary>
    Private Function ExistKala(ByVal codeKala As String, ByVal rowIndx As Integer) As Boolean

        ' When the kala_num setting is off, duplicate codes are allowed and nothing is checked.
        If Not Prn_Msg.rowStr("kala_num") Then Return False

        For i As Integer = 0 To dtFactor.Rows.Count - 1
            If i <> rowIndx Then
                If dtFactor.Rows(i)("code") = codeKala Then
                    Class_Library.MessageBox.ShowMessage("this_Kala_Before_Entered", Class_Library.MessageBox.MessageDlgType.Exclamation)
                    dtFactor.Rows(rowIndx)("code") = ""
                    colKala.txt = ""
                    Return True
                End If
            End If
        Next
        Return False

    End Function

    ''' <summary>
    ''' Returns column 0 of the first ArzBase row, ordered by Shamel descending, and puts columns 1
    ''' and 2 into lblArzSymbol's Text and Tag. If there is no row or a value fails to convert, the
    ''' exception is swallowed: the result stays "" and any later label assignments are skipped.
    ''' </summary>
    Private Function Get_Arz() As String
        Dim _Command As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader

        ' The command runs on DBBase before the Try, so a failure to open the reader is not caught
        ' here.
        _Command = New SqlClient.SqlCommand("select top 1 Arz ,ArzSymbol ,ArzFaktor from ArzBase where Arz篟  Order By Shamel desc ", DBBase)
        rd = _Command.ExecuteReader
        Get_Arz = ""
        Try
            rd.Read()
            Get_Arz = rd.Item(0)
            lblArzSymbol.Text = rd.Item(1)
            lblArzSymbol.Tag = rd.Item(2)
        Catch ex As Exception
        Finally
            ' The reader is closed in every case, so DBBase is free for the next command.
            If rd IsNot Nothing Then rd.Close()
        End Try
    End Function

#End Region

#Region "TextBox_Property_UPDATE"

    ''' <summary>
    ''' Resets a percentage of 100 or more to "0". Examples: "150" and "100.25" become "0", and
    ''' "99.5" is kept. Text that Int cannot convert, including an empty box, throws and is left as
    ''' typed.
    ''' </summary>
    Private Sub txtDarsad_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDarsad.Leave
        Dim ArrayData() As String
        ArrayData = Split(txtDarsad.Text, ".")
        Try
            If Int(ArrayData(0)) >= 100 And (ArrayData.Length = 1 OrElse Int(ArrayData(1)) >= 0) Then
                txtDarsad.Text = "0"

            End If
        Catch ex As Exception

        End Try
        ' Runs even when parsing failed, so whatever text remains is stored in the row before the
        ' amounts are recomputed.
        dtFactor.Rows(Me.grdFactor.CurrentRowIndex)("colName_Porsant") = txtDarsad.Text


        WriteKalaMab()
    End Sub

    ''' <summary>
    ''' After a barcode entry, the amounts and totals are recomputed and focus jumps past txtShrh.
    ''' The flag is then cleared, so this happens once per scan.
    ''' </summary>
    Private Sub txtShrh_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShrh.Enter

        If barcode Then
            WriteKalaMab()
            CalcSum_txtLeave(Nothing, Nothing)
            txtShrh.Parent.GetNextControl(txtShrh, True).Focus()
            barcode = False
        End If
    End Sub

    Private Sub txtShrh_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtShrh.Leave
        dtFactor.Rows(Me.grdFactor.CurrentRowIndex)("Name_Kala") = txtShrh.Text
    End Sub

    ''' <summary>
    ''' When checked, the payment-term controls are hidden. The row is written only when dtFactor
    ''' has rows, unlike chkNaghd_Leave.
    ''' </summary>
    Private Sub chkNaghd_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNaghd.CheckedChanged

        Label11.Visible = Not chkNaghd.Checked
        cmbModat.Visible = Not chkNaghd.Checked
        txtDateModat.Visible = Not chkNaghd.Checked

        If dtFactor.Rows.Count > 0 Then
            dtFactor.Rows(Me.grdFactor.CurrentRowIndex)("colnaghd") = chkNaghd.Checked

        End If
        ' When the term fields are shown, the due date is empty and a term is chosen, the date is
        ' filled through cmbModat's handler.
        If txtDateModat.Visible And txtDateModat.Text = "" And Me.cmbModat.SelectedIndex > 0 Then cmbModat_SelectedIndexChanged(Nothing, Nothing)

    End Sub

    Private Sub chkNaghd_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkNaghd.Leave
        dtFactor.Rows(Me.grdFactor.CurrentRowIndex)("colnaghd") = chkNaghd.Checked
    End Sub

    Private Sub txtDateModat_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateModat.Leave

        dtFactor.Rows(Me.grdFactor.CurrentRowIndex)("colDateModat") = txtDateModat.Text

    End Sub

#End Region

#Region "Datagrid"

    ''' <summary>
    ''' Warns when a quantity would push stock below zero. It runs only for an editable grid whose
    ''' fKind is 2 or between 10 and 19, and it is skipped while swDelRow is set.
    ''' </summary>
    Private Sub colNum_txtChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles colNum.txtChange

        Dim CarToday, sumFKala As Double
        If swDelRow Then Exit Sub

        If ((Not grdFactor.ReadOnly) And (((fKind > 9) And (fKind < 20)) Or (fKind = 2))) Then
            If colNum.txt <> "" And colNum.txt <> "0" Then
                Try
                    ' A trailing minus marks a negative stock, so "12-" becomes -12. If parsing
                    ' fails, CarToday stays 0.
                    If InStr(txtMojodi.Text, "-") = 0 Then
                        CarToday = CDbl(txtMojodi.Text)
                    Else
                        CarToday = CDbl(txtMojodi.Text.Substring(0, txtMojodi.Text.Length - 1)) * -1
                    End If
                Catch ex As Exception
                End Try

                sumFKala = 0
                ' Adds up the TQ of other rows with the same code, treating DBNull as 0, so
                ' quantities split over several rows are checked together.
                For i As Integer = 0 To dtFactor.Rows.Count - 1
                    If i <> Me.grdFactor.CurrentRowIndex Then
                        If dtFactor.Rows(i)("code") = colKala.txt Then
                            sumFKala += IIf(dtFactor.Rows(i)("TQ") Is DBNull.Value, 0, dtFactor.Rows(i)("TQ"))
                        End If
                    End If
                Next

                Try
                    ' Example: stock 10, CarKala 2, typed 8 and other rows 5 gives 10+2-8-5 = -1,
                    ' so the quantity is rejected. A non-numeric entry throws and is ignored.
                    If (CarToday + dtFactor.Rows(Me.grdFactor.CurrentRowIndex)("CarKala") - colNum.txt - sumFKala) < 0 Then
                        ' With msg_kala on, the row and its editors are restored from num and the
                        ' tol, arze, tdad and numKoli fields, and the user is warned. With it off,
                        ' only a balloon tip and a beep are given, and the quantity stays.
                        If Prn_Msg.rowStr("msg_kala") Then
                            colTol.TextBox.Text = tol
                            dtFactor.Rows(Me.grdFactor.CurrentRowIndex)("numtol") = tol

                            colArze.TextBox.Text = arze
                            dtFactor.Rows(Me.grdFactor.CurrentRowIndex)("numArze") = arze
                            colTdad.TextBox.Text = tdad
                            dtFactor.Rows(Me.grdFactor.CurrentRowIndex)("CtedadP") = tdad
                            colNumKoli.TextBox.Text = numKoli
                            dtFactor.Rows(Me.grdFactor.CurrentRowIndex)("numKoli") = numKoli
                            colNum.TextBox.Text = num
                            dtFactor.Rows(Me.grdFactor.CurrentRowIndex)("TQ") = num
                            Class_Library.MessageBox.ShowMessage("msg_kala", Class_Library.MessageBox.MessageDlgType.Exclamation)
                            colKala.TextBox.Focus()
                            Me.grdFactor.Focus()
                        Else
                            frmMain.NotifyIcon1.ShowBalloonTip(100, "أ„‰Ì  „ÌÑ«‰ÌœÂ", "msg_kala", ToolTipIcon.Warning)
                            Beep()
                        End If

                    End If

                Catch ex As Exception

                End Try

            End If

        End If


    End Sub

    ''' <summary>
    ''' Saves the quantity on entry so colNum_txtChange can restore it.
    ''' </summary>
    Private Sub colNum_txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles colNum.txtEnter
        num = colNum.txt
    End Sub

    ''' <summary>
    ''' Handles shortcut keys for the grid's column editors. The first matching ElseIf wins. Because
    ''' the row-delete branch comes before the invoice-delete branch, Ctrl+Delete deletes the
    ''' invoice only when btnRowDel is hidden.
    ''' </summary>
    Private Sub column_txtKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles colMab.txtKeyDown, colSum.txtKeyDown, colVahed.txtKeyDown, colNumKoli.txtKeyDown, colT2Baste.txtKeyDown, colTol.txtKeyDown, colArze.txtKeyDown, colTdad.txtKeyDown, colTolAbzar.txtKeyDown


        If e.KeyCode = Keys.Insert And btnRowNew.Visible Then
            btnRowNew_Click(Nothing, Nothing)

        ElseIf e.KeyCode = Keys.Insert And btnNew.Visible And btnNew.Enabled Then
            btnNew_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.Delete And btnRowDel.Visible Then
            btnRowDel_Click(Nothing, Nothing)

        ElseIf (e.KeyCode = Keys.F10 Or e.KeyCode = Keys.Space) And Not grdFactor.ReadOnly And Not Prn_Msg.rowStr("view_tafzili") Then

            ' F10 or Space opens the item lookup only from the code column (column 1).
            If grdFactor.CurrentCell.ColumnNumber = 1 Then colKala_btnClick(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.B And txtDP.Enabled And txtDP.Visible Then
            txtDP_DropDown(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.Z And btnEzafat.Enabled Then
            btnKAFactor_Click(btnEzafat, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.K And btnKosorat.Enabled Then
            btnKAFactor_Click(btnKosorat, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.E And btnEdit.Visible Then
            btnEdit_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.S Then
            btnSave_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.N Then
            ' Ctrl+N saves the current invoice before starting a new one.
            btnSave_Click(Nothing, Nothing)
            btnNew_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.Delete And btnDelete.Visible Then
            btnDelete_Click(Nothing, Nothing)


        ElseIf Not colKala.ReadOnly AndAlso grdFactor.CurrentCell.ColumnNumber = 1 Then

            Select Case e.KeyCode
                Case Keys.OemMinus
                    codeKala = codeKala & "-"
                Case Keys.NumPad0 To Keys.NumPad9
                    codeKala = codeKala & CStr(CInt(e.KeyCode) - CInt(Keys.NumPad0))
                Case Keys.ShiftKey, Keys.Delete, Keys.Back, Keys.Enter, Keys.Tab, Keys.Left, Keys.Right, Keys.Up, Keys.Down
                Case Else
                    codeKala = codeKala & Chr(e.KeyValue)
            End Select
        ElseIf e.KeyCode = Keys.P And e.Control Then
            btnPrint_Click()
        ElseIf e.KeyCode = Keys.F4 Then
            Me.Close()

        ElseIf grdFactor.CurrentCell.ColumnNumber = nNum And e.KeyCode = Keys.OemMinus Then
            e.Handled = False
        ElseIf e.KeyCode = Keys.F1 Then
            btnHelp_Click()
        End If
    End Sub

    ''' <summary>
    ''' Swallows "-" so a quantity cannot be typed as negative.
    ''' </summary>
    Private Sub colNum_txtKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles colNum.txtKeyPress
        If e.KeyChar = "-" Then e.Handled = True
    End Sub

#End Region

    ''' <summary>
    ''' Handles shortcut keys for the header fields and the fields below the grid, then follows the
    ''' Enter chain. The chain goes from the description or price to the percentage, then the cash
    ''' box, then the term and its date, skipping hidden controls.
    ''' </summary>
    Private Sub strFactor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtShrh.KeyDown, chkNaghd.KeyDown, txtDate.KeyDown, txtNo.KeyDown,
              txtMarkaz.KeyDown, txtSanad.KeyDown, txtDateTahvil.KeyDown, txtMande.KeyDown, txtEtebar.KeyDown,
              txtAcc1.KeyDown, txtAcc2.KeyDown, txtSerial.KeyDown, txtAccName1.KeyDown, txtAccName2.KeyDown,
              btnSanad.KeyDown, txtPorsantName.KeyDown, txtPorsant.KeyDown, txtDateModat.KeyDown,
              btnKosorat.KeyDown, btnEzafat.KeyDown

        If e.KeyCode = Keys.F9 Then
            txtDP_DropDown(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Insert And btnRowNew.Visible Then
            btnRowNew_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Insert And btnNew.Visible And btnNew.Enabled Then
            btnNew_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.S Then
            btnSave_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.N Then
            btnSave_Click(Nothing, Nothing)
            btnNew_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.E And btnEdit.Visible Then
            btnEdit_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.Delete And btnRowDel.Visible Then
            btnRowDel_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.Delete And btnDelete.Visible Then
            btnDelete_Click(Nothing, Nothing)

        ElseIf e.Control And e.KeyCode = Keys.B And txtDP.Enabled And txtDP.Visible Then
            txtDP_DropDown(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.Z And btnEzafat.Enabled Then
            btnKAFactor_Click(btnEzafat, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.K And btnKosorat.Enabled Then
            btnKAFactor_Click(btnKosorat, Nothing)

        ElseIf e.KeyCode = Keys.F2 Then
            Me.grdFactor.Focus()
            colKala_txtEnter(Nothing, Nothing)
        ElseIf sender Is txtShrh And e.KeyCode = Keys.Enter And txtMabD.ReadOnly Then
            If txtDarsad.Visible Then
                txtDarsad.Focus()
            ElseIf Not txtDarsad.Visible And chkNaghd.Visible Then
                chkNaghd.Focus()
            ElseIf Not txtDarsad.Visible And Not chkNaghd.Visible Then
                txtMabD_Leave(Nothing, Nothing)
                ' On the last row Enter adds a new row; otherwise it focuses column 1 of the next
                ' row in style styleIndx.
                If grdFactor.CurrentRowIndex = dtFactor.Rows.Count - 1 Then
                    btnRowNew_Click(Nothing, Nothing)
                Else
                    Me.grdFactor.FocusCell(styleIndx, CInt(Me.grdFactor.CurrentRowIndex) + 1, 1)
                End If

            End If
        ElseIf sender Is txtMabD And e.KeyCode = Keys.Enter And txtDarsad.Visible Then
            txtDarsad.Focus()
        ElseIf sender Is txtMabD And e.KeyCode = Keys.Enter And Not txtDarsad.Visible And chkNaghd.Visible Then
            chkNaghd.Focus()
        ElseIf sender Is txtMabD And e.KeyCode = Keys.Enter And Not txtDarsad.Visible And Not chkNaghd.Visible Then
            txtMabD_Leave(Nothing, Nothing)
            If grdFactor.CurrentRowIndex = dtFactor.Rows.Count - 1 Then
                btnRowNew_Click(Nothing, Nothing)
            Else
                Me.grdFactor.FocusCell(styleIndx, CInt(Me.grdFactor.CurrentRowIndex) + 1, 1)
            End If


        ElseIf sender Is txtDarsad And e.KeyCode = Keys.Enter And chkNaghd.Visible Then
            chkNaghd.Focus()
        ElseIf sender Is txtDarsad And e.KeyCode = Keys.Enter And Not chkNaghd.Visible Then
            If grdFactor.CurrentRowIndex = dtFactor.Rows.Count - 1 Then
                ' The percentage is saved and amounts recomputed while CurrentRowIndex still
                ' points at this row, before the focus moves on.
                txtDarsad_Leave(Nothing, Nothing)
                btnRowNew_Click(Nothing, Nothing)
            Else
                txtDarsad_Leave(Nothing, Nothing)
                Me.grdFactor.FocusCell(styleIndx, CInt(Me.grdFactor.CurrentRowIndex) + 1, 1)
            End If

        ElseIf sender Is chkNaghd And e.KeyCode = Keys.Enter Then
            If cmbModat.Visible Then
                cmbModat.Focus()
            ElseIf grdFactor.CurrentRowIndex = dtFactor.Rows.Count - 1 Then
                btnRowNew_Click(Nothing, Nothing)
            Else
                Me.grdFactor.FocusCell(styleIndx, CInt(Me.grdFactor.CurrentRowIndex) + 1, 1)
            End If
        ElseIf sender Is cmbModat And e.KeyCode = Keys.Enter Then
            Me.txtDateModat.Focus()
        ElseIf sender Is txtDateModat And e.KeyCode = Keys.Enter Then
            If grdFactor.CurrentRowIndex = dtFactor.Rows.Count - 1 Then
                btnRowNew_Click(Nothing, Nothing)
            Else
                Me.grdFactor.FocusCell(styleIndx, CInt(Me.grdFactor.CurrentRowIndex) + 1, 1)
            End If
        ElseIf sender Is Me.txtNo And e.KeyCode = Keys.Enter Then
            txtNo_Leave(Nothing, Nothing)
        ElseIf sender Is txtSerial And e.KeyCode = Keys.Enter Then
            If txtAcc2.Visible Then
                txtAcc2.Focus()
            Else
                grdFactor.Focus()
            End If
        ElseIf sender Is txtAcc1 And e.KeyCode = Keys.Enter Then
            txtSerial.Focus()
        ElseIf sender Is txtAcc2 And e.KeyCode = Keys.Enter Then
            If txtPorsant.Visible Then
                txtPorsant.Focus()
            Else
                grdFactor.Focus()
            End If
        ElseIf sender Is Me.txtPorsant And e.KeyCode = Keys.Enter Then
            grdFactor.Focus()
        ElseIf sender Is grdFactor And e.KeyCode = Keys.Enter Then
            Me.grdFactor.Focus()
        ElseIf e.KeyCode = Keys.PageDown Then
            btnPreview_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.PageUp Then
            btnNext_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Runs txtNo_Leave on Enter without waiting for focus to leave, leaving e.Handled False.
    ''' </summary>
    Private Sub txtNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = False
            txtNo_Leave(Nothing, Nothing)
        End If
    End Sub
End Class
End Namespace
