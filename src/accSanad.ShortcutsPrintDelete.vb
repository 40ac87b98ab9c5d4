' Supplies keyboard shortcuts, printing and deletion for the accSanad voucher form. The KeyDown
' handler maps keys to the form's button handlers, passing Nothing as sender and arguments.
' Printing checks list access, then OpenReport fills a dataset for the current S_Sanad and binds
' it to a Crystal report. Deletion runs cmdDelSanad on DBYear inside a transaction and updates
' sysLogin's first/last voucher fields from the command's first parameter. Both paths rely on
' S_Sanad identifying the voucher on screen.
Imports Class_Library.MessageBox
Imports Class_Library.SearchBox
Imports System.Data
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Namespace الماس
Partial Public Class accSanad
    Inherits clsForm

#Region "Methods"


    Private Sub accSanad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown, txtSanad.KeyDown, txtDate.KeyDown, _
        btnSave.KeyDown, btnEdit.KeyDown, btnDelete.KeyDown, btnRowNew.KeyDown, btnRowDel.KeyDown, _
        btnNew.KeyDown, btnNext.KeyDown, btnPreview.KeyDown, btnCopy.KeyDown, btnMove.KeyDown, btnStatus.KeyDown, _
        btnMandeAcc.KeyDown, btnArz.KeyDown, btnEdtChk.KeyDown, btnDelChk.KeyDown
        ' Order decides precedence: Insert adds a grid row whenever btnRowNew is visible, and a
        ' new voucher is opened only otherwise. Ctrl+Delete likewise prefers row deletion over
        ' voucher deletion.
        If e.KeyCode = Keys.Insert And btnRowNew.Visible Then
            btnRowNew_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.Insert And btnNew.Visible And btnNew.Enabled Then
            btnNew_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.E And btnEdit.Visible Then
            btnEdit_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.Delete And btnRowDel.Visible Then
            btnRowDel_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.Delete And btnDelete.Visible Then
            btnDelete_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.S Then
            btnOK_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F2 Then
            grdSanad.Focus()
        ElseIf e.KeyCode = Keys.F3 Then
            SearchCode()
        ElseIf e.KeyCode = Keys.F6 Then
            btnMandeAcc_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F7 And btnArz.Enabled Then
            btnArz_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F11 And btnEdtChk.Enabled Then
            btnEdtChk_Click(Nothing, Nothing)
        ElseIf sender Is txtSanad And e.KeyCode = Keys.Enter Then
            txtSanad_Leave(Nothing, Nothing)
        ElseIf sender Is txtDate AndAlso e.KeyCode = Keys.Enter Then
            ' Focus jumps to row 0, column 1 of the grid only when the date is editable; otherwise
            ' Enter does nothing.
            If txtDate.Enabled Then
                grdSanad.Focus()
                grdSanad.FocusCell(0, 1)
            End If
        ElseIf e.KeyCode = Keys.PageDown Then
            btnPreview_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.PageUp Then
            btnNext_Click(Nothing, Nothing)
        End If

    End Sub

    Public Overrides Sub btnPrint_Click()
        ' Guards shortcut and toolbar calls when printing is disabled, before the access check
        ' shows a message.
        If Me.btnPrintEnabled = False Then Exit Sub
        If sysAccess.U_List = False Then
            ShowMessage(rsm.GetString("str545"), MessageDlgType.InformationOk)
            Exit Sub
        End If
        OpenReport()

    End Sub
    Public Sub OpenReport()
        Try
            Dim da As SqlDataAdapter
            Dim ds As DataSet
            Dim rpt As ReportDocument
            Dim frmView As sysViewReport
            Dim aParamValues As ParameterValues
            Dim aParamValue As ParameterDiscreteValue
            ' The query text is a resource string, an optional "Mng_" prefix when rowAcc(63) is
            ' true, then the voucher number. The result needs at least two tables, mapped to
            ' report tables 0 and 1.
            da = New SqlClient.SqlDataAdapter(rsm.GetString("str578") & IIf(Prn_Msg.rowAcc(63), "Mng_", "") & S_Sanad, DBYear)
            ds = New DataSet
            da.Fill(ds)
            aParamValues = New ParameterValues
            aParamValue = New ParameterDiscreteValue
            ' rowAcc(63) picks both the query variant above and the report class, so the two must
            ' stay in step.
            If Prn_Msg.rowAcc(63) Then
                rpt = New مالی.rptAccSanadMon
            Else
                rpt = New مالی.rptAccSanad
            End If
            rpt.Database.Tables(0).SetDataSource(ds.Tables(0))
            rpt.Database.Tables(1).SetDataSource(ds.Tables(1))

            ' One ParameterValues collection is reused. It is cleared before each Add, so every
            ' field receives exactly one discrete value.
            aParamValue.Value = KindVahed.K_Float
            aParamValues.Add(aParamValue)
            rpt.DataDefinition.ParameterFields(rsm.GetString("str591")).ApplyCurrentValues(aParamValues)

            aParamValue.Value = Prn_Msg.rowAcc(63)
            aParamValues.Clear()
            aParamValues.Add(aParamValue)
            rpt.DataDefinition.ParameterFields(rsm.GetString("str580")).ApplyCurrentValues(aParamValues)
            'آماده کردن پارامترهای مهم
            aParamValue.Value = S_Sanad
            aParamValues.Clear()
            aParamValues.Add(aParamValue)
            rpt.DataDefinition.ParameterFields(rsm.GetString("str581")).ApplyCurrentValues(aParamValues)

            aParamValue.Value = lblNo.Text
            aParamValues.Clear()
            aParamValues.Add(aParamValue)
            rpt.DataDefinition.ParameterFields(rsm.GetString("str582")).ApplyCurrentValues(aParamValues)

            aParamValue.Value = txtDate.Text
            aParamValues.Clear()
            aParamValues.Add(aParamValue)
            rpt.DataDefinition.ParameterFields(rsm.GetString("str583")).ApplyCurrentValues(aParamValues)

            ' The company name is passed only when rowAcc(40) is true; otherwise an empty string
            ' keeps the parameter filled.
            aParamValue.Value = IIf(Prn_Msg.rowAcc(40), sysLogin.CompanyName, "")
            aParamValues.Clear()
            aParamValues.Add(aParamValue)
            rpt.DataDefinition.ParameterFields(rsm.GetString("str558")).ApplyCurrentValues(aParamValues)


            ' rowAcc(45) and rowAcc(47) are flags controlling whether the texts in rowAcc(46) and
            ' rowAcc(48) are printed; a false flag sends an empty string.
            If Prn_Msg.rowAcc(45) Then
                aParamValue.Value = Prn_Msg.rowAcc(46)
            Else
                aParamValue.Value = ""
            End If

            aParamValues.Clear()
            aParamValues.Add(aParamValue)
            rpt.DataDefinition.ParameterFields(rsm.GetString("str560")).ApplyCurrentValues(aParamValues)


            If Prn_Msg.rowAcc(47) Then
                aParamValue.Value = Prn_Msg.rowAcc(48)
            Else
                aParamValue.Value = ""
            End If

            aParamValues.Clear()
            aParamValues.Add(aParamValue)
            rpt.DataDefinition.ParameterFields(rsm.GetString("str561")).ApplyCurrentValues(aParamValues)

            frmView = New sysViewReport(rsm.GetString("str584") & S_Sanad)
            frmView.CrView.ReportSource = rpt

            frmView.Text = rsm.GetString("str570")
            ' The viewer is modal, so the viewer and report are disposed only after the user
            ' closes it.
            frmView.ShowDialog()
            frmView.Dispose()
            frmView = Nothing
            rpt.Dispose()
        Catch ex As Exception
            ' Any failure in querying or binding is shown as a critical message box instead of
            ' being raised.
            MsgBox(ex.Message, MsgBoxStyle.Critical, rsm.GetString("str345"))
        End Try
    End Sub


    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If IsClosedYear() Then Exit Sub
        ' Needed because the keyboard handler can call this directly even when the button is
        ' hidden or disabled.
        If btnDelete.Enabled = False Or btnDelete.Visible = False Then Exit Sub
        If sysAccess.U_Del = False Then
            ShowMessage(rsm.GetString("str543"), MessageDlgType.InformationOk)
            Exit Sub
        End If

        If sysLogin.IsAdministrator = False AndAlso IsClosedYear() Then Exit Sub
        ' Deletion proceeds only when the confirmation dialog returns OK.
        If ShowMessage(clsMessages.Question_DelSanad(S_Sanad), MessageDlgType.Question_YesNo) = DialogResult.OK Then
            Dim tran As SqlClient.SqlTransaction
            tran = DBYear.BeginTransaction
            ' Attaching the command to the transaction lets a failed delete be rolled back.
            cmdDelSanad.Transaction = tran
            Try

                cmdDelSanad.Parameters(rsm.GetString("str585")).Value = S_Sanad
                cmdDelSanad.Parameters(rsm.GetString("str586")).Value = sysLogin.YearMali
                cmdDelSanad.Parameters(rsm.GetString("str587")).Value = sysLogin.DaftarCode
                cmdDelSanad.Parameters(rsm.GetString("str588")).Value = sysLogin.UserID
                cmdDelSanad.ExecuteNonQuery()
                ' After execution, parameter 0 holds a code returned by the command. A value of 1
                ' sets Y_FirstSanad to -1, and 2 sets Y_LastSanad to -1 and clears Y_Flag. Any
                ' other value leaves sysLogin unchanged.
                Select Case cmdDelSanad.Parameters(0).Value
                    Case 1
                        sysLogin.Y_FirstSanad = -1
                    Case 2
                        sysLogin.Y_LastSanad = -1
                        sysLogin.Y_Flag = False
                End Select
                tran.Commit()
                ' After the commit, the form is reset to a new, empty voucher.
                NewSanad()
            Catch ex As SqlException
                Select Case ex.Number
                    ' SQL Server error 547 is a constraint conflict, meaning other rows still
                    ' reference this voucher. Error 50000 is a user-raised error whose text is
                    ' shown as is. Any other error shows its number before the text.
                    Case 547
                        ShowMessage(rsm.GetString("str589"), MessageDlgType.InformationOk)
                    Case 50000
                        ShowMessage(ex.Message, MessageDlgType.InformationOk)
                    Case Else
                        ShowMessage(ex.Number & ex.Message, MessageDlgType.InformationOk)
                End Select
                tran.Rollback()
            Finally
                ' Runs on success and failure alike, releasing the transaction after commit or
                ' rollback.
                tran.Dispose()
            End Try

        End If
    End Sub


#End Region

End Class
End Namespace
