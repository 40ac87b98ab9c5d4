' Handles per-row editing of a voucher grid: account-code entry, the row description, currency
' conversion and keyboard shortcuts. Keystrokes typed into the code column are collected in kCode
' by column_txtKeyDown. When the code cell is left, colCode_txtLeave pads that code, clears the
' row's dependent fields and calls WriteNameKind. WriteNameKind reads the account's kind number
' from LetterHead and shows its label. btnArz_Click collects a currency amount and rate through a
' dialog and writes the converted local amount to the debit or credit column. Every handler works
' on the dtSanad row at grdSanad.CurrentRowIndex.
Imports Microsoft.Office.Interop
Imports Class_Library.Functions
Imports System.Data.SqlClient

Namespace الماس
Partial Public Class accSanad
    Inherits clsForm

    Private Sub colCode_txtLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles colCode.txtLeave
        ' The padding block runs only when keys were typed since the last leave, so kCode is
        ' non-empty; otherwise the handler only checks whether the stored account changed.
        If kCode <> "" Then
            ' The length passed to SetCode depends on what was typed: up to 2 characters uses
            ' LenOfCode.lenKol, 3 or 4 uses 4, and longer uses LenOfCode.Len. For example, a
            ' 3-character entry is passed with length 4.
            colCode.txt = SetCode(colCode.txt, IIf(colCode.txt.Length <= 2, LenOfCode.lenKol, IIf(colCode.txt.Length <= 4, 4, LenOfCode.Len)))

            ' A new code makes the earlier account fields stale, so they are blanked before the
            ' new account is stored.
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("acc") = ""
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("naklAcc") = ""
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("mailsNo") = ""
            ' The code "0000" is stored as an empty account, which sends the row through the reset
            ' branch below.
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("cAcc") = IIf(colCode.txt = "0000", "", colCode.txt)
            ' Clearing kCode means later leaves skip this block until more keys are typed.
            kCode = ""
            colCode_txtChange(Nothing, Nothing)
        End If
        Dim acc As String = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("cAcc").ToString
        ' An empty account resets every account-dependent column and sets the debit column "bed"
        ' to "0".
        If acc = "" Then
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("acc") = ""
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("naklAcc") = ""
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("mailsNo") = ""
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("prodNo") = ""
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("NameKind") = ""
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("NoKind") = ""
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bed") = "0"
        Else
            ' The kind lookup is skipped when the account equals lastAcc; lastAcc is not assigned
            ' in this handler.
            If lastAcc <> acc Then
                WriteNameKind(acc)
            End If
        End If
    End Sub

    Private Sub colShrh_txtLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles colShrh.txtLeave
        dtSanad.Rows(grdSanad.CurrentRowIndex).Item("NameAcc") = colShrh.txt
    End Sub

    ''' <summary>
    ''' Queries LetterHead on the DBYear connection for the account's NoKind, then stores that
    ''' number and its label in the current row and shows the label in lblKindName.
    ''' </summary>
    Private Sub WriteNameKind(ByVal acc As String)
        Dim dbCommand As New SqlCommand("select NoKind from LetterHead where Acc=@acc", DBYear)
        dbCommand.Parameters.AddWithValue("@acc", acc)
        Dim dbReader As SqlDataReader = Nothing
        Dim kind As String

        Try
            dbReader = dbCommand.ExecuteReader()

            ' The result of Read is not checked. If no LetterHead row matches, reading Item(0)
            ' raises an exception, and the Catch then clears the kind fields.
            dbReader.Read()
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("NoKind") = dbReader.Item(0)

            ' Kinds 0 to 14 each map to a fixed label; any other value gets an empty label.
            Select Case dbReader.Item(0)
                Case 0
                    kind = "اختياري"
                Case 1
                    kind = "بدهکار"
                Case 2
                    kind = "بستانکار"
                Case 3
                    kind = "جاری"
                Case 4
                    kind = "موقت"
                Case 5
                    kind = "رسمی"
                Case 6
                    kind = "حساس"
                Case 7
                    kind = "درآمد"
                Case 8
                    kind = "بدهي"
                Case 9
                    kind = "کنترل"
                Case 10
                    kind = "استهلاکی"
                Case 11
                    kind = "جاری محدود"
                Case 12
                    kind = "پياده"
                Case 13
                    kind = "بستانکار رياضی"
                Case 14
                    kind = "بدهکار رياضی"
                Case Else
                    kind = ""
            End Select

            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("NameKind") = kind
            lblKindName.Text = kind

            ' Kinds 2, 3 and 4 leave through Exit Sub, and the Finally block still closes the
            ' reader. Kind 5 also keeps prodNo. Every other kind clears prodNo.
            Select Case dbReader.Item(0)
                Case 2, 3, 4
                    Exit Sub
                Case 5
                Case Else
                    dtSanad.Rows(grdSanad.CurrentRowIndex).Item("prodNo") = ""
            End Select

        Catch ex As Exception
            ' Any failure in the query or the read clears both kind columns and the label, so the
            ' row never keeps a kind from an earlier account.
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("NoKind") = ""
            dtSanad.Rows(grdSanad.CurrentRowIndex).Item("NameKind") = ""
            lblKindName.Text = ""
        Finally
            ' dbReader stays Nothing when ExecuteReader throws, which is why it is checked before
            ' closing.
            If dbReader IsNot Nothing Then dbReader.Close()
        End Try
    End Sub

    Private Sub btnArz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnArz.Click
        ' DBNull becomes "" so the empty and zero comparisons below do not fail on missing values.
        Dim bed As String = IIf(dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bed") Is DBNull.Value, "", dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bed"))
        Dim bes As String = IIf(dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bes") Is DBNull.Value, "", dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bes"))
        Dim dlgHsb As New dlgAccArzKol

        With dlgHsb
            ' Prefills the dialog. With no bed the amount is blank. With bed but no bes, the
            ' amount is bed and the rate is the sum of grid columns 4 and 3 divided by bed. For
            ' example, bed 10 with a sum of 500 gives a rate of 50. When both are set, txtArzKol
            ' gets bes and the rate is bes divided by that sum.
            If bed = "" Or bed = "0" Then
                .txtArz.Text = ""
            Else
                If bes = "" Or bes = "0" Then
                    .txtArz.Text = bed
                    .txtEqual.Text = (grdSanad.CurrentItem(4) + grdSanad.CurrentItem(3)) / bed
                Else
                    .txtArzKol.Text = bes
                    .txtEqual.Text = bes / (grdSanad.CurrentItem(4) + grdSanad.CurrentItem(3))
                End If
            End If

            .ArzType = dtSanad.Rows(grdSanad.CurrentRowIndex).Item("arzType").ToString

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A foreign amount in txtArz goes to bed, with bes set to 0. Otherwise the
                ' txtArzKol value is written to both bed and bes.
                If .txtArz.Text <> "" Then
                    dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bed") = Money2Float(.txtArz.Text)
                    dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bes") = 0
                Else
                    dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bed") = Money2Float(.txtArzKol.Text)
                    dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bes") = Money2Float(.txtArzKol.Text)
                End If
                dtSanad.Rows(grdSanad.CurrentRowIndex).Item("arzType") = .cmbArzType.IteamTag
                dtSanad.Rows(grdSanad.CurrentRowIndex).Item("arzSymbol") = .ArzSymbol
                dtSanad.Rows(grdSanad.CurrentRowIndex).Item("عدد برابری") = .txtEqual.Text


                Dim bedehkar As String
                Dim bestankar As String

                bedehkar = IIf(dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bedehkar") Is DBNull.Value, "", dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bedehkar"))
                bestankar = IIf(dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bestankar") Is DBNull.Value, "", dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bestankar"))

                Dim Arz As Double
                ' The local amount is the foreign amount times the rate, or the total divided by
                ' the rate. With a rate of 50, txtArz 10 gives 500 and txtArzKol 500 gives 10.
                If .txtArz.Text <> "" Then
                    Arz = SetMoneyNumeric(.txtArz.Text * .txtEqual.Text)
                Else
                    Arz = SetMoneyNumeric(.txtArzKol.Text / .txtEqual.Text)
                End If

                If bedehkar = "" Then bedehkar = "0"
                If bestankar = "" Then bestankar = "0"
                ' The target column is chosen in order: an existing positive bedehkar, then
                ' bestankar, and otherwise the current grid column, where column 3 means bedehkar.
                ' The string values are compared with 0 through implicit numeric conversion.
                If bedehkar > 0 Then
                    dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bedehkar") = Float2Money(Arz)
                    colBed.TextBox.Text = Float2Money(Arz)
                ElseIf bestankar > 0 Then
                    dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bestankar") = Float2Money(Arz)
                    colBes.TextBox.Text = Float2Money(Arz)
                Else
                    If grdSanad.CurrentCell.ColumnNumber = 3 Then
                        dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bedehkar") = Float2Money(Arz)
                        colBed.TextBox.Text = Float2Money(Arz)
                    Else
                        dtSanad.Rows(grdSanad.CurrentRowIndex).Item("bestankar") = Float2Money(Arz)
                        colBes.TextBox.Text = Float2Money(Arz)
                    End If
                End If

                WriteLineInfo()
            End If
        End With
    End Sub

    Private Sub txtSanad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSanad.KeyDown
        ' Leaving Handled False lets Enter continue to the control's default processing.
        If e.KeyCode = Keys.Enter Then e.Handled = False
    End Sub

    Private Sub grdSanad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdSanad.KeyDown
        ' Ctrl+Delete on the grid removes the row only while btnRowDel is visible.
        If e.Control And e.KeyCode = Keys.Delete And btnRowDel.Visible Then
            btnRowDel_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Shared by the five edit columns, and only the first matching branch runs. Insert adds a row
    ''' when btnRowNew is visible; otherwise it starts a new voucher if btnNew is available.
    ''' </summary>
    Private Sub column_txtKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles colRecordNumber.txtKeyDown, colCode.txtKeyDown, colShrh.txtKeyDown, colBed.txtKeyDown, colBes.txtKeyDown
        If e.KeyCode = Keys.Insert And btnRowNew.Visible Then
            btnRowNew_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Insert And btnNew.Visible And btnNew.Enabled Then
            btnNew_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.Delete And btnRowDel.Visible Then
            btnRowDel_Click(Nothing, Nothing)
        ElseIf (e.KeyCode = Keys.F10 Or e.KeyCode = Keys.Space) And Not grdSanad.ReadOnly Then
            If grdSanad.CurrentCell.ColumnNumber = 1 Then
                colCode_btnClick(Nothing, Nothing)
            ElseIf grdSanad.CurrentCell.ColumnNumber = 2 And colShrh.txt = "" Then
                colShrh_btnClick(Nothing, Nothing)
                e.Handled = True
            End If
        ElseIf e.KeyCode = Keys.F11 And Not grdSanad.ReadOnly Then
            ' This F11 branch takes precedence, so the btnEdtChk F11 branch further down runs only
            ' while the grid is read-only.
            frmCheck(dtSanad.Rows(grdSanad.CurrentRowIndex).Item("cAcc"))
        ElseIf e.KeyCode = Keys.F1 Then
            btnHelp_Click()
        ElseIf e.KeyCode = Keys.F3 Then
            SearchCode()
        ElseIf e.KeyCode = Keys.F4 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F6 Then
            btnMandeAcc_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F7 And btnArz.Enabled Then
            btnArz.Focus()
        ElseIf e.KeyCode = Keys.F11 And btnEdtChk.Enabled Then
            btnEdtChk.Focus()
        ElseIf e.Control And e.KeyCode = Keys.S Then
            btnOK_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.P Then
            btnPrint_Click()
        ElseIf e.Control And e.KeyCode = Keys.E And btnEdit.Visible Then
            btnEdit_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.Delete And btnDelete.Visible Then
            btnDelete_Click(Nothing, Nothing)
        ElseIf Not colCode.ReadOnly Then
            If grdSanad.CurrentCell.ColumnNumber = 1 Then
                If KeyIsNumber(e.KeyValue) Or e.KeyValue = Keys.Back Or e.KeyValue = Keys.Enter Or e.KeyValue = Keys.Delete Then
                    Select Case e.KeyCode
                        Case Keys.OemMinus : kCode = kCode + "-"
                        Case Keys.NumPad0 : kCode = kCode + "0"
                        Case Keys.NumPad1 : kCode = kCode + "1"
                        Case Keys.NumPad2 : kCode = kCode + "2"
                        Case Keys.NumPad3 : kCode = kCode + "3"
                        Case Keys.NumPad4 : kCode = kCode + "4"
                        Case Keys.NumPad5 : kCode = kCode + "5"
                        Case Keys.NumPad6 : kCode = kCode + "6"
                        Case Keys.NumPad7 : kCode = kCode + "7"
                        Case Keys.NumPad8 : kCode = kCode + "8"
                        Case Keys.NumPad9 : kCode = kCode + "9"
                        Case Keys.ShiftKey
                        Case Keys.Back
                        Case Keys.Delete
                        Case Else : kCode = kCode + ChrW(e.KeyValue)
                    End Select
                End If
            End If
        End If
    End Sub

End Class
End Namespace
