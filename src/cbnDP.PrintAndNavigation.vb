' Partial form code that moves between numbered documents, starts a new one, prints the current
' one through a Crystal report, and runs row helpers on the grid bound to dtNghdBnk. Navigation
' through btnNext and txtNo first leaves the current edit or reservation, then sets P_No, clears
' inEdit and reloads through CopyPayment. P_No, inEdit and txtNo.Tag are therefore the shared
' state the other handlers read. The kind value is spliced into function names and SQL filters,
' and it selects which family of documents each query touches. OpenReport reads P_No and the
' header text boxes, so it prints whatever document was last loaded.
Imports System.Data.SqlClient
Imports System.Math
Imports Class_Library
Imports CrystalDecisions.Shared


Namespace الماس
Partial Public Class cbnDP
    Inherits clsForm

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        'empty check
        If Not grdNghdBnk.ReadOnly AndAlso grdNghdBnk.Item(0, nCode).ToString <> "" AndAlso _
            checkChanged = True Then
            ' Refuses to move when the editable grid has a code in its first row and checkChanged
            ' is set, so unsaved rows are not dropped by navigation.
            MessageBox.ShowMessage(r_Message(111692), MessageBox.MessageDlgType.Info)
            Exit Sub
        End If

        ' With both the typed number and the remembered Tag empty there is nothing to step from;
        ' otherwise an empty box falls back to Tag.
        If txtNo.Text = "" And txtNo.Tag = "" Then Exit Sub
        If txtNo.Text = "" Then txtNo.Text = txtNo.Tag

        ' Only @No is a parameter; kind is concatenated into the function name, so each kind value
        ' needs its own U_GetNxtCbnDPKind function.
        Dim cmd As New SqlCommand("Select .dbo.U_GetNxtCbnDPKind" & kind & "(" & "@No)", DBYear)
        cmd.Parameters.AddWithValue("@No", txtNo.Text)
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Try
            Dim int As Integer
            ' If no row or a null comes back, reading dr(0) throws and the Catch only closes the
            ' reader, leaving the current document on screen.
            dr.Read()
            int = dr(0)
            dr.Close()

            ' An existing document (P_No not -1) leaves edit mode; a new unsaved one (-1) releases
            ' the reservation keyed by "Daryaft_Pardakht" plus SetCode(kind, 2) and the number
            ' held in Tag.
            If P_No <> -1 And Not grdNghdBnk.ReadOnly Then
                ExitFromEditPayment()
            ElseIf P_No = -1 And Not grdNghdBnk.ReadOnly Then
                ExitFromReserv("Daryaft_Pardakht" & SetCode(kind, 2), txtNo.Tag)
            End If
            ' The old document is left before P_No is overwritten, then CopyPayment loads the new
            ' one and EnableBtn refreshes buttons for view mode.
            P_No = int
            inEdit = False
            CopyPayment(P_No)
            EnableBtn(inEdit)
        Catch ex As Exception
            dr.Close()
        End Try
    End Sub
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Returns early when the button is disabled or hidden, so calling the handler directly
        ' does nothing in that state.
        If Not btnNew.Enabled Or Not btnNew.Visible Then Exit Sub
        If Not sysAccess.U_ADD Then
            MessageBox.ShowMessage(r_Message(31070), MessageBox.MessageDlgType.Info)
            Exit Sub
        End If
        NewSanad()
    End Sub

    Private Sub txtNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.Leave
        ' Jumps only when the number differs from Tag, P_No is at least -1 and Bnk1 holds that
        ' number for this kind. Both the edit and the reservation are released, then the typed
        ' text is converted into P_No and loaded in show mode.
        If txtNo.Text <> txtNo.Tag And P_No >= -1 AndAlso ExistPayment(txtNo.Text) Then
            ExitFromEditPayment()
            ExitFromReserv("Daryaft_Pardakht" & SetCode(kind, 2), txtNo.Tag)
            inEdit = False
            P_No = txtNo.Text
            CopyPayment(P_No)
            EnableBtn(FormStatus.Show)
        ElseIf txtNo.Text <> txtNo.Tag And P_No = -1 Then
            ExitFromReserv("Daryaft_Pardakht" & SetCode(kind, 2), txtNo.Tag)
        End If
    End Sub
    ''' <summary>
    ''' Empty input, no row, or any read error yields False: the empty Catch swallows the exception
    ''' dr(0) raises when Read finds nothing, and the function then falls off its end.
    ''' </summary>
    Function ExistPayment(ByVal no As String) As Boolean
        If no = "" Then Return False
        Dim cmd As New SqlCommand("Select top 1 1 From Bnk1 Where Ngh_No1=@No" & _
                     " AND Ngh_Code1=" & kind, DBYear)
        cmd.Parameters.AddWithValue("@No", no)
        Dim dr As SqlDataReader
        Try
            dr = cmd.ExecuteReader
            dr.Read()
            If dr(0) Then Return True
        Catch
        Finally
            ' dr stays Nothing when ExecuteReader itself throws, hence the check before closing.
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

    Private Sub lblTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.TextChanged
        ' Keeps the window caption equal to the title label.
        Text = lblTitle.Text
    End Sub

    Public Overrides Sub btnPrint_Click()
        If Not btnPrintEnabled Then Exit Sub
        If Not sysAccess.U_List Then
            MessageBox.ShowMessage(r_Message(35510), MessageBox.MessageDlgType.Info)
            Exit Sub
        End If
        OpenReport()
    End Sub
    Public Sub OpenReport()
        Try
            Dim DA As New SqlClient.SqlDataAdapter("", DBYear)
            Dim DS As New DataSet
            Dim PValue As New CrystalDecisions.Shared.ParameterValues
            Dim ParValue As New CrystalDecisions.Shared.ParameterDiscreteValue
            Dim mRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument
            ' mformName picks the stored procedure and report class, with P_No appended as text.
            ' For any other form name mRpt stays Nothing, and its first use throws into the Catch
            ' message box.
            Select Case mformName
                Case frmName.Daryaft
                    DA.SelectCommand.CommandText = "Exec .dbo.U_Rpt_CbnDaryaft " & P_No
                    mRpt = New نقد_و_بانک.rptCbnDaryaft
                Case frmName.Pardakht
                    DA.SelectCommand.CommandText = "Exec .dbo.U_Rpt_CbnPardakht " & P_No
                    mRpt = New نقد_و_بانک.rptCbnPardakht
            End Select

            ' PRINT HEADER[ table : Header ] :
            DA.Fill(DS)
            ' Only the first result set feeds the report's first table.
            mRpt.Database.Tables(0).SetDataSource(DS.Tables(0))
            ' One discrete value and one collection are reused for every parameter: set the value,
            ' clear the collection, add, apply.
            ParValue.Value = P_No
            PValue.Add(ParValue)
            mRpt.DataDefinition.ParameterFields("DayaftPardakhtNo").ApplyCurrentValues(PValue)
            ParValue.Value = txtDate.Text
            PValue.Clear()
            PValue.Add(ParValue)
            mRpt.DataDefinition.ParameterFields("SanadDate").ApplyCurrentValues(PValue)
            ParValue.Value = txtMarkaz.Text
            PValue.Clear()
            PValue.Add(ParValue)
            mRpt.DataDefinition.ParameterFields("Markaz").ApplyCurrentValues(PValue)
            ParValue.Value = txtMoshtariTitle.Text
            PValue.Clear()
            PValue.Add(ParValue)
            mRpt.DataDefinition.ParameterFields("moshtari").ApplyCurrentValues(PValue)

            ' With ShowSanadDate on this gives the converted GetDate, three spaces and DateTime.
            ' With only ShowMachine on it gives three spaces and DateTime, and with both off it is
            ' empty.
            ParValue.Value = CStr(IIf(Prn_Msg.rowStr("ShowSanadDate"), ShToMi(GetDate), "") _
                        & IIf(Prn_Msg.rowStr("ShowMachine") Or Prn_Msg.rowStr("ShowSanadDate"), _
                                "   " & DateTime, ""))
            PValue.Clear()
            PValue.Add(ParValue)
            mRpt.DataDefinition.ParameterFields("DateMachine").ApplyCurrentValues(PValue)
            ParValue.Value = IIf(Prn_Msg.rowCbn("ShowCompanyName"), sysLogin.CompanyName, "")
            PValue.Clear()
            PValue.Add(ParValue)
            mRpt.DataDefinition.ParameterFields("CompanyName").ApplyCurrentValues(PValue)

            If IsNothing(KindVahed.K_Float.ToString) Then Exit Sub

            ' ... set main report :
            ParValue.Value = KindVahed.K_Float
            PValue.Clear()
            PValue.Add(ParValue)
            mRpt.DataDefinition.ParameterFields("KMain").ApplyCurrentValues(PValue)
            ' Currency captions come from the print settings when enabled; otherwise they fall
            ' back to the Riyal and Dinar titles.
            If CBool(Prn_Msg.rowCbn("ShowCurrency")) Then
                ParValue.Value = Prn_Msg.rowCbn("SelectedCurrency")
            Else
                ParValue.Value = UVahed.Riyal_Title
            End If
            PValue.Clear()
            PValue.Add(ParValue)
            mRpt.DataDefinition.ParameterFields("Currency").ApplyCurrentValues(PValue)
            If CBool(Prn_Msg.rowCbn("ShowSubCurrency")) Then
                ParValue.Value = Prn_Msg.rowCbn("SelectedSubCurrency")
            Else
                ParValue.Value = UVahed.Dinar_Title
            End If
            PValue.Clear()
            PValue.Add(ParValue)
            mRpt.DataDefinition.ParameterFields("SubCurrency").ApplyCurrentValues(PValue)

            ' The viewer is modal, so the form and report are disposed only after the user closes
            ' it.
            Dim frm As New sysViewReport
            frm.CrView.ReportSource = mRpt
            frm.Text = IIf(mformName = frmName.Daryaft, r_Message(117484), r_Message(117518))
            frm.ShowDialog()
            frm.Dispose()
            frm = Nothing
            mRpt.Dispose()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, r_Message(47554))
        End Try
    End Sub

    Private Sub btnRaas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRaas.Click
        ' A date still containing ** is treated as incomplete and blocks the calculation.
        If InStr(txtDate.Text, "**") > 0 Then
            MessageBox.ShowMessage(r_Message(111372), MessageBox.MessageDlgType.Info)
            txtDate.Focus()
            Exit Sub
        End If
        Try
            Dim DayNo As Integer
            Dim dm, ds As Date
            Dim Sum As Long
            ' Each Amount is weighted by the days from txtDate to the row's Date; Kind 0 rows and
            ' rows on or before txtDate count as 1 day. Example: 100 with Kind 0 and 300 dated ten
            ' days later give Sum = 100*1 + 300*10 = 3100.
            For Each dr As DataRow In dtNghdBnk.Rows
                If dr("Kind") = 0 Then DayNo = 1 Else _
                    DayNo = DateDiff(DateInterval.Day, ShToMi(txtDate.Text), ShToMi(dr("Date")))
                If DayNo <= 0 Then DayNo = 1
                Sum += Money2Int(dr("Amount")) * DayNo
            Next dr
            Dim dlgCbnRaas As New نقد_و_بانک.dlgCbnRaas
            dlgCbnRaas.lblSumMab.Text = lblSum.Text
            ' Dividing by the total in lblSum gives the weighted average days: 3100 / 400 = 7.75,
            ' which CInt rounds to 8. A zero total or bad date throws, and the empty Catch shows
            ' no dialog.
            Dim DaysNo As Integer = CInt(Sum / Money2Int(lblSum.Text))
            dlgCbnRaas.lblDays.Text = DaysNo
            dm = ShToMi(txtDate.Text)
            ' txtDate counts as day 1, so 8 days lands 7 days after txtDate.
            dm = DateAdd(DateInterval.Day, DaysNo - 1, dm)
            dlgCbnRaas.lblDate.Text = MiToSh(dm.Year, dm.Month, dm.Day)
            dlgCbnRaas.ShowDialog()
            dlgCbnRaas.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmbKindC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKindC.Leave
        ' Writes the combo index into the current row's Kind, the field btnRaas tests for 0.
        dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("Kind") = cmbKindC.SelectedIndex
    End Sub
    Private Sub btnMandeAcc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMandeAcc.Click
        ' Uses the row's ShAcc, falling back to the grid's code column; with neither, nothing is
        ' queried.
        Dim str As String = IIf(dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("ShAcc") Is DBNull.Value, "", _
                                dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex)("ShAcc"))
        If str = "" Then
            If grdNghdBnk.Item(grdNghdBnk.CurrentRowIndex, nCode) Is DBNull.Value Then Exit Sub
            If grdNghdBnk.Item(grdNghdBnk.CurrentRowIndex, nCode) = "" Then Exit Sub
            str = grdNghdBnk.Item(grdNghdBnk.CurrentRowIndex, nCode)
        End If
        Dim cmd As New SqlCommand("Select MandeAcc From Hesab Where Nu_h=@Nu_h" & ControlChars.NewLine, DBYear)
        cmd.Parameters.AddWithValue("@Nu_h", str)
        Dim dr As SqlDataReader = cmd.ExecuteReader
        Try
            dr.Read()
            lblMandeAcc.Text = Float2Money(SetMoneyNumeric(CDbl(dr(0))))
            ' Zero or more gets one suffix in green; a negative balance drops the first character
            ' of the formatted text and gets another suffix in pink.
            If dr(0) >= 0 Then
                lblMandeAcc.Text &= " " & r_Message(79544)
                lblMandeAcc.ForeColor = Color.LimeGreen
            Else
                lblMandeAcc.Text = lblMandeAcc.Text.Substring(1, lblMandeAcc.Text.Length - 1) & " " & r_Message(79556)
                lblMandeAcc.ForeColor = Color.DeepPink
            End If
            ' Tag remembers which account the shown balance belongs to.
            lblMandeAcc.Tag = str

        Catch
            ' No matching row or a read error clears the label.
            lblMandeAcc.Text = ""
        Finally
            dr.Close()
        End Try
    End Sub
    Private Sub btnGhest_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGhest.Click
        Dim dlgCbnGhest As New dlgCbnGhest
        dlgCbnGhest.moshtari = txtMoshtari.Text
        ' On OK the returned number is shown and stored through U_SetCbnGhest with the document's
        ' number, date and customer. The button and its spacer are then hidden. On a SQL error the
        ' message is shown, but txtGhest keeps the returned number.
        If dlgCbnGhest.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtGhest.Text = dlgCbnGhest.returnNo
            Try
                Dim cmd As New SqlClient.SqlCommand("Exec .dbo.U_SetCbnGhest @No" & _
                            ", @Date" & _
                            ", @Moshtari" & _
                            ", @Ghest", DBYear)
                cmd.Parameters.AddWithValue("@No", Me.txtNo.Text)
                cmd.Parameters.AddWithValue("@Date", Me.txtDate.Text)
                cmd.Parameters.AddWithValue("@Moshtari", Me.txtMoshtari.Text)
                cmd.Parameters.AddWithValue("@Ghest", Me.txtGhest.Text)
                cmd.ExecuteNonQuery()
                btnGhest.Visible = False
                lblSpace2.Visible = False
            Catch ex As SqlClient.SqlException
                MessageBox.ShowMessage(ex.Message, MessageBox.MessageDlgType.Info)
            End Try
        End If
        dlgCbnGhest.Dispose()
    End Sub

    Private Sub txtGhest_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGhest.TextChanged
        ' The Ghest box and label are visible only while the box has text, so the assignment in
        ' btnGhest_Click reveals them.
        If txtGhest.Text = "" Then
            Me.txtGhest.Visible = False
            Me.lblGhest.Visible = False
        Else
            Me.txtGhest.Visible = True
            Me.lblGhest.Visible = True
        End If
    End Sub
End Class
End Namespace
