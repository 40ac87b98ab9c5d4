Imports Class_Library.MessageBox

Namespace الماس
Partial Public Class strFactor
    Inherits clsForm


#Region "Form Event"

    Private Sub txtDP_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDP.DropDown

        ' Kinds below 10 open the dialog in Pardakht mode and every other kind opens it in Daryaft
        ' mode; the dialog receives the invoice number and customer account so it opens linked to
        ' this invoice.
        Dim d As New cbnDP(CType(IIf(fKind < 10, cbnDP.frmName.Pardakht, cbnDP.frmName.Daryaft), cbnDP.frmName))

        With d
            .WindowState = FormWindowState.Normal
            .inFactor = True
            .F_No = txtNo.Text
            .txtMoshtari.Text = txtAcc2.Text

            ' An existing number is passed so the dialog opens on that document; CInt throws here
            ' if the box holds non-numeric text.
            If txtDP.Text <> "" Then .P_No = CInt(txtDP.Text)

            If .ShowDialog() = DialogResult.OK Then
                txtDP.Text = .txtNo.Text
                Try
                    ' The table name is built from the chosen number, with any ] doubled so it
                    ' stays inside the brackets, and the document row is tagged with the dialog's
                    ' kind and this invoice's F_Factor.
                    Dim cmdDoc As New SqlClient.SqlCommand( _
                       "UPDATE [Tbl_Doc_" & txtDP.Text.Replace("]", "]]") & "] SET DocNo_Fac=" & CStr(.kind) & _
                       ", DocMoin_Fac=" & CStr(F_Factor), clsGeneralModule.DBYear)

                    cmdDoc.ExecuteNonQuery()

                Catch ex As Exception
                    ' If the link cannot be written, the box is cleared so it never shows a
                    ' document that was not tagged with this invoice.
                    txtDP.Text = ""
                End Try
            End If

            ' Dispose runs whether or not the dialog returned OK.
            .Dispose()
        End With
    End Sub
    ''' <summary>
    ''' Every key is marked handled, so the box cannot be typed into and only the drop-down can set
    ''' its value.
    ''' </summary>
    Private Sub txtDP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDP.KeyDown
        e.Handled = True
    End Sub


    Private Sub txtMabD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMabD.KeyPress
        ' A read-only box ignores keys, and Enter passes through for normal navigation; any other
        ' key opens the currency dialog instead of typing.
        If txtMabD.ReadOnly Or Asc(e.KeyChar) = 13 Then Exit Sub

        e.Handled = True

        With New dlgAccArz
            ' A blank or "0" amount opens the dialog empty, otherwise it is seeded with the
            ' current amount and currency type.
            If txtMabD.Text = "" Or txtMabD.Text = "0" Then
                .txtArz.Text = ""
            Else
                .txtArz.Text = txtMabD.Text
                Dim CurrentRow As Object = grdFactor.CurrentItem(nMab)
                .ArzType = lblArzSymbol.Tag
            End If

            If .ShowDialog() = DialogResult.OK Then
                ' On OK the rate goes into txtMabD.Tag and the currency type into
                ' lblArzSymbol.Tag, and the current row's unit price becomes amount times rate,
                ' for example 10 at 4,200 gives 42,000.
                txtMabD.Text = Class_Library.Functions.Money2Float(.txtArz.Text)
                txtMabD.Tag = .txtEqual.Text
                lblArzSymbol.Tag = .cmbArzType.IteamTag
                lblArzSymbol.Text = .ArzSymbol

                dtFactor.Rows(grdFactor.CurrentRowIndex)("col_Equal") = CDbl(.txtEqual.Text)
                dtFactor.Rows(grdFactor.CurrentRowIndex)("col_Vahed") = _
                    Class_Library.Functions.Float2Money(CStr(SetMoneyNumeric(CDbl(.txtArz.Text) * CDbl(.txtEqual.Text))))
                ' Totals are recalculated because the row's unit price has changed.
                CalcSum_txtLeave(Nothing, Nothing)
            End If
        End With
    End Sub
    Private Sub txtMabD_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMabD.Leave
        ' A blank or "0" amount clears all three currency columns of the current row to DBNull;
        ' otherwise they take the amount, symbol and type shown on the form.
        If txtMabD.Text = "" Or txtMabD.Text = "0" Then
            dtFactor.Rows(grdFactor.CurrentRowIndex)("col_Vahed_ArzVal") = DBNull.Value
            dtFactor.Rows(grdFactor.CurrentRowIndex)("col_Vahed_ArzSymbol") = DBNull.Value
            dtFactor.Rows(grdFactor.CurrentRowIndex)("col_Vahed_ArzType") = DBNull.Value
        Else
            Dim Val As String = txtMabD.ValueOfMoney
            dtFactor.Rows(grdFactor.CurrentRowIndex)("col_Vahed_ArzVal") = txtMabD.ValueOfMoney
            dtFactor.Rows(grdFactor.CurrentRowIndex)("col_Vahed_ArzSymbol") = lblArzSymbol.Text
            dtFactor.Rows(grdFactor.CurrentRowIndex)("col_Vahed_ArzType") = lblArzSymbol.Tag
        End If
    End Sub

    Public Overrides Sub btnHelp_Click()
        ' Each invoice kind opens its own help page, both adjustment kinds share one page, and a
        ' kind not listed opens nothing.
        Select Case Factor
            Case FactorKinds.ForoshKala : Help.ShowHelp(Me, HelpURL, "MDI/HTML/factor_foroush.htm")
            Case FactorKinds.MarjoForosh : Help.ShowHelp(Me, HelpURL, "MDI/HTML/factor_marjoo_foroosh.htm")
            Case FactorKinds.ForoshAmani : Help.ShowHelp(Me, HelpURL, "MDI/HTML/factor_foroosh_amani.htm")
            Case FactorKinds.PishFactor : Help.ShowHelp(Me, HelpURL, "MDI/HTML/factor_pish_foroosh.htm")
            Case FactorKinds.KharidKala : Help.ShowHelp(Me, HelpURL, "MDI/HTML/factor_kharid.htm")
            Case FactorKinds.MarjoKharid : Help.ShowHelp(Me, HelpURL, "MDI/HTML/factor_marjooiy_kharid.htm")
            Case FactorKinds.SefareshKharid : Help.ShowHelp(Me, HelpURL, "MDI/HTML/factor_sefaresh_kharid.htm")
            Case FactorKinds.RasidEnteghali : Help.ShowHelp(Me, HelpURL, "MDI/HTML/anbar_rasid_movaghat.htm")
            Case FactorKinds.HavaleAnbar : Help.ShowHelp(Me, HelpURL, "MDI/HTML/anbar_factor_havaleh.htm")
            Case FactorKinds.RasidAnbar : Help.ShowHelp(Me, HelpURL, "MDI/HTML/anbar_rasid.htm")
            Case FactorKinds.TadilKasr : Help.ShowHelp(Me, HelpURL, "MDI/HTML/led_tadil_factor.htm")
            Case FactorKinds.TadilEzafe : Help.ShowHelp(Me, HelpURL, "MDI/HTML/led_tadil_factor.htm")
            Case FactorKinds.HavaleMasraf : Help.ShowHelp(Me, HelpURL, "MDI/HTML/factor_havale.htm")
            Case FactorKinds.GhabzBargasht : Help.ShowHelp(Me, HelpURL, "MDI/HTML/led_ghabz.htm")
            Case FactorKinds.VorodTolid : Help.ShowHelp(Me, HelpURL, "MDI/HTML/led_vorood_tolid.htm")
        End Select
    End Sub
