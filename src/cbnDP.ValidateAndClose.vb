' Checks and finishes the cbnDP form's data, and fills in dependent fields when editors lose
' focus. CheckInformation first replays the Leave handlers so that dtNghdBnk and the customer
' fields match what is on screen. It then checks the header and each grid row, stopping at the
' first failure. The Closing handler uses it before calling btnSave_Click, then releases the
' record's reservation. Several handlers share state: the dtNghdBnk row at
' grdNghdBnk.CurrentRowIndex, and the currency values held in txtSharh.Tag and lblArzSymbol.Tag
' and Text.
Imports Class_Library.Functions
Imports Class_Library.MessageBox
Imports System.Data.SqlClient
Namespace الماس
Partial Public Class cbnDP
    Inherits clsForm

    ''' <summary>
    ''' Returns False at the first failed rule, after showing its message and focusing the control
    ''' or grid cell concerned. The order of the checks decides which problem the user sees first.
    ''' </summary>
    Private Function CheckInformation() As Boolean
        ' The handlers are called with Nothing so that pending editor values are written into the
        ' current row, and the customer title is looked up again, before anything is checked.
        Call txtMoshtari_Leave(Nothing, Nothing)
        Call colMab_txtleave(Nothing, Nothing)
        Call txtSharh_leave(Nothing, Nothing)
        Call txtMabD_leave(Nothing, Nothing)
        Call grdNghdBnk_CurrentRowChange(Nothing)

        If InStr(txtDate.Text, "**") > 0 Or InStr(txtDate.Text, "//") > 0 Then
            ShowMessage(57003, Class_Library.MessageBox.MessageDlgType.Critical)
            txtDate.Focus()
            Return False
        End If
        If txtDate.Text > sysLogin.DateE Or txtDate.Text < sysLogin.DateF Then
            ShowMessage(57004, Class_Library.MessageBox.MessageDlgType.Critical)
            txtDate.Focus()
            Return False
        End If
        ' Both form kinds need a customer number and a title. An empty title means
        ' txtMoshtari_Leave found no matching customer row.
        If mformName = frmName.Daryaft And txtMoshtari.Text = "" Then
            ShowMessage(57003, Class_Library.MessageBox.MessageDlgType.Critical)
            txtMoshtari.Focus()
            Return False
        End If
        If mformName = frmName.Pardakht And txtMoshtari.Text = "" Then
            ShowMessage(57003, Class_Library.MessageBox.MessageDlgType.Critical)
            txtMoshtari.Focus()
            Return False
        End If
        If mformName = frmName.Daryaft And txtMoshtariTitle.Text = "" Then
            ShowMessage(57003, Class_Library.MessageBox.MessageDlgType.Critical)
            txtMoshtari.Focus()
            Return False
        End If
        If mformName = frmName.Pardakht And txtMoshtariTitle.Text = "" Then
            ShowMessage(61105, Class_Library.MessageBox.MessageDlgType.Critical)
            txtMoshtari.Focus()
            Return False
        End If

        ' rwCount is the last row index. A trailing row with an empty code and a zero amount is
        ' deleted only when at least two rows exist. For example, with 3 rows the row at index 2
        ' is checked. A lone blank row is kept and then fails the loop below.
        Dim rwCount As Integer = dtNghdBnk.Rows.Count - 1
        If rwCount > 0 Then
            If grdNghdBnk(rwCount, nCode) = "" AndAlso grdNghdBnk(rwCount, nMab) = _Zero Then
                dtNghdBnk.Rows(rwCount).Delete()
            End If
        End If

        For i As Integer = 0 To dtNghdBnk.Rows.Count - 1
            ' DBNull is tested on its own first, because comparing DBNull with "" in the next
            ' check would throw instead of failing the rule.
            If dtNghdBnk.Rows(i)("KSTNo") Is DBNull.Value Then
                ShowMessage(43002, Class_Library.MessageBox.MessageDlgType.Critical)
                grdNghdBnk.FocusCell(i, nCode)
                Return False
            End If
            If dtNghdBnk.Rows(i)("KSTNo") = "" Then
                ShowMessage(43002, Class_Library.MessageBox.MessageDlgType.Critical)
                grdNghdBnk.FocusCell(i, nCode)
                Return False
            End If
            ' IIf maps a null title to "", so a single comparison covers both null and empty.
            If IIf(dtNghdBnk.Rows(i)("HesabTitle") Is DBNull.Value, "", dtNghdBnk.Rows(i)("HesabTitle")) = "" Then
                ShowMessage(43003, Class_Library.MessageBox.MessageDlgType.Critical)
                grdNghdBnk.FocusCell(i, nCode)
                Return False
            End If
            ' For these form kinds, a row whose EtebarTypeID is 1 must also carry a FactorNo. The
            ' focus goes to the check column rather than the code column.
            If (mformName = frmName.Daryaft Or mformName = frmName.Pardakht) AndAlso dtNghdBnk.Rows(i)("EtebarTypeID") = 1 _
                    AndAlso IIf(dtNghdBnk.Rows(i)("FactorNo") Is DBNull.Value, "", dtNghdBnk.Rows(i)("FactorNo")) = "" Then
                ShowMessage(43003, Class_Library.MessageBox.MessageDlgType.Critical)
                grdNghdBnk.FocusCell(i, nCheck)
                Return False
            End If
            If dtNghdBnk.Rows(i)("Mablagh").ToString = _Zero Or dtNghdBnk.Rows(i)("Mablagh").ToString = "" Then
                ShowMessage(43004, Class_Library.MessageBox.MessageDlgType.Critical)
                grdNghdBnk.FocusCell(i, nMab)
                Return False
            End If
        Next i

        Return True

    End Function

    ''' <summary>
    ''' The prompt appears only while the grid is editable and its first row has a code. Yes saves
    ''' after validation, Cancel keeps the form open, and No goes straight on to release the
    ''' reservation.
    ''' </summary>
    Private Sub cbnDP_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If grdNghdBnk.ReadOnly = False AndAlso grdNghdBnk(0, nCode).ToString <> "" Then
            If checkChanged Then ShowMessage(43005, Class_Library.MessageBox.MessageDlgType.Critical)
            Select Case ShowMessage(2001, Class_Library.MessageBox.MessageDlgType.YesNoCancel)
                Case DialogResult.Yes
                    If CheckInformation() = False Then
                        e.Cancel = True
                        Exit Sub
                    Else
                        Call btnSave_Click(Nothing, Nothing)
                        ' btnSave_Click reports its outcome through lastSaveSucceeded. A failed
                        ' save keeps the form open, so the reservation is not released.
                        If Not lastSaveSucceeded Then e.Cancel = True : Exit Sub
                    End If
                Case DialogResult.No
                Case DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        ' A P_No other than -1 clears the Reserv flag on that stored record. Otherwise
        ' ExitFromReserv is called with a key built from kind through SetCode. A read-only grid
        ' skips both.
        If Not P_No = -1 And Not grdNghdBnk.ReadOnly Then
            ExitFromEditPayment()
        ElseIf P_No = -1 And Not grdNghdBnk.ReadOnly Then
            ExitFromReserv("ReservCbnDP" & SetCode(CStr(kind), 2), CType(txtNo.Tag, String))
        End If
    End Sub
    ''' <summary>
    ''' Clears the reservation only on the row reserved by the current user for this No and Kind.
    ''' Any database error is swallowed so that closing is not blocked.
    ''' </summary>
    Private Sub ExitFromEditPayment()
        Dim cmd As SqlCommand = New SqlCommand("Update cbnDP set Reserv = 0 where No = @No and Kind = @Kind and ReservUser = @ReservUser", DBYear)
        cmd.Parameters.AddWithValue("@No", P_No)
        cmd.Parameters.AddWithValue("@Kind", kind)
        cmd.Parameters.AddWithValue("@ReservUser", sysLogin.UserID)
        Try
            cmd.ExecuteNonQuery()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' An empty number clears only the title. When no customer matches, dr.Read returns False and
    ''' reading Title throws. The catch then leaves the title, Tag and balance empty, which
    ''' CheckInformation rejects.
    ''' </summary>
    Public Sub txtMoshtari_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles txtMoshtari.Leave
        If txtMoshtari.Text = "" Then
            txtMoshtariTitle.Text = ""
        Else
            Dim cmd As SqlCommand = New SqlCommand("select * from moshtaryan where No = @No", DBYear)
            cmd.Parameters.AddWithValue("@No", txtMoshtari.Text)
            Dim dr As SqlDataReader = cmd.ExecuteReader
            Try
                txtMoshtariTitle.Text = ""
                txtMoshtari.Tag = ""
                txtMande.Text = ""
                dr.Read()
                txtMoshtariTitle.Text = Trim(CType(dr("Title"), String))
                txtMoshtari.Tag = dr("Code")
            Catch ex As Exception
            Finally
                dr.Close()
            End Try
            ' The balance is computed even after a failed lookup, with whatever the Tag holds,
            ' which may be empty.
            txtMande.Text = MandeHesab(CType(txtMoshtari.Tag, String), txtDate.Text)
        End If
    End Sub
    ''' <summary>
    ''' The lookup runs only when codeP is set and is reset afterwards, so leaving an unchanged cell
    ''' keeps its title.
    ''' </summary>
    Private Sub colCode_txtLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles colCode.txtLeave
        If codeP <> "" Then
            Dim cmd As SqlCommand = New SqlCommand("select * from HesabTafkili where No = @No", DBYear)
            cmd.Parameters.AddWithValue("@No", colCode.txt)
            Dim dr As SqlDataReader
            If mformName = frmName.Daryaft Then
                ' The account kind filter depends on the form: KindID 2 for Daryaft and 4
                ' otherwise.
                cmd.CommandText += " and KindID = 2"
            Else
                cmd.CommandText += " and KindID = 4"
            End If
            dr = cmd.ExecuteReader
            Try
                dr.Read()
                ' The first two columns of "select *" are used as title and balance, so this
                ' depends on the table's column order.
                dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("HesabTitle") = dr(0)
                dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Mande") = dr(1)
            Catch ex As Exception
                dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("HesabTitle") = ""
            Finally
                If dr IsNot Nothing Then dr.Close()
            End Try
            codeP = ""
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Sharh") = DBNull.Value
        End If
        ' A cleared KSTNo always empties the title, whether or not a lookup ran.
        If dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("KSTNo").ToString = "" Then dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("HesabTitle") = ""

        Call WriteLineInfo()
    End Sub

    Private Sub txtSharh_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSharh.Leave
        dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("comment") = txtSharh.Text

    End Sub
    ''' <summary>
    ''' An empty or zero amount clears all four currency columns together, so no row keeps a symbol
    ''' or rate without an amount.
    ''' </summary>
    Private Sub txtMabD_leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMabD.Leave
        If txtMabD.Text = "" Or txtMabD.Text = _Zero Then
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Mab") = DBNull.Value
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("AccArzID") = DBNull.Value
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("ArzSymbol") = DBNull.Value
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("EqVal") = DBNull.Value
        Else
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Mab") = txtMabD.ValueOfMoney
            ' An empty txtSharh.Tag is stored as DBNull rather than an empty string.
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("AccArzID") = IIf(txtSharh.Tag = "", DBNull.Value, txtSharh.Tag)
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("ArzSymbol") = lblArzSymbol.Text
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("EqVal") = lblArzSymbol.Tag
        End If

    End Sub
    Private Sub txtMabD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMabD.KeyPress
        ' Every key except Enter opens the currency dialog instead of typing. e.Handled stops the
        ' character from reaching the box.
        If txtMabD.ReadOnly = True Or Asc(e.KeyChar) = Keys.Enter Then Exit Sub

        e.Handled = True

        Dim dlg As dlgAccArzKol = New dlgAccArzKol
        With dlg
            If txtMabD.Text = "" Or txtMabD.Text = _Zero Then
                .txtArz.Text = ""
            Else
                ' With no total in txtSharh.Tag, only the amount is passed. Otherwise the rate is
                ' derived as total divided by the row's nMab, rounded. For example, 5000 / 250
                ' gives 20.
                If txtSharh.Tag = "" Or txtSharh.Tag = _Zero Then    'only Arz
                    .txtArz.Text = txtMabD.Text
                Else
                    .txtArzKol.Text = CStr(txtSharh.Tag)
                    .txtEqual.Text = Math.Round(txtSharh.Tag / grdNghdBnk.CurrentItem(nMab))
                End If
                .ArzType = CType(lblArzSymbol.Tag, String)
            End If

            If .ShowDialog = DialogResult.OK Then
                If .txtArz.Text <> "" Then
                    txtMabD.Text = Money2Float(.txtArz.Text)
                Else
                    txtMabD.Text = .txtArzKol.Text
                End If
                txtMabD.Tag = .txtEqual.Text
                lblArzSymbol.Tag = .cmbArzType.IteamTag
                lblArzSymbol.Text = .ArzSymbol
                txtSharh.Tag = .txtArzKol.ValueOfMoney
                dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("EqHValueOfMfar") = .txtEqual.Text
                ' Mab is the amount times the rate when a single amount was entered, such as 10 ×
                ' 3 = 30, and otherwise the total divided by the rate. colMab_txtleave then
                ' carries the new value through the row.
                If .txtArz.Text <> "" Then
                    dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Mab") = Float2Money(CStr(SetMoneyNumeric(CDbl(.txtArz.Text) * CDbl(.txtEqual.Text))))
                Else
                    dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Mab") = Float2Money(CStr(SetMoneyNumeric(CDbl(.txtArzKol.Text) / CDbl(.txtEqual.Text))))
                End If
                Call colMab_txtleave(Nothing, Nothing)

            End If
        End With

    End Sub


End Class
End Namespace
