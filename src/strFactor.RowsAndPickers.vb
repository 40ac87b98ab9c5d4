' Manages the line-item grid of this form and the lookup dialogs that fill its account, Porsant
' and item fields. The code indexes grdFactor rows in step with dtFactor. Adding a row first
' validates every existing row and stops at the first incomplete cell. Deleting a row renumbers
' the rest and reruns two handlers. Each DropDown or button handler creates a dlgAccMenuCode or
' dlgStrMenuKala whose list depends on Factor. The matching Closed handler copies the chosen code
' and title into text boxes and disposes the dialog.
Imports Component_Library
Imports System.Data

Namespace الماس
Partial Public Class strFactor
    Inherits clsForm


    Private Sub btnRowNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRowNew.Click
        ' Exits unless the button is both enabled and visible, so a direct call follows the
        ' button's state the same way a click would.
        If btnRowNew.Enabled = False Or btnRowNew.Visible = False Then Exit Sub

        ' An empty table skips all validation, and the first row is added straight away.
        If dtFactor.Rows.Count > 0 Then
            ' Before checking, the value being edited in the current column is written back into
            ' its grid cell so the loop sees what was typed. Column 1 stores the current item's
            ' value, and nNum and nMab copy their editing controls' txt.
            If grdFactor.CurrentCell.ColumnNumber = 1 Then
                grdFactor(grdFactor.CurrentRowIndex, 1) = grdFactor.CurrentItem(1)
            ElseIf grdFactor.CurrentCell.ColumnNumber = nNum Then
                grdFactor(grdFactor.CurrentRowIndex, nNum) = colNum.txt
            ElseIf grdFactor.CurrentCell.ColumnNumber = nMab Then
                grdFactor(grdFactor.CurrentRowIndex, nMab) = colMab.txt
            End If

            ' Rows are checked in order, and the first failing cell gets focus and ends the method
            ' without adding a row. Nulls become empty text or zero, and empty nNum and nMab
            ' become zero, so the comparisons below always see a value.
            For i As Integer = 0 To dtFactor.Rows.Count - 1
                If grdFactor(i, 1) Is DBNull.Value Then grdFactor(i, 1) = ""
                If grdFactor(i, nNum) Is DBNull.Value Then grdFactor(i, nNum) = 0
                If grdFactor(i, nMab) Is DBNull.Value Then grdFactor(i, nMab) = 0

                If grdFactor(i, nNum) = "" Then grdFactor(i, nNum) = 0
                If grdFactor(i, nMab) = "" Then grdFactor(i, nMab) = 0
                ' Each row is checked for an empty column 1, then a zero nNum, then a zero nMab.
                ' For example, if row index 2 has column 1 filled but nNum is 0, focus moves to
                ' that nNum cell and no row is added.
                If grdFactor(i, 1) = "" Then
                    grdFactor.Focus()
                    grdFactor.FocusCell(styleIndx, i, 1)
                    Exit Sub
                ElseIf grdFactor(i, nNum) = 0 Then
                    grdFactor.Focus()
                    grdFactor.FocusCell(styleIndx, i, nNum)
                    Exit Sub
                ElseIf Not (Factor = FactorKinds.HavaleMasraf Or _
                            Factor = FactorKinds.VorodTolid Or _
                            Factor = FactorKinds.RasidAnbar Or _
                            Factor = FactorKinds.HavaleAnbar Or _
                            Factor = FactorKinds.GhabzBargasht) Then

                    If grdFactor(i, nMab) = 0 Then
                        grdFactor.Focus()
                        grdFactor.FocusCell(styleIndx, i, nMab)
                        Exit Sub
                    End If
                End If
            Next
        End If
        Dim row As DataRow
        row = dtFactor.NewRow
        ' Column 0 holds a 1-based row number, count plus one, which FocusCell below turns back
        ' into an index by subtracting one. With three rows, the new row gets 4 and focus goes to
        ' index 3.
        row(0) = (dtFactor.Rows.Count + 1)
        ' codeKala is cleared so no item code from the previous row carries over to the new one.
        codeKala = ""
        row("Code_Kala") = ""
        row("Tozihat") = ""
        row("Vahed") = Prn_Msg.rowStr(1835)
        row("VahedAsli") = Prn_Msg.rowStr(1835)
        row("Tedad") = 0
        row("Tedad2") = ""
        ' SelectPrice and SelectTakhfif are taken from the last row, so its choice carries
        ' forward. The first row instead gets True and the rowStr(1847) text.
        If dtFactor.Rows.Count > 0 Then
            row("SelectPrice") = dtFactor.Rows(dtFactor.Rows.Count - 1)("SelectPrice")
            row("SelectTakhfif") = dtFactor.Rows(dtFactor.Rows.Count - 1)("SelectTakhfif")
        Else
            row("SelectPrice") = True
            row("SelectTakhfif") = Prn_Msg.rowStr(1847)
        End If
        dtFactor.Rows.Add(row)

        grdFactor.Focus()
        grdFactor.FocusCell(styleIndx, row(0) - 1, 1)
        colKala.TextBox.Focus()
    End Sub

    Private Sub btnRowDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRowDel.Click
        If btnRowDel.Enabled = False Or btnRowDel.Visible = False Then Exit Sub
        If dtFactor.Rows.Count = 0 Then Exit Sub
        ' swDelRow stays True for the whole deletion and is cleared before the follow-up handlers
        ' run at the end.
        swDelRow = True

        ' The table is never left empty. Its only row is replaced by a blank row numbered 1, and
        ' the six total labels are reset. Unlike the new-row button, only Code_Kala, Tozihat,
        ' SelectPrice and Tedad are set on it.
        If dtFactor.Rows.Count = 1 Then
            dtFactor.Rows(0).Delete()
            ' AcceptChanges removes the deleted row from Rows, so Count is 0 and the replacement
            ' is numbered 1.
            dtFactor.AcceptChanges()
            Dim Row As DataRow
            Row = dtFactor.NewRow
            Row(0) = (dtFactor.Rows.Count + 1)
            codeKala = ""
            Row("Code_Kala") = ""
            Row("Tozihat") = ""
            Row("SelectPrice") = True
            Row("Tedad") = 0
            dtFactor.Rows.Add(Row)

            grdFactor.Focus()
            grdFactor.FocusCell(styleIndx, Row(0) - 1, 1)
            colKala.TextBox.Focus()

            lblEzafat.Text = Prn_Msg.rowStr(1835)
            lblMabKol.Text = Prn_Msg.rowStr(1835)
            lblMab.Text = Prn_Msg.rowStr(1835)
            lblKosorat.Text = Prn_Msg.rowStr(1835)
            lblAvarez.Text = Prn_Msg.rowStr(1835)
            lblMaliat.Text = Prn_Msg.rowStr(1835)
        Else
            Dim rowIndx As Integer

            rowIndx = grdFactor.CurrentCell.RowNumber
            dtFactor.Rows(rowIndx).Delete()
            ' Without AcceptChanges the deleted row would stay in Rows at its index, and the
            ' renumbering loop would touch a deleted row.
            dtFactor.AcceptChanges()
            ' Only rows after the deleted position shift up, so only they are renumbered. Deleting
            ' index 1 of rows numbered 1 to 4 renumbers indices 1 and 2 to 2 and 3.
            For i As Integer = rowIndx To dtFactor.Rows.Count - 1
                dtFactor.Rows(i)(0) = i + 1
            Next
            If dtFactor.Rows.Count > 0 Then
                ' The editing control for the current column is reloaded from the cell now under
                ' the cursor, which holds the row that moved up.
                Select Case grdFactor.CurrentCell.ColumnNumber
                    Case 1
                        colKala.txt = grdFactor(grdFactor.CurrentRowIndex, 1).ToString
                    Case nNum
                        colNum.txt = grdFactor(grdFactor.CurrentRowIndex, nNum).ToString
                    Case nMab
                        colMab.txt = grdFactor(grdFactor.CurrentRowIndex, nMab).ToString
                End Select
            End If

            grdFactor.Focus()
            grdFactor.FocusCell(styleIndx, grdFactor.CurrentRowIndex, grdFactor.CurrentCell.ColumnNumber)
        End If
        swDelRow = False
        ' Both handlers are rerun with Nothing arguments after the table has changed, so they must
        ' not depend on sender or e.
        colKala_txtLeave(Nothing, Nothing)
        CalcSum_txtLeave(Nothing, Nothing)
    End Sub

