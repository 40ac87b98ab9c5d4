' Shows a trial balance per person: the filters chosen on the form build a query against
' dbo.fnTrazPrsnAna, and the summed debit and credit per code fill a read-only grid with totals.
' SetDataTable must run before LoadDataTable, because it creates the columns and binds the view to
' the grid. Load does this after prefilling the warehouse and site when only one active record of
' each exists. The shared adapter sda keeps the last query and its parameters, and OpenReport
' refills a Crystal report from it. Code fields open lookup popups on drop-down and are checked
' against the database on leave, while Enter moves focus through the filters.
Option Strict Off
Option Explicit On

Imports Class_Library
Imports System.Data.SqlClient
Imports System.Threading

Namespace الماس
Public Class misTarazPrsn
    Inherits clsForm
    ''' <summary>
    ''' The designer binds the title shadow setting (tShadow) to this property of the form, which
    ''' the base form (clsForm) lacks; the form keeps the value.
    ''' </summary>
    Public Property Shadow As Color
    ''' <summary>
    ''' Its TableName also serves as the grid style's MappingName in SetDataTable.
    ''' </summary>
    Dim dtTrzPrsn As DataTable = New DataTable(رشته_تراز_آزمایشی)
    Dim dvTrzPrsn As New DataView

    Dim cm As CurrencyManager
    ''' <summary>
    ''' Holds the command text and parameters built by LoadDataTable; OpenReport reuses them
    ''' unchanged, so the report reflects the most recent query.
    ''' </summary>
    Dim sda As New System.Data.SqlClient.SqlDataAdapter("", clsGeneralModule.DBYear)
    ''' <summary>
    ''' Non-Nothing while a report is loading; btnPrint_Click refuses a second request then, and
    ''' OpenReport resets it on both success and failure.
    ''' </summary>
    Dim indxRpt As ToolStripItem = Nothing
    Dim newThread As Thread

    ''' <summary>
    ''' Each drop-down replaces the field with a new dialog, and WithEvents rebinds the Closed
    ''' handler to that instance.
    ''' </summary>
    Private WithEvents PopupMenuPrsn As dlgAccMenuCode
    Private WithEvents PopupMenuMarkaz As dlgAccMenuCode
    Private WithEvents PopupMenuAnbar As dlgAccMenuCode

    Private Sub misTarazPrsn_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.WindowState = FormWindowState.Maximized
        Me.grdCbtPrsn.Tip = Tip
        CheckForAnbarCount()
        CheckForMarkazCount()
        ' Index 0 makes final vouchers the default status filter.
        cmbKindSanad.SelectedIndex = 0
        ' The grid is bound here, after the single-record prefills, so the columns exist before
        ' any query runs.
        SetDataTable()
    End Sub
    Private Sub SetDataTable()
        With dtTrzPrsn
            ' Columns added by name alone are String-typed, so filled numbers are stored as text
            ' and the later arithmetic relies on Option Strict Off conversions.
            .Columns.Add("Radif")
            .Columns.Add(رشته_کد)
            .Columns.Add("Name")
            .Columns.Add("Bed")
            .Columns.Add("Bes")
            .Columns.Add("Mande")
            .Columns.Add("IsBed")
        End With
        dvTrzPrsn.Table = dtTrzPrsn
        ' The view forbids adding and deleting rows, so the grid only displays query results.
        dvTrzPrsn.AllowDelete = False
        dvTrzPrsn.AllowNew = False
        grdCbtPrsn.DataSource = dvTrzPrsn
        ' The table style applies only when its MappingName equals the bound table's name.
        grdCbtPrsn.TableStyles(0).MappingName = dvTrzPrsn.Table.TableName
        grdCbtPrsn.SetColumnSize = 0

        ' cm tracks the current row of the view through the form's binding context.
        cm = CType(Me.BindingContext.Item(dvTrzPrsn), CurrencyManager)
    End Sub
    Private Sub LoadDataTable()
        Dim oRow As DataRow
        Dim mandeHamed As Int64 = 0
        Dim BesTotalSum As Int64 = 0
        Dim BedTotalSum As Int64 = 0
        Dim radif As Integer = 1
        Try
            ' Each chosen filter appends a clause ending in "AND "; for example, person 101 with
            ' index 0 gives "Where  حساب_تفضیلی=@Prsn AND  قطعیت=1 AND " before the trailing text
            ' is trimmed.
            Dim varWhere As String = "Where  "
            ' Parameters from the previous run are cleared so that only those of the current
            ' filters are sent.
            sda.SelectCommand.Parameters.Clear()
            If cmbPrsn.Text <> "" Then
                varWhere = varWhere & "حساب_تفضیلی=@Prsn AND "
                sda.SelectCommand.Parameters.AddWithValue("@Prsn", cmbPrsn.Text)
            End If
            If cmbMarkaz.Text <> "" Then
                varWhere = varWhere & "مکان_عملیات=@Markaz AND "
                sda.SelectCommand.Parameters.AddWithValue("@Markaz", cmbMarkaz.Text)
            End If
            ' Date text containing a slash is not used as a filter; only slash-free, non-empty
            ' text bounds the range.
            If InStr(txtDateFrom.Text, "/") = 0 AndAlso txtDateFrom.Text <> "" Then
                varWhere = varWhere & "تاریخ>=@DateFrom AND "
                sda.SelectCommand.Parameters.AddWithValue("@DateFrom", txtDateFrom.Text)
            End If
            If InStr(txtDateTo.Text, "/") = 0 AndAlso txtDateTo.Text <> "" Then
                varWhere = varWhere & "تاریخ<=@DateTo AND "
                sda.SelectCommand.Parameters.AddWithValue("@DateTo", txtDateTo.Text)
            End If
            If cmbAnbar.Text <> "" Then sda.SelectCommand.Parameters.AddWithValue("@Anbar", cmbAnbar.Text)
            ' Index 0 ("قطعی") keeps final vouchers, 1 ("غیر قطعی") temporary ones, and 2 ("همه موارد")
            ' adds no status filter. (Mended: index 2 kept the final ones and index 0 all.)
            If cmbKindSanad.SelectedIndex = 1 Then varWhere = varWhere & " قطعیت=0 AND "
            If cmbKindSanad.SelectedIndex = 0 Then varWhere = varWhere & " قطعیت=1 AND "
            ' An unchanged prefix means no filter was added, so WHERE is dropped; otherwise the
            ' last four characters "AND " are cut, e.g. "Where  قطعیت=1 AND " becomes "Where
            ' قطعیت=1 ".
            If varWhere = "Where  " Then varWhere = "" Else varWhere = varWhere.Substring(0, varWhere.Length - 4)

            ' The optional @Anbar argument (null: every warehouse) is the function's one argument;
            ' the filter text follows the call, and the rows are summed per person. (Mended: the
            ' filter stood inside the parentheses and each movement was a row of its own.) The
            ' parameter names used here must match the ones added above.
            sda.SelectCommand.CommandText = "select code,Name,sum(Bed) Bed,sum(Bes) Bes From dbo.fnTrazPrsnAna(" & IIf(cmbAnbar.Text <> "", "@Anbar)", "null)") & varWhere & " group by code,Name ORDER BY code"
            ' Clear removes the old rows but keeps the columns, so repeated runs don't pile up
            ' results.
            dtTrzPrsn.Clear()
            sda.Fill(dtTrzPrsn)

            ' Each row gets a 1-based Radif; the totals and the balance are taken from the raw
            ' values before Bed and Bes are overwritten with formatted text.
            For Each oRow In dvTrzPrsn.Table.Rows
                oRow("Radif") = radif
                radif += 1
                BedTotalSum += oRow("Bed")
                BesTotalSum += oRow("Bes")
                mandeHamed += (oRow("Bed") - oRow("Bes"))
                ' Worked example: Bed 500 and Bes 700 give -200, so IsBed is بستانکار and Mande is
                ' formatted from the absolute value 200; equal sides are marked تراز.
                oRow("IsBed") = IIf(oRow("Bed") - oRow("Bes") > 0, " بدهکار", IIf(oRow("Bed") - oRow("Bes") = 0, " تراز", " بستانکار"))
                oRow("Mande") = Functions.Float2Money(CStr(Math.Abs(SetMoneyNumeric(CDbl(oRow("Bed") - oRow("Bes"))))))
                oRow("Bed") = Functions.Float2Money(oRow("Bed"))
                oRow("Bes") = Functions.Float2Money(oRow("Bes"))
            Next
            ' The net balance is shown with its side, so -300 shows 300 with بستانکار; a zero
            ' balance shows a single dot.
            txtMande.Text = IIf(mandeHamed < 0, Functions.Float2Money((Math.Abs(mandeHamed))) & " بستانکار", IIf(mandeHamed = 0, ".", Functions.Float2Money(mandeHamed) & " بدهکار"))
            lblBed.Text = IIf(BedTotalSum < 0, Functions.Float2Money(SetMoneyNumeric(Math.Abs(BedTotalSum))) & " بدهکار", IIf(BedTotalSum = 0, ".", Functions.Float2Money(SetMoneyNumeric(Math.Abs(BedTotalSum))) & " بدهکار"))
            lblBes.Text = IIf(BesTotalSum < 0, Functions.Float2Money(SetMoneyNumeric(Math.Abs(BesTotalSum))) & " بستانکار", IIf(BesTotalSum = 0, ".", Functions.Float2Money(SetMoneyNumeric(Math.Abs(BesTotalSum))) & " بستانکار"))
        Catch ex As Exception
            ' A failure while building, querying or converting shows the message and leaves the
            ' grid with whatever rows were filled so far.
            Class_Library.MessageBox.ShowMessage(ex.Message, Class_Library.MessageBox.MessageDlgType.ErrorDialog)
        End Try
    End Sub

    Private Sub txtCode_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrsn.DropDown
        ' Opens the person lookup bound to cmbPrsn; the chosen value arrives in
        ' PopupMenuPrsn_Closed.
        PopupMenuPrsn = New dlgAccMenuCode(dlgAccMenuCode.BankName.Moshtari, "", 2, cmbPrsn)
    End Sub
    Private Sub PopupMenuPrsn_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenuPrsn.Closed
        ' An empty returnCode means no choice was made, so the fields keep their values; the
        ' dialog is disposed either way.
        If PopupMenuPrsn.returnCode <> "" Then
            cmbPrsn.Text = PopupMenuPrsn.returnCode
            txtPrsn.Text = PopupMenuPrsn.returnTitle
            cmbAnbar.Focus()
        End If
        PopupMenuPrsn.Dispose()
    End Sub
    Private Sub txtCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrsn.Leave
        If cmbPrsn.Text = "" Then
            txtPrsn.Text = ""
        Else
            ' Confirms the typed code and fills in its name from V_AccPrsnM.
            Dim cmd1 As New SqlClient.SqlCommand("select code,name from V_AccPrsnM where code=@code", clsGeneralModule.DBYear)
            cmd1.Parameters.AddWithValue("@code", cmbPrsn.Text)
            Dim cr As SqlDataReader = cmd1.ExecuteReader()
            Try
                ' The title is cleared first; when no row matches, reading Item throws and the
                ' empty catch leaves the title blank while the typed code stays.
                txtPrsn.Text = ""
                cr.Read()
                cmbPrsn.Text = CStr(cr.Item(0))
                txtPrsn.Text = CStr(cr.Item(1))
            Catch

            End Try
            ' The reader is closed after the Try, so it closes whether or not the lookup
            ' succeeded.
            cr.Close()
        End If
    End Sub

    Private Sub cmbMarkaz_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMarkaz.DropDown
        PopupMenuMarkaz = New dlgAccMenuCode(dlgAccMenuCode.BankName.Markaz, "", 2, cmbMarkaz)
    End Sub
    Private Sub PopupMenuMarkaz_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenuMarkaz.Closed
        If PopupMenuMarkaz.returnCode <> "" Then
            txtMarkaz.Text = PopupMenuMarkaz.returnTitle
            cmbMarkaz.Text = PopupMenuMarkaz.returnCode
            cmbKindSanad.Focus()
        End If
        PopupMenuMarkaz.Dispose()
    End Sub
    Private Sub cmbMarkaz_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbMarkaz.Leave
        If cmbMarkaz.Text = "" Then
            txtMarkaz.Text = ""
        Else
            ' The lookup is by Code, as the popup and the filter take it. A missing or inactive
            ' record clears the title.
            Dim cmd1 As New SqlClient.SqlCommand("select Code,Name1 from Mehal where Code=@Code AND Is_Active=1", clsGeneralModule.DBBase)
            cmd1.Parameters.AddWithValue("@Code", cmbMarkaz.Text)
            Dim cr As SqlDataReader = cmd1.ExecuteReader()
            Try
                txtMarkaz.Text = ""
                cr.Read()
                cmbMarkaz.Text = CStr(cr.Item(0))
                txtMarkaz.Text = CStr(cr.Item(1))
            Catch
                txtMarkaz.Text = ""
            End Try
            cr.Close()
        End If
    End Sub

    Private Sub txtCodeK_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAnbar.DropDown
        PopupMenuAnbar = New dlgAccMenuCode(dlgAccMenuCode.BankName.Anbar, "", 2, cmbAnbar)
    End Sub
    Private Sub PopupMenu_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenuAnbar.Closed
        If PopupMenuAnbar.returnCode <> "" Then
            txtAnbar.Text = PopupMenuAnbar.returnTitle
            cmbAnbar.Text = PopupMenuAnbar.returnCode
            ' Focus moves on to the site field, continuing the entry order of person, warehouse,
            ' site and voucher kind.
            cmbMarkaz.Focus()
        End If
        PopupMenuAnbar.Dispose()
    End Sub
    Private Sub cmbAnbar_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAnbar.Leave
        If cmbAnbar.Text = "" Then
            txtAnbar.Text = ""
        Else
            ' A code is accepted only if it is an active account joined to Accounts_Descriptions
            ' by Kol, the same set that CheckForAnbarCount loads.
            Dim cmd1 As New SqlClient.SqlCommand("select Accounts_Profile.Code, Accounts_Profile.Name From Accounts_Profile Join Accounts_Descriptions On Accounts_Profile.Kol=Accounts_Descriptions.Kol where IsActive=1 AND Code=@Code", clsGeneralModule.DBYear)
            cmd1.Parameters.AddWithValue("@Code", cmbAnbar.Text)
            Dim cr As SqlDataReader = cmd1.ExecuteReader()
            Try
                ' cmbAnbar is cleared before the read, so an unknown code leaves both fields
                ' empty. (Mended: the code went to the title and the name to the code box.)
                cmbAnbar.Text = ""
                cr.Read()
                txtAnbar.Text = CStr(cr.Item(1))
                cmbAnbar.Text = CStr(cr.Item(0))
            Catch
                txtAnbar.Text = ""
                cmbAnbar.Text = ""
            End Try
            cr.Close()
        End If
    End Sub
    ''' <summary>
    ''' When exactly one active warehouse exists, it is prefilled so the filter needs no choice;
    ''' failures are ignored and the fields stay empty.
    ''' </summary>
    Private Sub CheckForAnbarCount()
        Dim SS As New SqlClient.SqlDataAdapter("Select Accounts_Profile.Code, Accounts_Profile.Name From Accounts_Profile Join Accounts_Descriptions On Accounts_Profile.Kol=Accounts_Descriptions.Kol where IsActive=1", clsGeneralModule.DBYear)
        Dim Dts As New DataSet
        Try
            SS.Fill(Dts)
            If Dts.Tables(0).Rows.Count = 1 Then
                cmbAnbar.Text = Dts.Tables(0).Rows(0).Item(0)
                txtAnbar.Text = Dts.Tables(0).Rows(0).Item(1)
            End If
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' The same rule applies to sites, read from Mehal in the base database.
    ''' </summary>
    Private Sub CheckForMarkazCount()
        Dim SS As New SqlClient.SqlDataAdapter("Select Code,Name1 From Mehal where Is_Active=1", clsGeneralModule.DBBase)
        Dim Dts As New DataSet
        Try
            SS.Fill(Dts)
            If Dts.Tables(0).Rows.Count = 1 Then
                cmbMarkaz.Text = CStr(Dts.Tables(0).Rows(0).Item(0))
                txtMarkaz.Text = CStr(Dts.Tables(0).Rows(0).Item(1))
            End If
        Catch

        End Try
    End Sub
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Call LoadDataTable()
    End Sub
    Private Sub sysMISPrsnPriod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Ctrl+Enter runs the query, as the OK button does.
        If e.Control And e.KeyCode = Keys.Enter Then
            btnOK_Click(Nothing, Nothing)
        End If
    End Sub
    Public Overrides Sub btnPrint_Click()
        ' Printing needs a filled grid, since the report refills the adapter with the command
        ' LoadDataTable left; with no rows, nothing happens.
        If btnPrintEnabled = False Or dvTrzPrsn.Table.DefaultView.Count = 0 Then Return
        If clsGeneralModule.sysAccess.U_List = False Then
            Class_Library.MessageBox.ShowMessage("شما مجوز مشاهده گزارش را ندارید.", Class_Library.MessageBox.MessageDlgType.ErrorDialog)
            Exit Sub
        End If
        ' A report that is still loading blocks a second one until OpenReport resets indxRpt.
        If Not indxRpt Is Nothing Then Exit Sub
        indxRpt = frmMain.StartLoadReport("گزارش تراز آزمایشی")
        Call OpenReport()
    End Sub
    Private Sub OpenReport()
        Try
            Dim ds As New DataSet
            ' Because it is filled from the shared adapter, the report gets the raw numeric Bed
            ' and Bes per code rather than the formatted grid text.
            Me.sda.Fill(ds)

            Dim crBank As New مالی.rptAccTarazPrsn
            crBank.Database.Tables(0).SetDataSource(ds.Tables(0))
            Dim pv As New CrystalDecisions.Shared.ParameterValues
            Dim pdv As New CrystalDecisions.Shared.ParameterDiscreteValue

            ' One ParameterDiscreteValue and one ParameterValues are reused: pv is cleared and
            ' refilled before each ApplyCurrentValues, and fields are addressed by index, so these
            ' indexes depend on the report's parameter order.
            pdv.Value = txtMarkaz.Text
            pv.Add(pdv)
            crBank.DataDefinition.ParameterFields.Item(4).ApplyCurrentValues(pv)
            pdv.Value = ""
            pv.Clear()
            pv.Add(pdv)
            crBank.DataDefinition.ParameterFields.Item(5).ApplyCurrentValues(pv)
            pdv.Value = ""
            pv.Clear()
            pv.Add(pdv)
            crBank.DataDefinition.ParameterFields.Item(6).ApplyCurrentValues(pv)
            pdv.Value = clsGeneralModule.KindVahed.K_Float
            pv.Clear()
            pv.Add(pdv)
            crBank.DataDefinition.ParameterFields.Item(1).ApplyCurrentValues(pv)
            pdv.Value = "تــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــــ  را  ز ما بــــــــــــــخـــــــــــــــــــــــــریـــد ..........!"
            pv.Clear()
            pv.Add(pdv)
            crBank.DataDefinition.ParameterFields.Item(9).ApplyCurrentValues(pv)
            ' The to-date reaches the report only under the same no-slash rule as the filter;
            ' otherwise a blank is sent.
            pdv.Value = IIf(InStr(txtDateTo.Text, "/") = 0, txtDateTo.Text, "")
            pv.Clear()
            pv.Add(pdv)
            crBank.DataDefinition.ParameterFields.Item(10).ApplyCurrentValues(pv)
            pdv.Value = Prn_Msg.rowStr(_msg_.ChapBaHead)
            pv.Clear()
            pv.Add(pdv)
            crBank.DataDefinition.ParameterFields.Item(8).ApplyCurrentValues(pv)
            ' The company name and the two signers are sent only when their print flags are set;
            ' otherwise blanks go in their place.
            pdv.Value = IIf(Prn_Msg.rowAcc(_acc_.Manager) = True, sysLogin.CompanyName, "")
            pv.Clear()
            pv.Add(pdv)
            crBank.DataDefinition.ParameterFields.Item(30).ApplyCurrentValues(pv)
            If Prn_Msg.rowAcc(_acc_.Signer1) = True Then
                pdv.Value = Prn_Msg.rowAcc(_acc_.Signer1V)
            Else
                pdv.Value = ""
            End If
            pv.Clear()
            pv.Add(pdv)
            crBank.DataDefinition.ParameterFields.Item(31).ApplyCurrentValues(pv)
            If Prn_Msg.rowAcc(_acc_.Signer2) = True Then
                pdv.Value = Prn_Msg.rowAcc(_acc_.Signer2V)
            Else
                pdv.Value = ""
            End If
            pv.Clear()
            pv.Add(pdv)
            crBank.DataDefinition.ParameterFields.Item(32).ApplyCurrentValues(pv)

            Dim x As New sysViewReport("")
            x.CrView.ReportSource = crBank
            x.Text = "گزارش تراز آزمایشی"

            ' The loading marker is ended before the modal viewer opens, so it doesn't stay active
            ' while the report is shown.
            frmMain.EndLoadReport(indxRpt)
            indxRpt = Nothing

            x.ShowDialog()
            x.Dispose()
            x = Nothing
            crBank.Dispose()
        Catch ex As Exception
            ' The marker is cleared on error too; otherwise btnPrint_Click would refuse every
            ' later print.
            frmMain.EndLoadReport(indxRpt)
            indxRpt = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error in Report:")
        End Try
        newThread = Nothing
    End Sub

    Private Sub grdCbtPrsn_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCbtPrsn.DoubleClick
        With frmMain
            If .rptMISPeriodPerson Is Nothing Then
                ' Column 1 of the current row is the code column, as ordered in SetDataTable.
                .rptMISPeriodPerson = New misPrsnKalaPriod(misPrsnKalaPriod.frmName.MISPrsnPriod, CStr(grdCbtPrsn.CurrentItem(1)))
                .rptMISPeriodPerson.MdiParent = frmMain
                .rptMISPeriodPerson.Show()
            Else
                ' An instance that is already open is only activated; it is not given the newly
                ' clicked code.
                .rptMISPeriodPerson.Activate()
            End If
        End With
    End Sub

    Private Sub cmbKindSanad_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbKindSanad.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves focus from voucher kind to from-date, then to to-date and on to the
            ' grid.
            txtDateFrom.Focus()
        End If
    End Sub

    Private Sub txtDateFrom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDateFrom.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDateTo.Focus()
        End If
    End Sub

    Private Sub txtDateTo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDateTo.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdCbtPrsn.Focus()
        End If
    End Sub

End Class
End Namespace