#End Region

#Region "Form Control"

    Private Sub cmbModat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbModat.SelectedIndexChanged

        ' Index 0 and an unfilled date mask are ignored; otherwise the due date is the invoice
        ' date plus SelectedIndex months.
        If txtDate.Text = "    /  /  " Or Me.cmbModat.SelectedIndex < 1 Then Exit Sub
        Me.txtDateModat.Text = CStr(Me.AddMonths(Me.txtDate.Text, Me.cmbModat.SelectedIndex))
    End Sub
    ''' <summary>
    ''' strDate is read as yyyy/mm/dd, and the month overflow wraps only once, into the next year.
    ''' </summary>
    Private Function AddMonths(ByVal strDate As String, ByVal indx As Integer)
        ' The month text plus indx is added as numbers, e.g. "11" plus 3 gives 14, which becomes
        ' month 2 of the next year.
        Dim mh As Integer = CInt(strDate.Substring(5, 2) + indx)
        Dim sh As Integer = CInt(strDate.Substring(0, 4))
        Dim rz As Integer = CInt(strDate.Substring(8, 2))
        If mh > 12 Then
            sh += 1
            mh -= 12
        End If
        ' Days are capped at 29 in month 12 and at 30 in months 7 to 11, so 1402/11/30 plus 3
        ' months gives 1403/02/30 unchanged.
        If mh = 12 And rz > 29 Then
            rz = 29
        ElseIf mh > 6 And rz > 30 Then
            rz = 30
        End If
        Return Class_Library.Functions.SetCode(CStr(sh), 4) & "/" & _
               Class_Library.Functions.SetCode(CStr(mh), 2) & "/" & _
               Class_Library.Functions.SetCode(CStr(rz), 2)

    End Function

    Private Sub btnSood_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSood.Click
        Me.Cursor = Cursors.WaitCursor

        ' The document table is named by the Acc1 text with ] doubled, and rows are matched by the
        ' invoice date and F_Factor.
        Dim myCmd As New SqlClient.SqlCommand("SELECT sum(Amount_Rate) FROM [Tbl_Doc_" & Me.txtAcc1.Text.Replace("]", "]]") & _
                         "] WHERE Doc_Date=@Doc_Date AND DocMoin_Fac=" & Me.F_Factor, clsGeneralModule.DBYear)
        myCmd.Parameters.AddWithValue("@Doc_Date", Me.txtDate.Text)
        Dim drAcc1 As SqlClient.SqlDataReader = myCmd.ExecuteReader
        Try
            If drAcc1.Read Then
                ' A negative sum and a non-negative one show two different messages, both built
                ' from the absolute amount, with a minus sign added back for the negative case.
                If drAcc1(0) < 0 Then
                    ShowMessage("┘ů╪©┘ä╪║ ┘é╪│┘à╪¬ ╪│┘ł╪» ┘ü╪º┌ç╪▒┘ç " & """" & Me.txtNo.Text & """" & _
                              " ┘à╪╣╪º╪»┘ä " & Class_Library.Functions.Float2Money(CStr(-1 * CDbl(Math.Abs(drAcc1(0))))) & " ╪▒┘è╪º┘ä ╪»╪▒ ┘à┌å╪▓┘á┘å ┘à╪«╪º╪▒ýæ ┘æ ┘à╪┤╪¬╪▒┘ü ┘à╪»┘▓╪│┘ä ┌⌐╪▒╪»┘ç ╪º╪│╪¬ý╪ö", MessageDlgType.Information)
                Else
                    ShowMessage("┘ů╪©┘ä╪║ ┘é╪│┘à╪¬ ╪│┘ł╪» ┘ü╪º┌ç╪▒┘ç " & """" & Me.txtNo.Text & """" & _
                                " ┘à╪╣╪º╪»┘ä " & Class_Library.Functions.Float2Money(CStr(CDbl(Math.Abs(drAcc1(0))))) & _
                                " ╪▒┘è╪º┘ä ╪»╪▒ ╪¿╪»┘ç┌⌐╪º╪▒ ┘æ ┘à╪┤╪¬╪▒┘ü ┘à┘▓╪│┘ä ┌⌐╪▒╪»┘ç ╪º╪│╪¬ý╪ö", MessageDlgType.Information)
                End If
            End If
        Catch ex As Exception
        Finally
            ' Finally closes the reader on every path, including when no row is read and no
            ' message is shown.
            drAcc1.Close()
        End Try
        Me.Cursor = Cursors.Default

    End Sub

    Private Sub chkDarsad_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDarsad.CheckedChanged
        Dim blnChecked As Boolean = Me.chkDarsad.Checked
        Me.lblDarsad.Visible = blnChecked
        Me.txtDarsad.Visible = blnChecked
        ' The deductions button is enabled only while the percent option is off, and only changes
        ' when the checkbox itself is visible.
        If Me.chkDarsad.Visible Then Me.btnKosorat.Enabled = Not blnChecked
    End Sub

#End Region

    Private Sub colKala_txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles colKala.txtEnter
        ' When the IFa option is set, the US English keyboard layout is loaded before switching
        ' the input language.
        If CBool(Prn_Msg.rowStr("IFa")) Then

            LoadKeyboardLayout("00000409", 1)

        End If

        InputLanguage.CurrentInputLanguage = InputLanguage.FromCulture(lan_en)
        ' codeKala is cleared on each entry to the product cell.
        Me.codeKala = ""
    End Sub

    Private Sub txtDateTahvil_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateTahvil.Leave
        ' Or binds looser than And, so the method exits when btnSanad is visible or when the date
        ' is partly typed but not the empty mask.
        If Me.btnSanad.Visible Or InStr(Me.txtDateTahvil.Text, "_") > 0 And Not Me.txtDateTahvil.Text = "    /  /  " Then Exit Sub

        Try
            ' The delivery date is written straight to the Factor row whose ID is F_Factor, and
            ' any error is ignored.
            Dim myCmd_up As New SqlClient.SqlCommand("UPDATE Factor SET tarikh_tahvil=@tarikh_tahvil WHERE ID=" & Me.F_Factor, clsGeneralModule.DBYear)
            myCmd_up.Parameters.AddWithValue("@tarikh_tahvil", Me.txtDateTahvil.Text)
            myCmd_up.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
