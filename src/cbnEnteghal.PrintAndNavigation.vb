Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports System.Threading
Imports Class_Library
Imports نقد_و_بانک
Namespace الماس
Partial Public Class cbnEnteghal
    Inherits clsForm


    Private Function InsertInto(ByVal s_sanad As Integer, ByVal radif As Integer, _
                                ByVal acc As String, ByVal shrh As String, _
                                ByVal mabBed As String, ByVal mabBes As String, _
                                ByVal ArzBed As String, ByVal ArzBes As String, _
                                ByVal ArzType As String) As String

        ' shrh goes in as the parameter @shrh, which the caller sets on its command.
        Return "INSERT INTO vw_PC_MoeinCheck_D (MoeinCheck_D_MoeinCheck_M_Sanad ,MoeinCheck_D_Id_mini" & _
               ",MoeinCheck_D_Acc ,MoeinCheck_D_Shrh ,MoeinCheck_D_mabBed,MoeinCheck_D_mabBes ,MoeinCheck_D_No" & _
               ",MoeinCheck_D_Kind,MoeinCheck_D_ArzBed,MoeinCheck_D_ArzBes,MoeinCheck_D_ArzType)" & _
               "VALUES(" & s_sanad & ", " & radif & ",'" & acc & _
               "',@shrh," & Functions.Money2Float(mabBed) & ", " & Functions.Money2Float(mabBes) & _
               ", " & P_No & ", " & kind & ", " & ArzBed & ", " & ArzBes & ", " & IIf(ArzType = "", "NULL", "'" & ArzType & "'") & ")"
    End Function

    ''' <summary>
    ''' Returns an UPDATE that marks the master rows of the checks listed in the grid: status '1',
    ''' the value passed in as s_sanad in the date column, and an empty After column. The keys come
    ''' from column 3 of each dtNghdBnk row, and blank ones are skipped. When no row has a key it
    ''' returns "", so the caller can append the result without checking it.
    ''' </summary>
    Private Function UpdateCheckSanads(ByVal s_sanad As String) As String
        Dim dr As DataRow
        Dim str_sanads As String = ""
        For Each dr In dtNghdBnk.Rows
            If dr(3).ToString <> "" Then
                ' Values 15 and 22 build "15, 22, ". The Substring below drops the trailing comma
                ' and space, which gives IN (15, 22).
                str_sanads += dr(3).ToString & ", "
            End If
        Next
        If str_sanads = "" Then
            Return ""
        End If
        Return "UPDATE vw_PC_MoeinCheck_M SET MoeinCheck_M_Tafzili_TCheck_Status='1', " & _
                "MoeinCheck_M_Tafzili_TCheck_Date='" & s_sanad & "',MoeinCheck_M_Tafzili_TCheck_After='' " & _
                "WHERE MoeinCheck_M_Sanad IN (" & str_sanads.Substring(0, str_sanads.Length - 2) & ")"
    End Function

    ''' <summary>
    ''' Ctrl+Delete acts as the row-delete button, but only while that button is visible.
    ''' </summary>
    Private Sub grdNghdBnk_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdNghdBnk.KeyDown
        If e.Control And e.KeyCode = Keys.Delete And Me.btnRowDel.Visible Then
            btnRowDel_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Steps to the record before the current one. dbo.GetPCheckOLD takes kind and the typed
    ''' number, or txtNo.Tag when the box is blank, and returns the number to show. Nothing happens
    ''' when both are blank.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        If txtNo.Text = "" And txtNo.Tag = "" Then Exit Sub
        If txtNo.Text = "" Then txtNo.Text = txtNo.Tag
        Dim cmd As SqlCommand = New SqlCommand("select dbo.GetPCheckOLD(" & kind & ",@No)", DBYear)
        cmd.Parameters.AddWithValue("@No", txtNo.Text)
        Dim Reader As SqlDataReader = cmd.ExecuteReader
        Dim No As Integer
        Try
            ' The reader is closed as soon as the number is read, so it does not stay open on
            ' DBYear while the record is switched. A SqlConnection without MARS allows only one
            ' open reader at a time.
            Reader.Read()
            No = Reader.Item(0)
            Reader.Close()
            ' Before leaving an editable record, its hold is released. An existing record (P_No
            ' not -1) leaves edit mode. A new unsaved one (P_No -1) gives back its reserved number
            ' under the key "PCheck" & SetCode(kind, 2). Nothing is released while the grid is
            ' read-only.
            If P_No <> -1 And Not grdNghdBnk.ReadOnly Then
                ExitFromEditPayment()
            ElseIf P_No = -1 And Not grdNghdBnk.ReadOnly Then
                ExitFromReserv("PCheck" & Functions.SetCode(kind, 2), txtNo.Tag)
            End If
            ' The new record is loaded in view mode: inEdit is cleared before CopyPayment fills
            ' the form and EnableBtn sets the buttons from it.
            P_No = No
            inEdit = False
            CopyPayment(P_No)
            EnableBtn(Me.inEdit)
        Catch ex As Exception
            Reader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same as btnPreview_Click, but steps forward through dbo.GetPCheckNEW. The current record is
    ''' released and the new one loaded in the same order.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If txtNo.Text = "" And txtNo.Tag = "" Then Exit Sub
        If txtNo.Text = "" Then txtNo.Text = txtNo.Tag
        Dim cmd As SqlCommand = New SqlCommand("select dbo.GetPCheckNEW(" & kind & ",@No)", DBYear)
        cmd.Parameters.AddWithValue("@No", txtNo.Text)
        Dim Reader As SqlDataReader = cmd.ExecuteReader
        Dim No As Integer
        Try
            Reader.Read()
            No = Reader.Item(0)
            Reader.Close()
            If P_No <> -1 And Not grdNghdBnk.ReadOnly Then
                ExitFromEditPayment()
            ElseIf P_No = -1 And Not grdNghdBnk.ReadOnly Then
                ExitFromReserv("PCheck" & Functions.SetCode(kind, 2), txtNo.Tag)
            End If
            P_No = No
            inEdit = False
            CopyPayment(P_No)
            EnableBtn(Me.inEdit)
        Catch ex As Exception
            Reader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Adding needs the button to be enabled and visible and the user to hold U_ADD. Only then does
    ''' NewSanad start a blank record.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If Not btnNew.Enabled Or Not btnNew.Visible Then Exit Sub
        If Not sysAccess.U_ADD Then
            MessageBox.ShowMessage("کاربر گرامی ، شما مجوز افزودن ندارید", MessageBox.MessageDlgType.Information)
            Exit Sub
        End If
        NewSanad()
    End Sub

    ''' <summary>
    ''' When the typed number differs from txtNo.Tag and a record with that number exists, the edit
    ''' hold and the number reservation are both released and that record is loaded read-only.
    ''' Because of AndAlso, ExistPayment runs only when the first two tests pass. If the number does
    ''' not exist and the form holds a new record (P_No -1), only the reservation is given back and
    ''' the typed text stays in the box.
    ''' </summary>
    Private Sub txtNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNo.Leave
        If txtNo.Text <> txtNo.Tag And P_No >= -1 AndAlso ExistPayment(txtNo.Text) Then
            ExitFromEditPayment()
            ExitFromReserv("PCheck" & Functions.SetCode(kind, 2), txtNo.Tag)
            inEdit = False
            ' The typed text is converted implicitly to the numeric P_No. ExistPayment has just
            ' confirmed a row with that number and kind.
            P_No = txtNo.Text
            CopyPayment(P_No)
            EnableBtn(False)
        ElseIf txtNo.Text <> txtNo.Tag And P_No = -1 Then
            ExitFromReserv("PCheck" & Functions.SetCode(kind, 2), txtNo.Tag)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when qrPC_M has a row with this number and the form's kind, and that row's
    ''' first column converts to True. An empty number returns False without a query. When no row
    ''' exists, reading rdr(0) throws, the exception is swallowed and the result is False.
    ''' </summary>
    Public Function ExistPayment(ByVal no As String) As Boolean
        Dim rdr As SqlDataReader = Nothing
        If no = "" Then Return False
        Dim s As String = "select * from qrPC_M where PCheck_M_No = @No" & _
                       " AND PCheck_M_Kind =" & kind
        Dim cmd As SqlCommand = New SqlCommand(s, DBYear)
        cmd.Parameters.AddWithValue("@No", no)
        Try
            rdr = cmd.ExecuteReader
            rdr.Read()
            If rdr(0) Then
                Return True
            End If
        Catch ex As Exception
        Finally
            ' Runs on every path, including the early Return True, so the reader is closed before
            ' the function returns.
            If rdr IsNot Nothing Then rdr.Close()
        End Try
        Return False
    End Function


    ''' <summary>
    ''' Keeps the window caption equal to the header label, which btnSave_Click rewrites after each
    ''' save.
    ''' </summary>
    Private Sub lblTitle_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.TextChanged
        Me.Text = lblTitle.Text
    End Sub

    ''' <summary>
    ''' A non-Nothing indxRpt means a report load is already under way, so a second click is ignored
    ''' until OpenReport clears it. Users without U_List get a message instead.
    ''' </summary>
    Public Overrides Sub btnPrint_Click()
        If Not Me.btnPrintEnabled Then Exit Sub
        If indxRpt IsNot Nothing Then Exit Sub
        If Not sysAccess.U_List Then
            MessageBox.ShowMessage("کاربر گرامی ، شما مجوز مشاهده گزارشات را ندارید", MessageBox.MessageDlgType.Information)
            Exit Sub
        End If

        ' The loading caption depends on mformName. Ashkhas, PCheckM and every other value each
        ' get their own text, matching the caption OpenReport gives the viewer.
        indxRpt = frmMain.StartLoadReport(IIf(Me.mformName = frmName.Ashkhas, _
                                                "نقدی", IIf(Me.mformName = frmName.PCheckM, _
                                                    "نقدی بانکی حقوق", "نقدی بازیافت")))


        OpenReport()
    End Sub

    ''' <summary>
    ''' Fills rptCbnEnteghal from the vw_rptCbnEnteghal rows for the current P_No and kind, sets its
    ''' parameters, ends the loading notice and shows the viewer modally. One ParameterDiscreteValue
    ''' and one ParameterValues are reused for every parameter. Values is cleared before each Add,
    ''' so each ApplyCurrentValues receives exactly one value. On any error the loading notice is
    ''' still ended and indxRpt reset, so printing can be started again.
    ''' </summary>
    Public Sub OpenReport()
        Try

            Dim ds As New DataSet
            Dim rpt As New rptCbnEnteghal
            Dim Values As New ParameterValues
            Dim pvalue As New ParameterDiscreteValue
            Dim da As New SqlDataAdapter("select * from vw_rptCbnEnteghal where No=" & P_No & " and Kind=" & kind, DBYear)

            da.Fill(ds)
            rpt.Database.Tables(0).SetDataSource(ds.Tables(0))

            ' Values is still empty here, so the first parameter needs no Clear.
            pvalue.Value = P_No
            Values.Add(pvalue)
            rpt.DataDefinition.ParameterFields("No").ApplyCurrentValues(Values)

            pvalue.Value = txtDate.Text
            Values.Clear()
            Values.Add(pvalue)
            rpt.DataDefinition.ParameterFields("Date").ApplyCurrentValues(Values)

            pvalue.Value = KindVahed.K_Float
            Values.Clear()
            Values.Add(pvalue)
            rpt.DataDefinition.ParameterFields("Company").ApplyCurrentValues(Values)

            pvalue.Value = txtMarkaz.Text
            Values.Clear()
            Values.Add(pvalue)
            rpt.DataDefinition.ParameterFields("Markaz").ApplyCurrentValues(Values)

            ' For Ashkhas the printed title differs from the caption chosen for the viewer and the
            ' loading notice. The other two cases match.
            pvalue.Value = IIf(Me.mformName = frmName.Ashkhas, "کارت", IIf(Me.mformName = frmName.PCheckM, "نقدی بانکی حقوق", "نقدی بازیافت"))
            Values.Clear()
            Values.Add(pvalue)
            rpt.DataDefinition.ParameterFields("Title").ApplyCurrentValues(Values)


            pvalue.Value = colCodeName1.HeaderText
            Values.Clear()
            Values.Add(pvalue)
            rpt.DataDefinition.ParameterFields("colCode1").ApplyCurrentValues(Values)

            pvalue.Value = colCodeName2.HeaderText
            Values.Clear()
            Values.Add(pvalue)
            rpt.DataDefinition.ParameterFields("colCode2").ApplyCurrentValues(Values)

            ' The message field joins two optional parts. The first is the date from GetDate
            ' converted by clsDate.ShToMi, added when PRINT_DATE is set. The second is three
            ' spaces and clsGeneralModule.DateTime(), added when MESSAGE_B or PRINT_DATE is set.
            ' With neither flag the field is empty. IIf evaluates both branches, so GetDate runs
            ' even when its result is dropped.
            pvalue.Value = IIf(Prn_Msg.rowStr("PRINT_DATE"), clsDate.ShToMi(GetDate()), "") & IIf(Prn_Msg.rowStr("MESSAGE_B") Or Prn_Msg.rowStr("PRINT_DATE"), "   " & clsGeneralModule.DateTime(), "")
            Values.Clear()
            Values.Add(pvalue)
            rpt.DataDefinition.ParameterFields("fild_msg").ApplyCurrentValues(Values)

            pvalue.Value = IIf(Prn_Msg.rowCbn("COMPANY"), sysLogin.CompanyName, "")
            Values.Clear()
            Values.Add(pvalue)
            rpt.DataDefinition.ParameterFields("fild_company").ApplyCurrentValues(Values)

            ' The footer and header definitions fall back to a single space, not an empty string,
            ' when their flag is off.
            If Prn_Msg.rowCbn("DEFINE_B") Then
                pvalue.Value = Prn_Msg.rowCbn("DEFINE_B_TEXT")
            Else
                pvalue.Value = " "
            End If
            Values.Clear()
            Values.Add(pvalue)
            rpt.DataDefinition.ParameterFields("defin_b").ApplyCurrentValues(Values)

            If Prn_Msg.rowCbn("DEFINE_H") Then
                pvalue.Value = Prn_Msg.rowCbn("DEFINE_H_TEXT")
            Else
                pvalue.Value = " "
            End If
            Values.Clear()
            Values.Add(pvalue)
            rpt.DataDefinition.ParameterFields("defin_h").ApplyCurrentValues(Values)

            Dim frm As sysViewReport = New sysViewReport("")
            frm.CrView.ReportSource = rpt
            frm.Text = IIf(Me.mformName = frmName.Ashkhas, _
                           "نقدی", IIf(Me.mformName = frmName.PCheckM, _
                                       "نقدی بانکی حقوق", "نقدی بازیافت"))

            ' The loading notice ends before ShowDialog, which blocks until the viewer closes.
            ' After that the form and the report are disposed.
            frmMain.EndLoadReport(indxRpt)
            indxRpt = Nothing

            frm.ShowDialog()
            frm.Dispose()
            frm = Nothing
            rpt.Dispose()
        Catch ex As Exception
            frmMain.EndLoadReport(indxRpt)
            indxRpt = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical)
        End Try
        ' Cleared on both the success and the failure path.
        newThread = Nothing
    End Sub

    ''' <summary>
    ''' Writes the combo's SelectedIndex, -1 when nothing is selected, into KindC of the table row
    ''' at the grid's current row index. Grid rows must therefore line up with dtNghdBnk rows.
    ''' </summary>
    Private Sub cmbKindC_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbKindC.Leave
        dtNghdBnk.Rows(grdNghdBnk.CurrentRowIndex).Item("KindC") = cmbKindC.SelectedIndex
    End Sub
    ''' <summary>
    ''' Makes btnSanad blink by switching its scheme on each tick, with timer_color tracking which
    ''' scheme is shown. The interval is set to 700 ms from the first tick on.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        Timer2.Interval = 700
        If timer_color Then
            btnSanad.SchemeColor = Component_Library.MaskButton.Scheme.Office2003
            timer_color = False
        Else
            btnSanad.SchemeColor = Component_Library.MaskButton.Scheme.Office2003_2
            timer_color = True
        End If
    End Sub


    Private Sub grpTitle_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grpTitle.Enter

    End Sub

    Private Sub grdNghdBnk_Navigate(ByVal sender As System.Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles grdNghdBnk.Navigate

    End Sub

    ''' <summary>
    ''' Form modes. btnSave_Click passes Show (0) to EnableBtn after a save.
    ''' </summary>
    Private Enum FormStatus As Integer
        Show = 0
        [New] = 1
        Edit = 2
    End Enum

    ''' <summary>
    ''' mformName holds one of these values. Ashkhas, Hesabha and PCheckM each choose different
    ''' captions or voucher descriptions in different places. Only PCheckM swaps debit and credit
    ''' when btnSanad_Click exports the voucher.
    ''' </summary>
    Public Enum frmName As Integer
        Ashkhas = 0
        Hesabha = 1
        PCheckM = 2
        Recycle = 3
    End Enum
End Class
End Namespace
