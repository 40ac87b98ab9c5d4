' Handles per-row editing of the factor grid, which is backed by dtFactor. When a row is visited,
' WriteKalaMab fills the C_Mab value from GetKalaMab, checks it against the row's C_Tol and C_Arze
' bounds, and recomputes the status-bar count and weight totals over every row. The btnKosorat and
' btnEzafat handler copies the matching dtKA rows into a dialog and, on OK, replaces them with the
' edited rows. The txtEnter handlers store the current row's values in shared fields such as
' tmpStr, and colNumKoli_txtLeave compares against tmpStr, so its txtEnter must run first.
Imports Class_Library.Functions

Namespace الماس
Partial Public Class strFactor
    Inherits clsForm

    Private Sub WriteKalaMab()
        ' Nothing is done without a selected row (index -1) or when the row has no C_Code yet.
        If grdFactor.CurrentRowIndex = -1 Then Exit Sub
        If dtFactor.Rows(grdFactor.CurrentRowIndex)(C_Code) Is DBNull.Value Then Exit Sub

        txtDarsad.Text = dtFactor.Rows(grdFactor.CurrentRowIndex)(C_Sood).ToString

        ' The C_Mab lookup and range check run only for ForoshKala and PishFactor, but the totals
        ' after this block run for every factor kind.
        If Factor = FactorKinds.ForoshKala Or Factor = FactorKinds.PishFactor Then

            ' colMab is unlocked first and relocked from the setting only when GetKalaMab returns
            ' a nonzero value.
            colMab.ReadOnly = False
            Dim newMab As Double = 0
            Try
                newMab = GetKalaMab(isHmkar)
                ' A fetched value is written only when the cell is empty or still holds
                ' C_InitFloatValue, so a value the user entered is kept.
                If newMab <> 0 And (dtFactor.Rows(grdFactor.CurrentRowIndex)(C_Mab).ToString = "" Or dtFactor.Rows(grdFactor.CurrentRowIndex)(C_Mab).ToString = C_InitFloatValue) Then
                    dtFactor.Rows(grdFactor.CurrentRowIndex)(C_Mab) = Float2Money(newMab)
                    colMab.txt = Float2Money(newMab)
                End If
            Catch ex As Exception
            End Try
            If newMab <> 0 Then colMab.ReadOnly = Prn_Msg.rowStr(Setting.C_Mab)

            ' Empty bounds are set to C_InitFloatValue so that the CDbl conversions below do not
            ' fail on an empty string.
            If dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Tol).ToString = "" Then dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Tol) = C_InitFloatValue
            If dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Arze).ToString = "" Then dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Arze) = C_InitFloatValue

            If Not Prn_Msg.rowStr(Setting.C_Mab) AndAlso Not colMab.ReadOnly AndAlso colMab.txt <> "" And colMab.txt <> C_InitFloatValue Then

                ' A bound of zero disables its check. With C_Tol 100, C_Arze 200 and C_Mab 250,
                ' Amad1 is 0 and Amad2 is 1, so the row is rejected.
                Dim Amad1 As Integer = If(CDbl(dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Tol).ToString) = 0 OrElse CDbl(Money2Float(dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Mab))) >= CDbl(dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Tol)), 0, 1)
                Dim Amad2 As Integer = If(CDbl(dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Arze).ToString) = 0 OrElse CDbl(Money2Float(dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Mab))) <= CDbl(dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Arze)), 0, 1)
                If (Amad1 Or Amad2) Then
                    Class_Library.MessageBox.ShowMessage("³ÞÝ ÈÑÇí ÇíÓ ßÇá ãØÇÈÞÊ äãí ßäÏ", Class_Library.MessageBox.MessageDlgType.Information)
                    ' On rejection, C_Mab and all six discount columns of the row are reset to
                    ' zero.
                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Mab) = 0

                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_DiscAllC1up) = 0
                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_DiscAllC2up) = 0
                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_DiscAllC1down) = 0
                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_DiscAllC2down) = 0

                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_DiscRowC1up) = 0
                    dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_DiscRowC2up) = 0

                    colMab.txt = 0
                    colMab.TextBox.Focus()
                    grdFactor.Focus()
                End If

            End If

        End If

        Try
            ' Totals are rebuilt from scratch on each call, and empty cells count as 0. C_CountC
            ' is summed only when K_Vahed is 2. Weight adds C_Count times C_Vazn per row, so 3 and
            ' 1.5 add 4.5. Any exception leaves the labels as they were.
            Dim cntR, cntC, weight As Double
            For Each R As DataRow In dtFactor.Rows
                cntR += IIf(R.Item(C_Count).ToString = "", 0, R.Item(C_Count))
                If KindVahed.K_Vahed = 2 Then
                    cntC += IIf(R.Item(C_CountC).ToString = "", 0, R.Item(C_CountC))
                End If
                If R.Item(C_Count).ToString <> "" Then weight += R.Item(C_Count) * IIf(R.Item(C_Vazn).ToString = "", 0, R.Item(C_Vazn))
            Next
            tslCount.Text = cntR & "·Ùí"
            tslCount2.Text = cntC & "·Ùí"
            tslVazn.Text = weight & "·Ùí"
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnKAFactor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKosorat.Click, btnEzafat.Click

        ' The same sender test chooses both the dialog flag (False for btnKosorat) and whether
        ' C_Katu or C_Eza is used as the C_MaxF filter.
        Dim dlg As New انبار.dlgKAFactor(IIf(sender.Name = btnKosorat.Name, False, True))

        ' When K_Float is set, the dialog's txtFix is limited to that many float digits.
        If KindVahed.K_Float <> Nothing Then
            dlg.txtFix.MaskType = Component_Library.MaskTextBox.Type.FixSend
            dlg.txtFix.MaxFloatLength = KindVahed.K_Float
        End If

        For Each R As DataRow In dtKA.Select(C_MaxF & "=" & IIf(sender.Name = btnKosorat.Name, C_Katu, C_Eza))
            With dlg
                Dim RR As DataRow = R
                Dim nR As DataRow = .tbl.NewRow
                nR(ColKAName) = RR.Item(ColKAName)
                nR(C_Date) = RR.Item(C_Date)
                nR(C_TimeBegin) = RR.Item(C_TimeBegin)
                nR(C_TimeFinish) = RR.Item(C_TimeFinish)
                ' C_Master is shown as money text in the dialog and converted back with
                ' Money2Float when the rows are copied back.
                nR(C_Master) = Float2Money(RR.Item(C_Master))
                .tbl.Rows.Add(nR)
            End With
        Next
        dlg.ShowDialog()
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            ' Rows are replaced, not merged. All dtKA rows of this kind are deleted and accepted
            ' before the dialog rows are added, so rows removed in the dialog disappear.
            For Each R As DataRow In dtKA.Select(C_MaxF & " = " & IIf(sender.Name = btnKosorat.Name, C_Katu, C_Eza))
                Dim RR As DataRow = R
                RR.Delete()
            Next
            dtKA.AcceptChanges()
            For Each R As DataRow In dlg.tbl.Rows
                Dim nR As DataRow = dtKA.NewRow
                nR(C_MaxF) = IIf(sender.Name = btnKosorat.Name, C_Katu, C_Eza)
                nR(ColKAName) = R.Item(ColKAName)
                nR(C_Date) = R.Item(C_Date)
                nR(C_TimeBegin) = R.Item(C_TimeBegin)
                nR(C_TimeFinish) = R.Item(C_TimeFinish)
                nR(C_Master) = Money2Float(R.Item(C_Master))
                dtKA.Rows.Add(nR)
            Next

            ' Sums are recalculated so that they include the new rows.
            CalcSum_txtLeave(Nothing, Nothing)
        End If
    End Sub

    Private Function AccAK(ByVal code As String) As String
        ' Only the first matching row is read. If there is no row, or its value cannot be assigned
        ' to a String, the exception is swallowed and AccAK returns "".
        Dim strSQL As String = "select ColAKnumca from AK where ColAKcode=@code"
        Dim dataCmd As SqlClient.SqlCommand
        Dim dataReader As SqlClient.SqlDataReader

        dataCmd = New SqlClient.SqlCommand(strSQL, DBYear)
        dataCmd.Parameters.AddWithValue("@code", code)
        dataReader = dataCmd.ExecuteReader

        AccAK = ""
        Try
            dataReader.Read()
            AccAK = dataReader.Item(0)
        Catch ex As Exception

        Finally
            If dataReader IsNot Nothing Then dataReader.Close()
        End Try
    End Function

    Private Sub colNumKoli_txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles colNumKoli.txtEnter
        ' C_CountC is stored on entry so that txtLeave can tell whether it changed.
        numKoli = dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_CountC).ToString
        tmpStr = dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_CountC).ToString
    End Sub

    Private Sub colNumKoli_txtLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles colNumKoli.txtLeave

        Dim num As String = dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_CountC).ToString
        ' There is nothing to convert when the count is empty, when C_Tabdil is missing or when
        ' the grid is read-only.
        If num = "" Or dtFactor.Rows(grdFactor.CurrentRowIndex)(C_Tabdil) Is DBNull.Value Or grdFactor.ReadOnly Then Exit Sub
        ' Only on a change is C_Count recomputed as C_Tabdil times C_CountC (12 and 5 give 60).
        ' The result is written to the table, to grid column nNum and to the colNum editor.
        If tmpStr <> num Then
            dtFactor.Rows(grdFactor.CurrentRowIndex)(C_Count) = dtFactor.Rows(grdFactor.CurrentRowIndex)(C_Tabdil) * num
            grdFactor.Item(grdFactor.CurrentRowIndex, nNum) = dtFactor.Rows(grdFactor.CurrentRowIndex)(C_Count)
            colNum.txt = dtFactor.Rows(grdFactor.CurrentRowIndex)(C_Count)
        End If

    End Sub

    Private Sub colTolAbzar_txtKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles colTolAbzar.txtKeyPress
        ' Typing in colTolAbzar is blocked while grid column 4 of the row holds a positive value.
        If grdFactor.Item(grdFactor.CurrentRowIndex, 4).ToString <> "" Then
            If grdFactor.Item(grdFactor.CurrentRowIndex, 4) > 0 Then
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub colTol_txtKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles colTol.txtKeyPress
        ' The same rule applies to colTol, using grid column 3.
        If grdFactor.Item(grdFactor.CurrentRowIndex, 3).ToString <> "" Then
            If grdFactor.Item(grdFactor.CurrentRowIndex, 3) > 0 Then
                e.Handled = True
            End If
        End If

    End Sub


    Private Sub col3Vahed_txtEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles colTol.txtEnter, colArze.txtEnter, colTdad.txtEnter, colTolAbzar.txtEnter
        ' One handler serves four columns. Because it overwrites the tmpStr that the colNumKoli
        ' handlers also use, whichever cell was entered last decides the value.
        tmpStr = dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Vahed3).ToString
        tmp1 = dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Tol).ToString
        tmp2 = dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_Arze).ToString
        tmp3 = dtFactor.Rows(grdFactor.CurrentRowIndex).Item(C_K_Vahed).ToString
        tol = tmp1
        arze = tmp2
        tdad = tmp3
    End Sub

End Class
End Namespace
