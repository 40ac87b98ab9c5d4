' Drives the check document form's document switching by number, printing, keyboard shortcuts,
' close handling and grid search. Typing a number in txtNo loads that document only if it exists
' for the current kind, after releasing the edit lock or number reservation held for the number in
' txtNo.Tag. Printing fills a Crystal report from cbncheckdp joined to accgroups1 for P_No and
' kind, with the slip chosen by printDaryafti. Both search handlers filter dv1.Table on whatever
' column dv1.Sort names, so cmbField must set the sort first; h is the match cursor that
' TextChanged resets to 0 and btnSearch advances.
Imports Class_Library
Imports System.ComponentModel

Namespace الماس
    Partial Public Class cbnCheckDP
        Inherits clsForm
        ''' <summary>
        ''' Picks which report OpenReport builds; callers store a value in printDaryafti before
        ''' calling it.
        ''' </summary>
        Public Enum _printDaryafti
            VosolVagozari = 0
            Vagozari2Bank = 1
        End Enum

        Private Enum FormStatus
            Show
            [New]
            Edit
        End Enum
        ''' <summary>
        ''' Mode kept in mformName; it chooses the print path, the report and window titles, the
        ''' help page and the Enter focus order.
        ''' </summary>
        Public Enum frmName
            Daryafti
            Pardakhti
            RecycleD
            RecycleP
        End Enum

        ''' <summary>
        ''' Acts only when the typed number differs from txtNo.Tag. Because AndAlso binds looser
        ''' than And, ExistPayment runs only after both earlier tests pass. The second branch is
        ''' reached when P_No is -1 and the typed number does not exist: the reservation for the Tag
        ''' number is released, but nothing is loaded.
        ''' </summary>
        Private Sub txtNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.Leave
            If txtNo.Text <> txtNo.Tag And P_No >= -1 AndAlso ExistPayment(txtNo.Text) Then
                ExitFromEditPayment()
                ' The reservation key is records.NoSanad followed by kind padded by SetCode to two
                ' characters, paired with the number being given up.
                ExitFromReserv(records.NoSanad & Functions.SetCode(kind, 2), txtNo.Tag)
                inEdit = False
                ' The typed text is assigned to P_No before CopyPayment loads that document.
                P_No = txtNo.Text : CopyPayment(P_No)

                EnableBtn(FormStatus.Show)

            ElseIf txtNo.Text <> txtNo.Tag And P_No = -1 Then
                ExitFromReserv(records.NoSanad & Functions.SetCode(kind, 2), txtNo.Tag)
            End If
        End Sub
        ''' <summary>
        ''' Returns True only when a row comes back and its first column converts to True. Any
        ''' failure, including reading with no row, is swallowed and gives False. An empty number
        ''' returns False without querying.
        ''' </summary>
        Function ExistPayment(ByVal no As String) As Boolean
            If no = "" Then Return False
            Dim myCmd As New SqlClient.SqlCommand("select F_P_No from cbncheckdp where F_P_No=@no And F_Kind=" & kind, DBYear)
            myCmd.Parameters.AddWithValue("@no", no)
            Dim R As SqlClient.SqlDataReader
            Try
                R = myCmd.ExecuteReader
                R.Read()
                If R.Item(0) Then
                    Return True
                End If
            Catch ex As Exception
            Finally
                If R IsNot Nothing Then R.Close()
            End Try
            Return False
        End Function
        ''' <summary>
        ''' Enter runs the Leave logic so a number loads without moving focus; txtNo also feeds the
        ''' shared key handler below.
        ''' </summary>
        Private Sub txtNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtNo.KeyDown
            If e.KeyCode = Keys.Enter Then
                txtNo_Leave(Nothing, Nothing)
            End If
        End Sub
        Private Sub lblTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.TextChanged
            Me.Text = lblTitle.Text

        End Sub
        ''' <summary>
        ''' Prints the collection and assignment slip with empty account parameters.
        ''' </summary>
        Sub برگهToolStripMenuItem_Click()
            printDaryafti = _printDaryafti.VosolVagozari
            OpenReport("", "")
        End Sub

        ''' <summary>
        ''' The account number and name typed in the Get_Hesab dialog become the F_AccID and
        ''' F_AccName report parameters.
        ''' </summary>
        Sub برگهبانکToolStripMenuItem_Click()
            Dim f As New Get_Hesab
            f.ShowDialog()
            Dim AccName As String = f.txtName.Text.Trim
            printDaryafti = _printDaryafti.Vagozari2Bank
            OpenReport(f.txtNumber.Text.Trim, f.txtName.Text.Trim)
            f.Dispose()
        End Sub


        ''' <summary>
        ''' Without list access nothing prints. In Daryafti mode the user picks a slip from the
        ''' btnPrint3 drop-down; other modes print at once with whatever printDaryafti already
        ''' holds.
        ''' </summary>
        Public Overrides Sub btnPrint_Click()
            If Not sysAccess.U_List Then
                MessageBox.ShowMessage(records.NoAccess, MessageBox.MessageDlgType.Error)
                Exit Sub
            End If
            If mformName = frmName.Daryafti Then
                frmMain.btnPrint3.ShowDropDown()
            Else
                OpenReport("", "")
            End If
        End Sub

        ''' <summary>
        ''' One ParameterValues list and one discrete value are reused for every parameter: each
        ''' value is set, the list cleared and refilled, and then applied by name. Any error is
        ''' shown in a message box, and Finally closes and disposes the report whether or not it was
        ''' shown.
        ''' </summary>
        Sub OpenReport(ByVal txtNumber As String, ByVal txtName As String)

            Dim rpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = Nothing
            Try

                Dim ds As New DataSet
                ' Only the report object for the chosen slip is constructed.
                If printDaryafti = _printDaryafti.Vagozari2Bank Then
                    rpt = New نقد_و_بانک.rptCbnCheckDBank
                Else
                    rpt = New نقد_و_بانک.rptCbnCheckDP
                End If
                Dim crParameterVlues As New CrystalDecisions.Shared.ParameterValues
                Dim crParameterDiscreteValue As New CrystalDecisions.Shared.ParameterDiscreteValue
                ' The report's first table is bound to every column of the joined rows for the
                ' current document number and kind.
                Dim myDa As New SqlClient.SqlDataAdapter("Select * from cbncheckdp inner join accgroups1 on cbncheckdp.F_AccID=accgroups1.accgroups_id where F_P_No=" & P_No & " And F_Kind=" & kind, DBYear)
                myDa.Fill(ds)
                rpt.Database.Tables(0).SetDataSource(ds.Tables(0))
                'send Parameter to report.
                crParameterDiscreteValue.Value = P_No
                crParameterVlues.Add(crParameterDiscreteValue)
                rpt.DataDefinition.ParameterFields("F_P_No").ApplyCurrentValues(crParameterVlues)

                crParameterDiscreteValue.Value = txtDate.Text
                ' Clearing is needed because the list still holds the previous parameter's entry;
                ' otherwise the next parameter would receive two values.
                crParameterVlues.Clear()
                crParameterVlues.Add(crParameterDiscreteValue)
                rpt.DataDefinition.ParameterFields("F_t_Date").ApplyCurrentValues(crParameterVlues)


                crParameterDiscreteValue.Value = txtMarkaz.Text
                crParameterVlues.Clear()
                crParameterVlues.Add(crParameterDiscreteValue)
                rpt.DataDefinition.ParameterFields("F_t_Values").ApplyCurrentValues(crParameterVlues)

                crParameterDiscreteValue.Value = txtNumber
                crParameterVlues.Clear()
                crParameterVlues.Add(crParameterDiscreteValue)
                rpt.DataDefinition.ParameterFields("F_AccID").ApplyCurrentValues(crParameterVlues)


                crParameterDiscreteValue.Value = txtName
                crParameterVlues.Clear()
                crParameterVlues.Add(crParameterDiscreteValue)
                rpt.DataDefinition.ParameterFields("F_AccName").ApplyCurrentValues(crParameterVlues)

                ' The company name is sent only when the F_CompanyName print flag is set;
                ' otherwise an empty string is sent.
                crParameterDiscreteValue.Value = IIf(Prn_Msg.rowCbn("F_CompanyName"), sysLogin.CompanyName, "")
                crParameterVlues.Clear()
                crParameterVlues.Add(crParameterDiscreteValue)
                rpt.DataDefinition.ParameterFields("CompanyName").ApplyCurrentValues(crParameterVlues)

                crParameterDiscreteValue.Value = KindVahed.K_Float
                crParameterVlues.Clear()
                crParameterVlues.Add(crParameterDiscreteValue)
                rpt.DataDefinition.ParameterFields("KV").ApplyCurrentValues(crParameterVlues)

                '-----------------------------------------------------------------------
                crParameterDiscreteValue.Value = IIf(mformName = frmName.Pardakhti, "فرم پیش پرداخت", IIf(printDaryafti = _printDaryafti.VosolVagozari, "برگه وصول و واگزاری", "فرم دریافت "))
                crParameterVlues.Clear()
                crParameterVlues.Add(crParameterDiscreteValue)
                ' The report title comes from the Pardakhti mode first, then from printDaryafti,
                ' so a receipt print with Vagozari2Bank gets the plain receipt title.
                rpt.DataDefinition.ParameterFields("t_Where").ApplyCurrentValues(crParameterVlues)
                '----------------------------------------------------------------------
                crParameterDiscreteValue.Value = clsGeneralModule.DateTime()
                crParameterVlues.Clear()
                crParameterVlues.Add(crParameterDiscreteValue)
                rpt.DataDefinition.ParameterFields("Time1").ApplyCurrentValues(crParameterVlues)

                ' Header and footer text are sent only when their flags are on; otherwise the
                ' parameters still get an empty string, so every parameter receives a value.
                If Prn_Msg.rowCbn("F_Header") Then
                    crParameterDiscreteValue.Value = Prn_Msg.rowCbn("F_HHeaderS")
                Else
                    crParameterDiscreteValue.Value = ""
                End If
                crParameterVlues.Clear()
                crParameterVlues.Add(crParameterDiscreteValue)
                rpt.DataDefinition.ParameterFields("HHeader").ApplyCurrentValues(crParameterVlues)
                If Prn_Msg.rowCbn("F_Footer") Then
                    crParameterDiscreteValue.Value = Prn_Msg.rowCbn("F_HFooterS")
                Else
                    crParameterDiscreteValue.Value = ""
                End If
                crParameterVlues.Clear()
                crParameterVlues.Add(crParameterDiscreteValue)
                rpt.DataDefinition.ParameterFields("HFooter").ApplyCurrentValues(crParameterVlues)

                '----------------------------------------------------------------------
                Dim frm As New sysViewReport("")
                frm.CrView.ReportSource = rpt
                frm.Text = IIf(mformName = frmName.Pardakhti, "فرم پرداخت", IIf(printDaryafti = _printDaryafti.VosolVagozari, "برگه وصول و واگزاری", "فرم دریافت "))
                ' ShowDialog blocks until the viewer closes, so the report stays open while it is
                ' viewed and is disposed only afterward in Finally.
                frm.ShowDialog() : frm.Dispose() : frm = Nothing
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, "پیغام سیستم")
            Finally
                If rpt IsNot Nothing Then rpt.Close() : rpt.Dispose()
            End Try

        End Sub

        ''' <summary>
        ''' One handler for many controls, tested in order so the first matching branch wins.
        ''' Insert, Ctrl+E, Ctrl+Delete and Ctrl+S map to new, edit, delete and save, F2 and F5 jump
        ''' to the two grids, and Enter moves focus along the entry fields.
        ''' </summary>
        Private Sub cbnCheckDP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbField.KeyDown, txtValue.KeyDown, btnSearch.KeyDown, txtNo.KeyDown, txtDate.KeyDown, btnNext.KeyDown, btnPreview.KeyDown, cmbKindC.KeyDown, grd1.KeyDown, grd2.KeyDown, txtAcc2.KeyDown, txtAcc1.KeyDown, btnNew.KeyDown, btnSanad.KeyDown, btnDelete.KeyDown, btnEdit.KeyDown, btnSave.KeyDown
            If e.KeyCode = Keys.Insert And btnNew.Visible And btnNew.Enabled Then
                btnNew_Click(Nothing, Nothing)
            ElseIf e.Control And e.KeyCode = Keys.E And btnEdit.Visible Then
                btnEdit_Click(Nothing, Nothing)
            ElseIf e.Control And e.KeyCode = Keys.Delete And btnDelete.Visible Then
                btnDelete_Click(Nothing, Nothing)
            ElseIf e.Control And e.KeyCode = Keys.S Then
                btnSave_Click(Nothing, Nothing)
            ElseIf (sender Is txtValue And e.Control) And e.KeyCode = Keys.[Return] Then
                grd1_DoubleClick(Nothing, Nothing)
            ElseIf sender Is grd1 And e.KeyCode = Keys.Enter Then
                grd1_DoubleClick(Nothing, Nothing)

            ElseIf sender Is grd2 And e.KeyCode = Keys.Enter Then
                grd2_DoubleClick(Nothing, Nothing)

            ElseIf e.KeyCode = Keys.F2 Then
                grd1.Focus()

            ElseIf e.KeyCode = Keys.F5 Then
                grd2.Focus()

            ElseIf sender Is txtAcc1 And e.KeyCode = Keys.Enter Then
                If txtAcc1.Enabled Then
                    txtAcc2.Focus()
                End If

            ElseIf mformName = frmName.Daryafti AndAlso sender Is txtAcc2 AndAlso e.KeyCode = Keys.Enter Then
                If txtAcc2.Enabled Then
                    cmbKindC.Focus()
                End If
            ElseIf mformName = frmName.Daryafti AndAlso sender Is cmbKindC AndAlso e.KeyCode = Keys.Enter Then
                If cmbKindC.Enabled Then
                    cmbField.Focus()
                End If

            ElseIf mformName = frmName.Pardakhti AndAlso sender Is txtAcc2 AndAlso e.KeyCode = Keys.Enter Then
                If txtAcc2.Enabled Then
                    cmbField.Focus()
                End If

            ElseIf sender Is cmbField AndAlso e.KeyCode = Keys.Enter Then
                txtValue.Focus()


            ElseIf e.KeyCode = Keys.Next Then
                ' Keys.Next is Page Down and runs btnPreview; Keys.Prior, Page Up, runs btnNext.
                btnPreview_Click(Nothing, Nothing)
            ElseIf e.KeyCode = Keys.Prior Then
                btnNext_Click(Nothing, Nothing)
            End If
        End Sub
        ''' <summary>
        ''' Only the Daryafti and Pardakhti modes have help pages; the recycle modes show nothing.
        ''' </summary>
        Public Overrides Sub btnHelp_Click()
            Select Case mformName
                Case frmName.Daryafti
                    Help.ShowHelp(Me, clsGeneralModule.HelpURL, "daryafti\help3bank1.htm")

                Case frmName.Pardakhti
                    Help.ShowHelp(Me, clsGeneralModule.HelpURL, "pardakhti\help1Bnew1.htm")
            End Select
        End Sub
        ''' <summary>
        ''' If grd2 is editable and holds rows, the user is asked whether to save. Yes validates
        ''' first and keeps the form open if validation or the save fails; No closes without saving;
        ''' Cancel keeps the form open. After that, an existing document leaves edit mode and a new
        ''' one (P_No -1) releases its reserved number.
        ''' </summary>
        Private Sub cbnCheckDP_Closing(sender As Object, e As CancelEventArgs) Handles MyBase.Closing
            If grd2.ReadOnly = False AndAlso dt2.Rows.Count > 0 Then
                Select Case MessageBox.ShowMessage(records.SaveDocument, MessageBox.MessageDlgType.YesNoCancel)
                    Case vbYes
                        If Not CheckInformation() Then
                            e.Cancel = True : Exit Sub
                        Else
                            btnSave_Click(Nothing, Nothing)
                            If Not lastSaveSucceeded Then e.Cancel = True : Exit Sub
                        End If
                    Case vbNo
                    Case vbCancel
                        e.Cancel = True : Exit Sub
                End Select
            End If
            If P_No <> -1 And grd2.ReadOnly = False Then
                ExitFromEditPayment()
            ElseIf P_No = -1 And grd2.ReadOnly = False Then
                ExitFromReserv(records.NoSanad & Functions.SetCode(kind, 2), txtNo.Tag)
            End If
        End Sub
        ''' <summary>
        ''' Moves to the next match of the current prefix. h advances only while another match
        ''' exists, so with three matches, clicks after typing go to the second and third rows and
        ''' then stay on the third.
        ''' </summary>
        Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
            If txtValue.Text = "" Or txtValue.Text = "   /  /" Then Exit Sub
            Dim strSort As String = dv1.Sort
            Dim dr() As DataRow
            Dim txt As String = txtValue.Text
            If cmbField.SelectedIndex = 1 Then
                ' In date mode the text is cut before the first colon. InStr is 1-based, so for
                ' "ab:c" it returns 3 and Substring(0, 2) gives "ab"; with no colon the length is
                ' Length + 1 - 1, which keeps the whole text.
                txt = txt.Substring(0, IIf(InStr(txt, ":") <> 0, InStr(txt, ":"), txt.Length + 1) - 1)
            End If
            With dv1.Table
                ' Rows are chosen with a LIKE prefix filter on the sort column, with the text
                ' placed straight into the filter expression.
                dr = .Select(strSort + " like '" + txt + "%'")

            End With
            If dr.Length > 0 And h + 1 < dr.Length Then
                h += 1
                grd1.UnSelect(grd1.CurrentRowIndex)
                ' Find needs dv1 sorted on the same column it searches; the view position it
                ' returns is what cm1 and grd1 use.
                cm1.Position = dv1.Find(dr(h)(strSort))
                grd1.Select(cm1.Position)
            End If
        End Sub
        ''' <summary>
        ''' Incremental search: it jumps to the first prefix match and resets h so btnSearch
        ''' continues from that row. Filter errors are swallowed, so partial input that cannot be
        ''' filtered leaves the selection where it is.
        ''' </summary>
        Private Sub txtValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
            If txtValue.Text = "" Or txtValue.Text = "   /  /" Then Exit Sub
            Dim strSort As String = dv1.Sort
            Dim dr() As DataRow
            Dim txt As String = txtValue.Text
            If cmbField.SelectedIndex = 1 Then
                txt = txt.Substring(0, IIf(InStr(txt, ":") <> 0, InStr(txt, ":"), txt.Length + 1) - 1)

            End If
            Try

                With dv1.Table
                    dr = .Select(strSort + " like '" + txt + "%'")
                    If dr.Length > 0 Then
                        grd1.UnSelect(grd1.CurrentRowIndex)
                        cm1.Position = dv1.Find(dr(0)(strSort))
                        grd1.Select(cm1.Position)
                        h = 0
                    End If
                End With
            Catch ex As Exception
            End Try

        End Sub
        ''' <summary>
        ''' Index 0 searches by number on Num1, and index 1 searches by date on Datee. Clearing
        ''' the text fires TextChanged, which exits at once on the empty value.
        ''' </summary>
        Private Sub cmbField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbField.SelectedIndexChanged
            Select Case cmbField.SelectedIndex
                Case 0
                    Me.txtValue.MaskType = Component_Library.MaskTextBox.Type.Number
                    txtValue.Text = ""
                    ' Changing Sort also changes which column both search handlers filter on and
                    ' which column Find uses.
                    dv1.Sort = "Num1"
                Case 1
                    Me.txtValue.MaskType = Component_Library.MaskTextBox.Type.Date
                    txtValue.Text = "   /  /"
                    dv1.Sort = "Datee"
            End Select
        End Sub
    End Class
End Namespace
