' Handles leave and key events for the current row of the grid backed by dtNghdBnk. It looks up a
' name for a typed code, copies description text, and stores currency amounts and rates into the
' row. Code lookups join KH_Person to K_Tafsili by Cs_no, and on the Ashkhas form they also fetch
' KH_Title into the code column. The flags codeP1 and codeP2 gate each lookup and are cleared
' after it. ExitFromEditPayment runs sp_K_PayLock for the current P_No and kind.
Imports System.Data.SqlClient
Imports Class_Library

Namespace الماس
Partial Public Class cbnEnteghal
    Inherits clsForm

    Private Sub ExitFromEditPayment()
        ' Passes the payment number, the kind as text and the user id; any database error is
        ' swallowed, so the caller gets no sign of failure.
        Dim cmd1 As New SqlCommand("EXEC sp_K_PayLock @PNo,@Kind,@UserID", DBYear)
        cmd1.Parameters.AddWithValue("@PNo", P_No)
        cmd1.Parameters.AddWithValue("@Kind", CStr(kind))
        cmd1.Parameters.AddWithValue("@UserID", sysLogin.UserID)
        Try
            cmd1.ExecuteNonQuery()
        Catch
        End Try
    End Sub


    Private Sub colCode1_txtLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles colCode1.txtLeave

        If codeP1 <> "" Then
            ' On Ashkhas the query returns two columns, KH_Title then Cs_Name, and otherwise only
            ' Cs_Name, so the last column is always the name.
            Dim cmd As New SqlCommand("Select " & IIf(mformName = frmName.Ashkhas, "KH_Title,", "") & _
                                 "Cs_Name From KH_Person inner join K_Tafsili ON K_Tafsili.Ts_c4 = KH_PersonNo WHERE Cs_no= @CsNo", DBYear)
            cmd.Parameters.AddWithValue("@CsNo", colCode1.txt)
            Dim dr As SqlDataReader = cmd.ExecuteReader

            Try
                ' If no row matches, Read returns False and reading a column throws, so the catch
                ' blanks both cells.
                dr.Read()
                ' For example, on Ashkhas FieldCount is 2, so dr(0) goes to CodeTaf and dr(1) to
                ' TafsiliName; elsewhere FieldCount is 1, and only TafsiliName is set, from dr(0).
                If dr.FieldCount > 1 Then dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("CodeTaf") = dr(0)
                dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("TafsiliName") = dr(dr.FieldCount - 1)
            Catch ex As Exception
                dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("CodeTaf") = ""
                dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("TafsiliName") = ""
            Finally
                dr.Close()
            End Try
            ' Clearing the flag means that leaving the cell again, without a new edit setting
            ' codeP1, skips the query.
            codeP1 = ""
        End If
        ' With Ashkhas an empty code always leaves an empty name, even when no lookup ran; the
        ' other forms' lookup gives no code.
        If mformName = frmName.Ashkhas And dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("CodeTaf").ToString = "" Then
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("TafsiliName") = ""
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as colCode1_txtLeave for the second code column, writing CodeCodeTaf and
    ''' TafsiliName2 and also showing the name in colCodeName2.
    ''' </summary>
    Private Sub colCode2_txtLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles colCode2.txtLeave

        If codeP2 <> "" Then
            Dim cmd As New SqlCommand("Select " & IIf(mformName = frmName.Ashkhas, "KH_Title,", "") & _
                                 "Cs_Name From KH_Person inner join K_Tafsili ON K_Tafsili.Ts_c4 = KH_PersonNo WHERE Cs_no= @CsNo", DBYear)
            cmd.Parameters.AddWithValue("@CsNo", colCode2.txt)
            Dim dr As SqlDataReader = cmd.ExecuteReader

            Try
                dr.Read()
                If dr.FieldCount > 1 Then dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("CodeCodeTaf") = dr(0)
                dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("TafsiliName2") = dr(dr.FieldCount - 1)
                colCodeName2.txt = dr(dr.FieldCount - 1)
            Catch ex As Exception
                ' The catch blanks only the row cells, so colCodeName2 keeps whatever text it had
                ' before.
                dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("CodeCodeTaf") = ""
                dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("TafsiliName2") = ""
            Finally
                dr.Close()
            End Try
            codeP2 = ""
        End If
        If mformName = frmName.Ashkhas And dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("CodeCodeTaf").ToString = "" Then
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("TafsiliName2") = ""
        End If
    End Sub

    Private Sub txtSharh_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSharh.Leave
        dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("Tozihat") = txtSharh.Text
    End Sub

    ''' <summary>
    ''' A blank or "0" amount clears all four currency columns to DBNull; otherwise Arz comes from
    ''' txtSharh.Tag, which holds the total value set by the dialog in txtMabD_KeyPress.
    ''' </summary>
    Private Sub txtMabD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMabD.Leave
        If txtMabD.Text = "" Or txtMabD.Text = "0" Then
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("ArzeKol") = DBNull.Value
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("Arz") = DBNull.Value
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("ArzSymbol") = DBNull.Value
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("ArzCode") = DBNull.Value
        Else
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("ArzeKol") = txtMabD.ValueOfMoney
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("Arz") = IIf(txtSharh.Tag = "", DBNull.Value, txtSharh.Tag)
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("ArzSymbol") = lblArzSymbol.Text
            dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("ArzCode") = lblArzSymbol.Tag
        End If
    End Sub

    Private Sub txtMabD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMabD.KeyPress
        ' Read-only fields and Enter (code 13) pass through; any other key is swallowed and opens
        ' the currency dialog instead of typing.
        If CType(sender, TextBox).ReadOnly Or Asc(e.KeyChar) = 13 Then Exit Sub
        e.Handled = True

        With New dlgAccArzKol
            If txtMabD.Text = "" Or txtMabD.Text = "0" Then
                .txtArz.Text = ""
            Else
                ' With no stored total, the rate is the grid's fourth column divided by the
                ' amount, for example 500000 / 2000 = 250. With a stored total, the rate is that
                ' total divided by the grid value. Both are rounded to 5 decimals.
                If txtSharh.Tag = "" Or txtSharh.Tag = "0" Then
                    .txtArz.Text = txtMabD.Text
                    .txtEqual.Text = Math.Round(grdNghdBnk.CurrentItem(3) / txtMabD.Text, 5)
                Else
                    .txtArzKol.Text = txtSharh.Tag
                    .txtEqual.Text = Math.Round(txtSharh.Tag / grdNghdBnk.CurrentItem(3), 5)
                End If
                .ArzType = lblArzSymbol.Tag
            End If
            ' On OK the amount comes from txtArz when it is filled, else from txtArzKol, and the
            ' rate, currency and total go back into the controls.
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
                dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("Equal") = .txtEqual.Text
                If .txtArz.Text <> "" Then
                    ' ArzeKol is the amount times the rate when txtArz is filled, for example 2000
                    ' × 250 = 500000; otherwise it is the total divided by the rate.
                    dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("ArzeKol") = Float2Money(SetMoneyNumeric(.txtArz.Text * .txtEqual.Text))
                Else
                    dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("ArzeKol") = Float2Money(SetMoneyNumeric(.txtArzKol.Text / .txtEqual.Text))
                End If
                ' Runs the colMab leave handler with no sender or arguments, after Equal and
                ' ArzeKol are written to the row.
                colMab_txtLeave(Nothing, Nothing)
            End If
        End With
    End Sub

End Class
End Namespace