#Region "Popup"
    Private Sub txtAcc1_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcc1.DropDown
        ' Opens the Anbar list bound to txtAcc1, and PopupAcc1_Closed reads the choice back.
        PopupAcc1 = New dlgAccMenuCode(dlgAccMenuCode.BankName.Anbar, "", 0, txtAcc1)
    End Sub

    Private Sub txtAcc2_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAcc2.DropDown
        ' The account list depends on the factor kind. TadilEzafe, TadilKasr and any kind not
        ' listed open no dialog.
        Select Case Factor
            Case strFactor.FactorKinds.KharidKala, strFactor.FactorKinds.RasidAnbar, strFactor.FactorKinds.MarjoKharid
                PopupAcc2 = New dlgAccMenuCode(dlgAccMenuCode.BankName.MshtriKhrid, "", 0, txtAcc2)
            Case strFactor.FactorKinds.ForoshKala, strFactor.FactorKinds.HavaleAnbar, strFactor.FactorKinds.MarjoForosh
                PopupAcc2 = New dlgAccMenuCode(dlgAccMenuCode.BankName.MshtriForosh, "", 0, txtAcc2)
            Case strFactor.FactorKinds.ForoshAmani, strFactor.FactorKinds.PishFactor, strFactor.FactorKinds.SefareshKharid
                PopupAcc2 = New dlgAccMenuCode(dlgAccMenuCode.BankName.Moshtari2, "", 0, txtAcc2)
            Case strFactor.FactorKinds.TadilEzafe, strFactor.FactorKinds.TadilKasr
            Case strFactor.FactorKinds.RasidEnteghali
                PopupAcc2 = New dlgAccMenuCode(dlgAccMenuCode.BankName.Anbar, "", 0, txtAcc2)
        End Select
    End Sub

    Private Sub txtPorsant_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorsant.DropDown
        PopupPorsant = New dlgAccMenuCode(dlgAccMenuCode.BankName.Porsnt, "", 0, txtPorsant)
    End Sub

    Private Sub colKala_btnClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles colKala.btnClick
        ' The rowStr(1868) result decides whether the item dialog also receives txtAcc1's text and
        ' True, except for HavaleMasraf, GhabzBargasht and VorodTolid, which get the plain Kala
        ' list in both branches.
        If Prn_Msg.rowStr(1868) Then
            If Factor = FactorKinds.KharidKala Or Factor = FactorKinds.MarjoKharid Or Factor = FactorKinds.RasidAnbar Then
                PopupKala = New dlgStrMenuKala(dlgStrMenuKala.BankName.KalaKhrid, colKala.TextBox, txtAcc1.Text, True)
            ElseIf Factor = FactorKinds.ForoshKala Or Factor = FactorKinds.MarjoForosh Or Factor = FactorKinds.HavaleAnbar Then
                PopupKala = New dlgStrMenuKala(dlgStrMenuKala.BankName.KalaForosh, colKala.TextBox, txtAcc1.Text, True)
            ElseIf Factor = FactorKinds.HavaleMasraf Or Factor = FactorKinds.GhabzBargasht Or Factor = FactorKinds.VorodTolid Then
                PopupKala = New dlgStrMenuKala(dlgStrMenuKala.BankName.Kala, colKala.TextBox)
            Else
                PopupKala = New dlgStrMenuKala(colKala.TextBox, txtAcc1.Text, True)
            End If
        Else
            If Factor = FactorKinds.KharidKala Or Factor = FactorKinds.MarjoKharid Or Factor = FactorKinds.RasidAnbar Then
                PopupKala = New dlgStrMenuKala(dlgStrMenuKala.BankName.KalaKhrid, colKala.TextBox)
            ElseIf Factor = FactorKinds.ForoshKala Or Factor = FactorKinds.MarjoForosh Or Factor = FactorKinds.HavaleAnbar Then
                PopupKala = New dlgStrMenuKala(dlgStrMenuKala.BankName.KalaForosh, colKala.TextBox)
            ElseIf Factor = FactorKinds.HavaleMasraf Or Factor = FactorKinds.GhabzBargasht Or Factor = FactorKinds.VorodTolid Then
                PopupKala = New dlgStrMenuKala(dlgStrMenuKala.BankName.Kala, colKala.TextBox)
            Else
                PopupKala = New dlgStrMenuKala(colKala.TextBox)
            End If
        End If
    End Sub

    Private Sub PopupAcc1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupAcc1.Closed
        ' An empty returnTitle counts as no selection and leaves both fields unchanged. The dialog
        ' is disposed either way.
        If PopupAcc1.returnTitle <> "" Then
            txtAcc1.Text = PopupAcc1.returnCode
            txtAccName1.Text = PopupAcc1.returnTitle
            ' For these three kinds, txtAcc1_Leave is run directly, so picking from the list
            ' triggers the same follow-up as leaving the box.
            If Factor = FactorKinds.HavaleMasraf Or Factor = FactorKinds.GhabzBargasht Or Factor = FactorKinds.VorodTolid Then
                txtAcc1_Leave(Nothing, Nothing)
            End If
        End If
        PopupAcc1.Dispose()
    End Sub

    'Eventhandler for Customer_account
    Private Sub PopupAcc2_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupAcc2.Closed
        If PopupAcc2.returnTitle <> "" Then
            txtAcc2.Text = PopupAcc2.returnCode
            txtAccName2.Text = PopupAcc2.returnTitle
        End If
        PopupAcc2.Dispose()
    End Sub

    Private Sub PopopOnvan_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupOnvan.Closed
        If PopupOnvan.returnTitle <> "" Then
            ' Fills the same txtAcc2 pair as PopupAcc2_Closed, so whichever dialog closes last
            ' with a title decides the account.
            txtAcc2.Text = PopupOnvan.returnCode
            txtAccName2.Text = PopupOnvan.returnTitle
        End If
        PopupOnvan.Dispose()
    End Sub

    Private Sub PopupPorsant_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupPorsant.Closed
        ' Same rule as the other dialogs: txtPorsant and its name box change only when a title
        ' came back.
        If PopupPorsant.returnTitle <> "" Then
            txtPorsant.Text = PopupPorsant.returnCode
            txtPorsantName.Text = PopupPorsant.returnTitle
        End If
        PopupPorsant.Dispose()
    End Sub
#End Region

End Class
End Namespace
