' Reports each person-account group's debit and credit totals over an optional group range and
' date range, and lets the grid drill down from a group to the persons in it. On load,
' SetDataTable builds a two-table DataSet joined by a relation and binds the grid to it.
' btnRefresh_Click then fills both tables from the database, numbers and formats the rows, and
' shows the overall balance. grdGrpHsb_DataSourceChanged runs whenever the grid switches between
' the group view and a group's persons, and updates the balance box and buttons to match. The
' search handlers and the double-click report work only in the persons view and use the currency
' manager kept in cm.
Imports System.ComponentModel
Imports Class_Library.Functions

Namespace الماس
Public Class misGrpHsbPrsn
    Inherits clsForm
    Dim disabledBackBrush As Brush                  'back color of the disabled
    Dim currentRowBackBrush As Brush                'back color of the current 
    ''' <summary>
    ''' Net balance of all groups (debits minus credits), summed by btnRefresh_Click and shown again
    ''' whenever the grid returns to the group view.
    ''' </summary>
    Dim Mande As Int64 = 0
    Dim dtGrpPrsn As New DataTable("daryaft")
    Dim dtPrsn As New DataTable("pardakht")
    Dim myDataSet As New DataSet("myDs")
    ''' <summary>
    ''' Currency manager the search handlers reposition; it is replaced each time the grid opens a
    ''' group's persons.
    ''' </summary>
    Dim cm As CurrencyManager
    Dim I As Integer
    Dim nEndNum As Integer
    ''' <summary>
    ''' Declared WithEvents so that the Closed handlers below can copy the picked group code into
    ''' the range boxes.
    ''' </summary>
    Private WithEvents PopupMenuGrp1 As dlgAccMenuCode
    Private WithEvents PopupMenuGrp2 As dlgAccMenuCode


    ''' <summary>
    ''' Must run before any refresh, because the table styles, the relation and the grid binding all
    ''' depend on these exact table and column names.
    ''' </summary>
    Private Sub SetDataTable()
        dtGrpPrsn.Columns.Add("ردیف")
        dtGrpPrsn.Columns.Add("کد")
        dtGrpPrsn.Columns.Add("نام")
        dtGrpPrsn.Columns.Add("جمع بدهکار")
        dtGrpPrsn.Columns.Add("جمع بستانکار")
        dtGrpPrsn.Columns.Add("وضع")
        dtGrpPrsn.Columns.Add("مانده")

        ' The persons query's first column is an unnamed '' literal, which the adapter names
        ' Column1, so Fill lands it in this column; the other names must match that query's
        ' aliases.
        dtPrsn.Columns.Add("Column1")
        dtPrsn.Columns.Add("group1")
        dtPrsn.Columns.Add("Code")
        dtPrsn.Columns.Add("Name")
        dtPrsn.Columns.Add("bed")
        dtPrsn.Columns.Add("bes")
        dtPrsn.Columns.Add("tash")
        dtPrsn.Columns.Add("mande")
        myDataSet.Tables.Add(dtGrpPrsn)
        myDataSet.Tables.Add(dtPrsn)
        Dim myDataRelation As DataRelation
        ' Parent group code to each person's group1; the grid reaches the persons through this
        ' relation's name as the member "daryaft.pardahtdaryaft". By default the relation also
        ' puts a unique constraint on the group code.
        myDataRelation = New DataRelation("pardahtdaryaft", dtGrpPrsn.Columns("کد"), dtPrsn.Columns("group1"))
        myDataSet.Relations.Add(myDataRelation)

        grdGrpHsb.TableStyles(0).MappingName = dtGrpPrsn.TableName
        grdGrpHsb.TableStyles(1).MappingName = dtPrsn.TableName
        Dim pdc As PropertyDescriptorCollection
        pdc = Me.BindingContext(myDataSet).GetItemProperties
        grdGrpHsb.SetDataBinding(Me.myDataSet, myDataSet.Tables(0).TableName)
        MyBase.btnRefreshEnabled = True
        ' The search handlers move the Position of the grid's manager of a group's accounts, which
        ' replaces this one in cm once the grid shows them (grdGrpHsb_DataSourceChanged).
        cm = CType(Me.BindingContext(dtPrsn), CurrencyManager)
    End Sub

    Private Sub strlistPrsnPeriod_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.WindowState = FormWindowState.Maximized
        grdGrpHsb.Tip = Tip
        SetDataTable()

    End Sub
    Private Sub strlistPrsnGardani_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbFGrp.KeyDown, txtFGrp.KeyDown
        ' F2 in either start-group box moves focus straight to the grid.
        If e.KeyCode = Keys.F2 Then
            grdGrpHsb.Focus()
        End If
    End Sub
    Private Sub txtCode_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFGrp.DropDown
        ' A new picker dialog opens on every drop-down and is disposed in PopupMenuGrp1_Closed.
        PopupMenuGrp1 = New dlgAccMenuCode(dlgAccMenuCode.BankName.GrpMoshtari, "", 2, sender)
    End Sub
    Private Sub txtToGrp_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbToGrp.DropDown
        PopupMenuGrp2 = New dlgAccMenuCode(dlgAccMenuCode.BankName.GrpMoshtari, "", 2, sender)
    End Sub

    Private Sub PopupMenuGrp1_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenuGrp1.Closed
        ' An empty returnCode means nothing was picked, so the boxes keep their current values.
        If PopupMenuGrp1.returnCode <> "" Then
            cmbFGrp.Text = PopupMenuGrp1.returnCode
            txtFGrp.Text = PopupMenuGrp1.returnTitle
            ' Setting the Tag to the picked code lets txtCode_Leave see that the name is already
            ' known and skip the database lookup.
            txtFGrp.Tag = cmbFGrp.Text
            cmbToGrp.Focus()
        End If
        PopupMenuGrp1.Dispose()
    End Sub
    Private Sub PopupMenuGrp2_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles PopupMenuGrp2.Closed
        If PopupMenuGrp2.returnCode <> "" Then
            cmbToGrp.Text = PopupMenuGrp2.returnCode
            txtToGrp.Text = PopupMenuGrp2.returnTitle
            txtToGrp.Tag = cmbFGrp.Text
            txtDateFrom.Focus()
        End If
        PopupMenuGrp2.Dispose()
    End Sub

    Private Sub txtCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbFGrp.Leave
        If cmbFGrp.Text = "" Then
            txtFGrp.Text = ""
            txtFGrp.Tag = ""
            Exit Sub
        End If
        ' The Tag equals the code only right after a picker choice, so a typed code always reaches
        ' the lookup below.
        If txtFGrp.Tag = cmbFGrp.Text Then Exit Sub
        Dim cmmTemp As New SqlClient.SqlCommand("", DBYear)
        cmmTemp.CommandText = "select code,name from accGroupPrsn where code=@code"
        cmmTemp.Parameters.AddWithValue("@code", cmbFGrp.Text)
        Dim drTemp As SqlClient.SqlDataReader = cmmTemp.ExecuteReader
        Try
            txtFGrp.Text = ""
            ' If no group has this code, reading drTemp(0) throws and the Catch clears the name,
            ' leaving the typed code in place.
            drTemp.Read()
            cmbFGrp.Text = drTemp(0)
            txtFGrp.Text = drTemp(1)
            ' Clearing the Tag means the next Leave looks the code up again.
            txtFGrp.Tag = ""
            drTemp.Close()
        Catch
            txtFGrp.Text = ""
        End Try
        drTemp.Close()
    End Sub

    Private Sub txtCodeT_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbToGrp.Leave
        If cmbToGrp.Text = "" Then
            txtToGrp.Text = ""
            txtToGrp.Tag = ""
            Exit Sub
        End If
        If txtToGrp.Tag = cmbToGrp.Text Then Exit Sub
        Dim cmmTemp As New SqlClient.SqlCommand("", DBYear)
        cmmTemp.CommandText = "select code,name from accGroupPrsn where code=@code"
        cmmTemp.Parameters.AddWithValue("@code", cmbToGrp.Text)
        Dim drTemp As SqlClient.SqlDataReader = cmmTemp.ExecuteReader
        Try
            txtToGrp.Text = ""
            ' Same steps as txtCode_Leave, for the end of the group range.
            drTemp.Read()
            cmbToGrp.Text = drTemp(0)
            txtToGrp.Text = drTemp(1)
            txtToGrp.Tag = ""
            drTemp.Close()
        Catch
            txtToGrp.Text = ""
        End Try
        drTemp.Close()
    End Sub

    Public Overrides Sub btnRefresh_Click()
        Cursor = Cursors.WaitCursor               'Change cursor to hourglass type
        ' Each filter appends "... and ", and the 1=1 seed keeps the string valid while filters
        ' are added. With no filters the whole clause is dropped; otherwise the last four
        ' characters ("and ") are cut.
        Dim strWhere As String = "where 1=1 and "
        ' The groups from @FGrp to @ToGrp (mended: each was compared with "=", which kept no group
        ' when the two differ).
        If txtFGrp.Text <> "" Then strWhere += "accPrsn.group1>=@FGrp and accPrsn.code is not null and "
        If txtToGrp.Text <> "" Then strWhere += "accPrsn.group1<=@ToGrp and accPrsn.code is not null and "
        ' An underscore means the masked date box is still partly empty, so that date is left out
        ' of the filter.
        If InStr(txtDateFrom.Text, "_") = 0 AndAlso txtDateFrom.Text <> "" Then strWhere += "accTafzil.datey>=@DateFrom and accPrsn.code is not null and "
        If InStr(txtDateTo.Text, "_") = 0 AndAlso txtDateTo.Text <> "" Then strWhere += "accTafzil.datey<=@DateTo and accPrsn.code is not null and "
        ' Example: with only a start group set, the clause ends "...accPrsn.code is not null "
        ' after the trim. With nothing set, strWhere is "", and the right outer join then lists
        ' every group, including groups with no postings, with zero sums.
        If strWhere = "where 1=1 and " Then strWhere = "" Else strWhere = strWhere.Substring(0, strWhere.Length - 4)

        Try
            ' All four parameters are always added; the query uses only the ones that strWhere
            ' names.
            Dim dtpAdp As New SqlClient.SqlDataAdapter("", DBYear)
            dtpAdp.SelectCommand.Parameters.AddWithValue("@FGrp", cmbFGrp.Text)
            dtpAdp.SelectCommand.Parameters.AddWithValue("@ToGrp", cmbToGrp.Text)
            dtpAdp.SelectCommand.Parameters.AddWithValue("@DateFrom", txtDateFrom.Text)
            dtpAdp.SelectCommand.Parameters.AddWithValue("@DateTo", txtDateTo.Text)
            dtpAdp.SelectCommand.CommandText = "SELECT '' as [ردیف],  accGroupPrsn.Code as [کد], accGroupPrsn.name as [نام] , sum(isnull(bed,0)) as [جمع بدهکار],sum(isnull(bes,0)) as [جمع بستانکار],'' as [وضع] ,0 as [مانده] " & _
                                        "FROM accTafzil INNER JOIN accPrsn ON accTafzil.prsnDistMoeen = accPrsn.code RIGHT OUTER JOIN accGroupPrsn ON accPrsn.group1 = accGroupPrsn.code " & _
                                        strWhere & " group by accGroupPrsn.code,accgroupprsn.name order by accgroupprsn.code"
            ' Child rows are cleared before parent rows, and the parent table is filled first,
            ' because the relation made in SetDataTable ties every group1 value to a parent "کد".
            ' A group's persons are closed first («بستن جزئیات»): the grid paints the group row it
            ' came from above them, which the clearing removes.
            If Me.grdGrpHsb.DataMember.ToString = "daryaft.pardahtdaryaft" Then grdGrpHsb.NavigateBack()
            dtPrsn.Clear()
            dtGrpPrsn.Clear()
            ' The dtGrpPrsn columns are untyped (String), so the sums arrive as text; the loops
            ' below subtract them through Visual Basic's late-bound conversion.
            dtpAdp.Fill(dtGrpPrsn)
            ' Same filter, grouped by person. The persons come back in descending code order.
            dtpAdp.SelectCommand.CommandText = "select '', accPrsn.group1, accPrsn.Code,accPrsn.name,sum(isnull(bed,0)) as bed,sum(isnull(bes,0)) as bes,''  as tash,0 as mande " & _
                                        " FROM accTafzil INNER JOIN accPrsn ON accTafzil.prsnDistMoeen = accPrsn.code " & _
                                        strWhere & " group by accPrsn.group1,accPrsn.code,accPrsn.name order by accPrsn.code desc"
            dtpAdp.Fill(dtPrsn)

            Dim K As Integer = 1
            Dim dr As DataRow
            Dim TotalBed As Int64 = 0
            Mande = 0
            ' Status and balance must be worked out before the two sums are overwritten with
            ' formatted text. Example: debit 500 and credit 200 give a difference of 300, so the
            ' status is " بد" and the balance is 300; equal sums give "صفر".
            For Each dr In dtGrpPrsn.Rows
                dr("ردیف") = K
                K += 1
                Mande += dr("جمع بدهکار") - dr("جمع بستانکار")
                dr("وضع") = IIf(dr("جمع بدهکار") - dr("جمع بستانکار") > 0, " بد", IIf(dr("جمع بدهکار") - dr("جمع بستانکار") = 0, "صفر", " بس"))
                dr("مانده") = Float2Money(Math.Abs(SetMoneyNumeric(dr("جمع بدهکار") - dr("جمع بستانکار"))))
                dr("جمع بدهکار") = Float2Money(dr("جمع بدهکار"))
                dr("جمع بستانکار") = Float2Money(dr("جمع بستانکار"))
            Next
            K = 1
            ' The same numbering and formatting for each person row, using that table's column
            ' names.
            For Each dr In dtPrsn.Rows
                dr("Column1") = K
                K += 1
                dr("tash") = IIf(dr("bed") - dr("bes") > 0, " بد", IIf(dr("bed") - dr("bes") = 0, "صفر", " بس"))
                dr("mande") = Float2Money(Math.Abs(SetMoneyNumeric(dr("bed") - dr("bes"))))
                dr("bed") = Float2Money(dr("bed"))
                dr("bes") = Float2Money(dr("bes"))
            Next
            ' A negative total is shown as its absolute value followed by " بس", a positive one
            ' followed by " بد", and zero as a blank.
            txtMande.Text = IIf(Mande < 0, Float2Money(Str(Mande * -1)) & " بس", IIf(Mande = 0, " ", Float2Money(Mande) & " بد"))
        Catch EX As Exception
            Class_Library.MessageBox.ShowMessage(EX.Message, Class_Library.MessageBox.MessageDlgType.Information)
        End Try


        Cursor = Cursors.Default
    End Sub

    Private Sub grdGrpHsb_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrpHsb.DataSourceChanged
        ' The grid shows a group's persons under the member "daryaft.pardahtdaryaft" (the group
        ' table, then the relation). (Mended here and below: the member was compared with
        ' "patdaryaft1", which the grid never has.)
        ' Mono's grid reads a table style's relations (the link from a group to its persons) only
        ' when the style is named while the grid shows its table, and cannot move to a table whose
        ' style is named before: the groups' style is named again after each binding, the persons'
        ' style once the grid shows them.
        If Me.grdGrpHsb.DataMember.ToString = "daryaft.pardahtdaryaft" Then
            grdGrpHsb.TableStyles(1).MappingName = dtPrsn.TableName
            ' From here on the search handlers move this manager, which lists only the persons of
            ' the group that was opened.
            cm = CType(Me.BindingContext(myDataSet, grdGrpHsb.DataMember), CurrencyManager)

            grdGrpHsb.SetColumnSize = Component_Library.DataGridControl.SetSizeType.RowHightSet1
            ' Narrows the grid by one pixel; the group-view branch widens it again when there are
            ' group rows.
            grdGrpHsb.Width -= 1
            Dim drr As DataRow
            Dim ToteBed As Int64
            ' Sums the still-formatted bed and bes values of persons whose code begins with the
            ' code of the group row at CurrentRowIndex, converting each one back with Money2Float.
            For Each drr In dtPrsn.Select("code like '" & dtGrpPrsn.Rows(grdGrpHsb.CurrentRowIndex).Item("کد") & "%'")
                ToteBed += Money2Float(drr("bed")) - Money2Float(drr("bes"))
            Next
            txtMande.Text = IIf(ToteBed < 0, Float2Money(Str(ToteBed * -1)) & " بس", IIf(ToteBed = 0, " ", Float2Money(ToteBed) & " بد"))
            ' In the persons view, btnOK closes the details: its click runs a refresh, which first
            ' navigates back to the groups.
            btnOK.Text = "بستن جزئیات"
            ' Shown only in the persons view, because the report it opens needs a person row.
            btnOKPrsn.Visible = True

        Else
            If grdGrpHsb.DataMember = dtGrpPrsn.TableName Then
                grdGrpHsb.TableStyles(1).MappingName = ""
                grdGrpHsb.TableStyles(0).MappingName = ""
                grdGrpHsb.TableStyles(0).MappingName = dtGrpPrsn.TableName
            End If
            grdGrpHsb.SetColumnSize = Component_Library.DataGridControl.SetSizeType.UnChanged
            If dtGrpPrsn.Rows.Count > 0 Then grdGrpHsb.Width += 1
            ' Back in the group view, the balance box again shows the all-groups total that the
            ' last refresh stored in Mande.
            txtMande.Text = IIf(Mande < 0, Float2Money(Str(Mande * -1)) & " بس", IIf(Mande = 0, " ", Float2Money(Mande) & " بد"))
            btnOK.Text = "نمایش خلاصه  گروه های حسابداری"
            btnOKPrsn.Visible = False
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        btnRefresh_Click()
    End Sub
    Private Sub grdGrpHsb_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdGrpHsb.DoubleClick
        ' Ignored in the group view. Only one report form is kept on frmMain; if it already
        ' exists, it is activated and strTemp is not passed to it again.
        If Me.grdGrpHsb.DataMember.ToString = "daryaft.pardahtdaryaft" Then
            With frmMain
                Dim strTemp As String = grdGrpHsb.CurrentItem(1)
                If .rptMISPeriodPerson Is Nothing Then
                    .rptMISPeriodPerson = New misPrsnKalaPriod(misPrsnKalaPriod.frmName.MISPrsnPriod, strTemp)
                    .rptMISPeriodPerson.MdiParent = frmMain
                    .rptMISPeriodPerson.Show()
                Else
                    .rptMISPeriodPerson.Activate()
                End If
            End With
        End If
    End Sub
    Private Sub btnOKPrsn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOKPrsn.Click
        ' Reuses the double-click path; both arguments are Nothing because that handler reads only
        ' the grid's state.
        grdGrpHsb_DoubleClick(Nothing, Nothing)
    End Sub
    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Searching applies only while the grid shows a group's persons, since cm lists those
        ' rows.
        If Me.grdGrpHsb.DataMember.ToString <> "daryaft.pardahtdaryaft" Then Exit Sub
        If txtSearch.Text = "" Then Exit Sub
        Dim Search As String

        Dim NumSearch As Integer
        Try
            ' Text that converts to an Integer (for example "123") searches the Code column; any
            ' other text, such as "Ali", makes the conversion throw, and the Name column is
            ' searched instead.
            NumSearch = txtSearch.Text
            Search = "Code"
        Catch ex As Exception
            Search = "Name"
        End Try

        Dim FindString1 As String
        Dim FindString2 As String
        Dim drs() As System.Data.DataRow
        Try
            ' The view is sorted on the searched column so that Find below can look up the matched
            ' value in it.
            CType(cm.List, DataView).Sort = Search
            FindString1 = Search & " like '" & txtSearch.Text & "%'"
            FindString2 = Search & " like '%" & txtSearch.Text & "%'"
            FindString1 += IIf(cmbFGrp.Text = "", "", " and group1=" & cmbFGrp.Text)
            FindString1 += IIf(cmbToGrp.Text = "", "", " and group1=" & cmbToGrp.Text)
            FindString2 += IIf(cmbFGrp.Text = "", "", " and group1=" & cmbFGrp.Text)
            FindString2 += IIf(cmbToGrp.Text = "", "", " and group1=" & cmbToGrp.Text)
            With dtPrsn
                ' Checked (and enabled) matches from the start of the value; otherwise the text
                ' may appear anywhere in it.
                If chkInText.Checked AndAlso chkInText.Enabled Then
                    drs = .DefaultView.Table.Select(FindString1)
                Else
                    drs = .DefaultView.Table.Select(FindString2)
                End If
                If drs.Length > 0 Then
                    grdGrpHsb.UnSelect(grdGrpHsb.CurrentRowIndex)
                    ' The rows are selected from the whole persons table, but Find looks the first
                    ' match's value up in the view cm lists, and the grid selects the resulting
                    ' position.
                    cm.Position = CType(cm.List, DataView).Find(drs(0)(Search))
                    grdGrpHsb.Select(cm.Position)
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Runs the same steps as txtSearch_TextChanged, on demand from the button.
        If Me.grdGrpHsb.DataMember.ToString <> "daryaft.pardahtdaryaft" Then Exit Sub
        If txtSearch.Text = "" Then Exit Sub
        Dim Search As String

        Dim NumSearch As Integer
        Try
            NumSearch = txtSearch.Text
            Search = "Code"
        Catch ex As Exception
            Search = "Name"
        End Try

        Dim FindString1 As String
        Dim FindString2 As String
        Dim drs() As System.Data.DataRow
        Try
            CType(cm.List, DataView).Sort = Search
            FindString1 = Search & " like '" & txtSearch.Text & "%'"
            FindString2 = Search & " like '%" & txtSearch.Text & "%'"
            FindString1 += IIf(cmbFGrp.Text = "", "", " and group1=" & cmbFGrp.Text)
            FindString1 += IIf(cmbToGrp.Text = "", "", " and group1=" & cmbToGrp.Text)
            FindString2 += IIf(cmbFGrp.Text = "", "", " and group1=" & cmbFGrp.Text)
            FindString2 += IIf(cmbToGrp.Text = "", "", " and group1=" & cmbToGrp.Text)
            With dtPrsn
                If chkInText.Checked AndAlso chkInText.Enabled Then
                    drs = .DefaultView.Table.Select(FindString1)
                Else
                    drs = .DefaultView.Table.Select(FindString2)
                End If
                If drs.Length > 0 Then
                    grdGrpHsb.UnSelect(grdGrpHsb.CurrentRowIndex)
                    cm.Position = CType(cm.List, DataView).Find(drs(0)(Search))
                    grdGrpHsb.Select(cm.Position)
                End If
            End With
        Catch ex As Exception

        End Try

    End Sub

    Private Sub chkInText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInText.CheckedChanged
        I = 0
    End Sub

    Private Sub grdGrpHsb_Navigate(ByVal sender As Object, ByVal ne As System.Windows.Forms.NavigateEventArgs) Handles grdGrpHsb.Navigate
    End Sub

    Private Sub txtDateFrom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDateFrom.Load

    End Sub

    Private Sub lblTitle_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblTitle.Click

    End Sub
End Class
End Namespace
