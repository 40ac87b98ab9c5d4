' Drives keyboard shortcuts, grid navigation and per-line editing for a form whose lines live in
' dtNghdBnk and show in grdNghdBnk, with behaviour split by mformName (Daryaft or Pardakht). When
' the current row changes, colType_cmbTextChanged first sets which columns and detail boxes are
' editable from the row's Type. WriteLineInfo then copies the row into the detail controls, and
' for Pardakht it may query HasSufficientBalance. Finally colMab_txtLeave recomputes the totals
' over all rows. The methods share the current row index, mformName and the column ReadOnly flags,
' which belong to whole columns rather than to rows.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Namespace الماس
Partial Public Class cbnDP
    Inherits clsForm

    Public WithEvents lblKharidForosh As System.Windows.Forms.Label
    Public WithEvents txtMoshtari As Component_Library.PopupComboBox

#Region " منابع فرم "
    '********************************* Insert: افزودن سطر جدید
    '********************************* F2: بردن فوکوس به گرید
    '********************************* F6: مانده حساب
    '********************************* Insert: جدید
    '********************************* Ctrl + V: ویرایش
    '********************************* Delete + Ctrl: حذف سطر گرید
    '********************************* Ctrl + Delete: حذف
    '********************************* Ctrl + E: ویرایش
    '********************************* Ctrl + S: ذخیره
#End Region

    ''' <summary>
    ''' The first matching branch wins, so order matters. Insert adds a grid row when btnRowNew is
    ''' visible and only otherwise starts a new record. Ctrl+Delete likewise prefers deleting a row
    ''' over deleting the record. Ctrl+S calls save with no visibility check.
    ''' </summary>
    Private Sub cbnDP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown, _
        btnRaas.KeyDown, cmbKindC.KeyDown, btnRowDel.KeyDown, btnRowNew.KeyDown, btnClose.KeyDown, btnDelete.KeyDown, _
        btnEdit.KeyDown, btnSave.KeyDown, btnSanad.KeyDown, txtNo.KeyDown, txtDate.KeyDown, txtMande.KeyDown, _
        btnNew.KeyDown, btnMandeAcc.KeyDown, btnGhest.KeyDown, btnSMS.KeyDown, btnNext.KeyDown, btnPreview.KeyDown, _
        txtMabD.KeyDown, txtMoshtari.KeyDown, txtSharh.KeyDown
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
            grdNghdBnk.Focus()
        ElseIf e.KeyCode = Keys.F6 Then
            btnMandeAcc_Click(Nothing, Nothing)
        ElseIf sender Is txtNo And e.KeyCode = Keys.Return Then
            txtNo_Leave(Nothing, Nothing)
        ElseIf (sender Is txtSharh Or sender Is cmbKindC) And e.KeyCode = Keys.Return Then
            If txtMabD.Enabled Then
                txtMabD.Focus()
            Else
                ' On the last row, Enter appends a row. Otherwise it moves to column 1 of the next
                ' row, e.g. with 3 rows and current index 1 it focuses row 2.
                If grdNghdBnk.CurrentRowIndex = dtNghdBnk.Rows.Count - 1 Then
                    btnRowNew_Click(Nothing, Nothing)
                Else
                    grdNghdBnk.FocusCell(styleIndx, grdNghdBnk.CurrentRowIndex + 1, 1)
                End If
            End If
        ElseIf sender Is txtMabD And e.KeyCode = Keys.Return Then
            If grdNghdBnk.CurrentRowIndex = dtNghdBnk.Rows.Count - 1 Then
                btnRowNew_Click(Nothing, Nothing)
            Else
                grdNghdBnk.FocusCell(styleIndx, grdNghdBnk.CurrentRowIndex + 1, 1)
            End If
        ElseIf sender Is txtMoshtari AndAlso e.KeyCode = Keys.Return AndAlso txtMoshtari.Enabled Then
            grdNghdBnk.Focus()
            grdNghdBnk.FocusCell(0, 1)
        ElseIf e.KeyCode = Keys.Next Then
            btnPreview_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Prior Then
            btnNext_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Picks the help topic from mformName; any other form name shows no help.
    ''' </summary>
    Public Overrides Sub btnHelp_Click()
        Select Case mformName
            Case frmName.Daryaft
                Help.ShowHelp(Me, HelpURL, "edit.Topics.deryaft.htm")
            Case frmName.Pardakht
                Help.ShowHelp(Me, HelpURL, "edit.Topics.pardakht.htm")
        End Select
    End Sub

    ''' <summary>
    ''' An empty code or check cell opens its picker instead of advancing. Otherwise, once the
    ''' cursor reaches the last column that matters for the row's form and Type, focus leaves for
    ''' txtSharh; in any other case it moves one column right.
    ''' </summary>
    Private Sub grdNghdBnk_EnterKeyPressed(ByRef msg As System.Windows.Forms.Message, ByVal keyData As Keys) Handles grdNghdBnk.EnterKeyPressed
        Dim nCol As Integer = grdNghdBnk.CurrentCell.ColumnNumber
        If nCol = nCode AndAlso colCode.txt = "" Then
            grdNghdBnk.FocusCell(styleIndx, grdNghdBnk.CurrentRowIndex, nCode)
            colCode.TextBox.Focus()
            colCode_btnClick(Nothing, Nothing)
        ElseIf nCol = nCheck AndAlso colCheck.txt = "" And Not colCheck.ReadOnly Then
            grdNghdBnk.FocusCell(styleIndx, grdNghdBnk.CurrentRowIndex, nCheck)
            colCheck.TextBox.Focus()
            colCheck_btnClick(Nothing, Nothing)
        ElseIf mformName = frmName.Daryaft AndAlso dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Type") = 1 AndAlso nCol >= 2 Then
            txtSharh.Focus()
        ElseIf mformName = frmName.Daryaft AndAlso dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Type") = 0 AndAlso nCol >= 7 Then
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Mablagh") = colMab.txt
            txtSharh.Focus()
        ElseIf mformName = frmName.Pardakht AndAlso dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Type") = 1 AndAlso nCol >= nCheck Then
            txtSharh.Focus()
        ElseIf (mformName = frmName.Pardakht And nCol >= 7) Then
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Mablagh") = colMab.txt
            txtSharh.Focus()
        Else
            grdNghdBnk.FocusCell(styleIndx, grdNghdBnk.CurrentRowIndex, grdNghdBnk.CurrentCell.ColumnNumber + 1)
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen index and text as the row's Type and EssTypeName. It then sets column and
    ''' detail-box editability. Index 0 makes the amount editable, locks the check column and wipes
    ''' the row's check data; any other index does the reverse. For Daryaft it also flips colCode.
    ''' </summary>
    Private Sub colType_cmbTextChanged(ByVal selectedIndex As Integer, ByVal text As String) Handles colKindDP.cmbTextChanged
        ' A read-only grid exits before the row is changed.
        If grdNghdBnk.ReadOnly Then Exit Sub

        dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Type") = selectedIndex
        dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("EssTypeName") = text

        Select Case mformName
            Case frmName.Daryaft
                colDate.ReadOnly = True
                colStatus.ReadOnly = True

                If selectedIndex = 0 Then
                    colCheck.ReadOnly = True
                    colCode.ReadOnly = False
                    colMab.ReadOnly = False
                    txtMabD.ReadOnly = False
                    txtMabD.BackColor = txtSharh.BackColor
                    ClearCheckInfo(CShort(grdNghdBnk.CurrentCell.RowNumber))
                Else
                    colCheck.ReadOnly = False
                    colCode.ReadOnly = True
                    colMab.ReadOnly = True
                    txtMabD.ReadOnly = True
                    txtMabD.BackColor = txtNoJary.BackColor
                End If
            Case frmName.Pardakht
                colDate.ReadOnly = True
                colStatus.ReadOnly = True
                If selectedIndex = 0 Then
                    colCheck.ReadOnly = True
                    colMab.ReadOnly = False
                    txtMabD.ReadOnly = False
                    txtMabD.BackColor = txtSharh.BackColor
                    ClearCheckInfo(CShort(grdNghdBnk.CurrentCell.RowNumber))
                Else
                    colCheck.ReadOnly = False
                    colMab.ReadOnly = True
                    txtMabD.ReadOnly = True
                    txtMabD.BackColor = txtNoJary.BackColor
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Resets the row's check fields. A DBNull KindChkRow makes WriteLineInfo disable cmbKindC. An
    ''' EssKindChk of "-" keeps the balance query below from running.
    ''' </summary>
    Private Sub ClearCheckInfo(ByVal i As Short)
        With dtNghdBnk
            .Rows(i)("KindChkRow") = DBNull.Value
            .Rows(i)("EssKindChk") = "-"
            .Rows(i)("ChkMob") = ""
            .Rows(i)("LineDesc") = ""
            .Rows(i)("NoJari") = ""
            .Rows(i)("JaryName") = DBNull.Value
            .Rows(i)("KindChk") = DBNull.Value
        End With
    End Sub

    Private Sub WriteLineInfo()
        Dim R As DataRow = dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)
        txtNoJary.Text = R("NoJari").ToString
        txtBank.Text = R("ChkMob").ToString
        txtSharh.Text = R("comment").ToString
        lblArzSymbol.Text = R("LineArzYYYY").ToString
        lblArzSymbol.Tag = R("ArzCode").ToString
        txtMabD.Text = R("Mablagh").ToString
        txtSharh.Tag = R("LineMarkaz").ToString
        ' An empty KindChk gives no selection (-1); otherwise its text is converted to an index.
        cmbKindC.SelectedIndex = IIf(R("KindChk").ToString = "", -1, R("KindChk").ToString)

        ' Or evaluates both sides, so KindChkRow is read even when the grid is read-only.
        If grdNghdBnk.ReadOnly Or R("KindChkRow").ToString = "" Then
            cmbKindC.Enabled = False
        Else
            cmbKindC.Enabled = True
        End If

        ' Pardakht only. The query runs when JaryName is neither DBNull nor the literal shown,
        ' EssKindChk is set and not "-", and the row has an account line. Its first two result
        ' columns overwrite JaryName and KindChk on the row itself.
        If mformName = frmName.Pardakht AndAlso Not (R("JaryName") Is DBNull.Value Or R("JaryName").ToString = "۳") AndAlso R("EssKindChk").ToString <> "" AndAlso R("EssKindChk").ToString <> "-" And R("LineHesaab").ToString <> "" Then
            Dim cmd As New SqlCommand("exec HasSufficientBalance @EssKindChk,-1", DBYear)
            cmd.Parameters.AddWithValue("@EssKindChk", R("EssKindChk"))
            ' ExecuteReader sits outside the Try, so its errors propagate. A failed Read or field
            ' access instead clears JaryName, which then hides the status strip below.
            Dim dr As SqlDataReader = cmd.ExecuteReader
            Try
                dr.Read()
                R("JaryName") = dr(0)
                R("KindChk") = dr(1)
            Catch ex As Exception
                R("JaryName") = DBNull.Value
            Finally
                dr.Close()
            End Try
        End If

        ' Shows every status-strip item with EssKindChk, JaryName and KindChk formatted as money
        ' when JaryName is set and not the literal; otherwise it hides them all.
        If mformName = frmName.Pardakht Then
            If Not (R("JaryName").ToString = "") And Not (R("JaryName").ToString = "۳") Then
                For i As Integer = 0 To StatusStrip1.Items.Count - 1
                    StatusStrip1.Items(i).Visible = True
                Next
                tssDate.Text = R("EssKindChk").ToString
                tssCount.Text = R("JaryName").ToString
                tssMab.Text = Class_Library.Functions.Float2Money(R("KindChk").ToString)
            Else
                For i As Integer = 0 To StatusStrip1.Items.Count - 1
                    StatusStrip1.Items(i).Visible = False
                Next
            End If
        End If
        ' Recomputes the totals after the row is shown.
        colMab_txtLeave(Nothing, Nothing)
    End Sub

    Private Sub grdNghdBnk_CurrentRowChange(ByVal e As System.EventArgs) Handles grdNghdBnk.CurrentRowChange
        ' An index of -1 means no current row exists, and indexing Rows would fail.
        If grdNghdBnk.CurrentRowIndex = -1 Then Exit Sub
        ' The row's account line is kept in lblMandeAcc.Tag, with "" for DBNull, and the old
        ' balance text is cleared.
        Dim line As String = IIf(dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("LineHesaab") Is DBNull.Value, "", dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("LineHesaab"))
        lblMandeAcc.Text = ""
        lblMandeAcc.Tag = line
        ' Editability must be set before WriteLineInfo runs, because column flags are shared by
        ' all rows and would otherwise still reflect the previous row.
        colType_cmbTextChanged(CInt(dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Type")), CStr(dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("EssTypeName")))
        WriteLineInfo()
        txtMabD.Tag = dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("NoKind").ToString
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    ''' <summary>
    ''' Reads the first row of Arz joined to Tanzimat on intArz. It returns Mablagh as text and sets
    ''' the currency symbol and the fvcDefaultMoadel tag. Any read failure is swallowed and "" is
    ''' returned.
    ''' </summary>
    Private Function Get_Arz() As String
        Dim x As String = ""
        Dim cmd As New SqlCommand("SELECT dbo.Arz.Mablagh, dbo.Arz.NmadArz, dbo.Tanzimat.fvcDefaultMoadel FROM dbo.Arz, dbo.Tanzimat WHERE (dbo.Tanzimat.intArz = dbo.Arz.CodeArz)", DBBase)
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Try
            dr.Read()
            x = CStr(dr(0))
            lblArzSymbol.Text = CStr(dr(1))
            lblArzSymbol.Tag = dr(2)
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
        Return x
    End Function

    Private Sub colMab_txtLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles colMab.txtLeave
        Try
            ' And binds tighter than AndAlso, so both settings flags and a positive amount are
            ' required. The detail amount becomes amount × Get_Arz rounded to 2 places, e.g. 12.5
            ' × 3 gives 37.5.
            If Prn_Msg.rowStr("TedadArz") And Val(colMab.txt) > 0 AndAlso Prn_Msg.rowStr("RialYaArz") Then
                txtMabD.Text = Math.Round(CDbl(colMab.txt) * CDbl(Get_Arz()), 2)
            End If

            Dim SumNaghd As Double = 0
            Dim SumCheck As Double = 0
            ' Every row is summed by Type: 0 goes to the cash total and any other value to the
            ' check total. Mablagh is money-formatted text parsed by Money2Float. For example,
            ' rows of 1,000 (Type 0) and 2,500 (Type 1) give 1,000, 2,500 and 3,500.
            For Each R As DataRow In dtNghdBnk.Rows
                If R("Type") = 0 Then
                    SumNaghd += Class_Library.Functions.Money2Float(CStr(R("Mablagh")))
                Else
                    SumCheck += Class_Library.Functions.Money2Float(CStr(R("Mablagh")))
                End If
            Next

            ' Any exception above jumps to the empty Catch, leaving all three labels unchanged.
            lblSumNaghd.Text = Class_Library.Functions.Float2Money(CStr(SetMoneyNumeric(SumNaghd)))
            lblSumCheck.Text = Class_Library.Functions.Float2Money(CStr(SetMoneyNumeric(SumCheck)))
            lblSum.Text = Class_Library.Functions.Float2Money(CStr(SetMoneyNumeric(SumNaghd + SumCheck)))
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
