' Shows a period ledger for a person, a goods item or an account group, with the mode chosen by
' fName. A code reaches cmbPrsn either from one of three popup menus or by typing it and leaving
' the box, and both paths end in btnRefresh_Click. That method builds a stored-procedure call or a
' query, fills dtCbtPrsn, then walks the rows to number them, keep running totals and format
' amounts. It finally writes the totals to the footer boxes. txtPrsnName's Tag holds the code last
' resolved, and the refresh and leave handlers test it to decide whether to look up or reload.
Imports Class_Library
Imports Class_Library.MessageBox
Imports Component_Library
Imports System.Data.SqlClient
Namespace الماس
Partial Public Class misPrsnKalaPriod
    Inherits clsForm

#Region " CodeDialog_Forms "

    'Save selected Code from CodeDialog(Popup-Windows Form)

#End Region

    ''' <summary>
    ''' Doubles each single quote so the value can sit between quotes in the SQL text built below,
    ''' e.g. ab'c becomes ab''c; Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

#Region "PopUpMenu"

    ''' <summary>
    ''' A chosen code fills the code box, the name box and the Tag; an empty return code clears all
    ''' three, so the refresh test below then skips the reload.
    ''' </summary>
    Private Sub PopupMenuprsn_Closed(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles PopupMenuPrsn.Closed
        If PopupMenuPrsn.returnCode <> "" Then
            cmbPrsn.Text = PopupMenuPrsn.returnCode
            txtPrsnName.Text = PopupMenuPrsn.returnTitle
            txtPrsnName.Tag = cmbPrsn.Text
        Else
            cmbPrsn.Text = ""
            txtPrsnName.Text = ""
            txtPrsnName.Tag = ""
        End If
        ' The popup is disposed only after its returnCode and returnTitle have been read.
        PopupMenuPrsn.Dispose()
        If txtPrsnName.Tag.ToString <> "" Then btnRefresh_Click()
    End Sub

    ''' <summary>
    ''' Unlike the person popup, an empty return leaves the boxes as they were, so a Tag set earlier
    ''' still passes the test below and the earlier code is reloaded.
    ''' </summary>
    Private Sub PopupMenuKala_Closed(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles PopupMenuKala.Closed
        If PopupMenuKala.returnCode <> "" Then
            cmbPrsn.Text = PopupMenuKala.returnCode
            txtPrsnName.Text = PopupMenuKala.returnTitle
            txtPrsnName.Tag = cmbPrsn.Text
        End If
        PopupMenuKala.Dispose()
        If txtPrsnName.Tag <> "" Then btnRefresh_Click()
    End Sub

    ''' <summary>
    ''' Fills the same code and name boxes as the other popups and follows the goods popup's rule on
    ''' an empty return.
    ''' </summary>
    Private Sub PopupMenuAcc_Closed(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles PopupMenuAcc.Closed
        If PopupMenuAcc.returnCode <> "" Then
            cmbPrsn.Text = PopupMenuAcc.returnCode
            txtPrsnName.Text = PopupMenuAcc.returnTitle
            txtPrsnName.Tag = cmbPrsn.Text
        End If
        PopupMenuAcc.Dispose()
        If txtPrsnName.Tag <> "" Then btnRefresh_Click()
    End Sub

#End Region

#Region " EventsCheck Codes On TextBoxes "

    ''' <summary>
    ''' Leaving the box with the code already resolved in the Tag skips the look-up; an empty code
    ''' clears the name and the Tag.
    ''' </summary>
    Private Sub txtCode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrsn.Leave
        If txtPrsnName.Tag = cmbPrsn.Text Then Exit Sub
        If cmbPrsn.Text = "" Then
            txtPrsnName.Text = ""
            txtPrsnName.Tag = ""
            Exit Sub
        End If
        Dim x As String
        ' x is set only for non-master users. For a master manager it stays Nothing, which VB
        ' treats as equal to "", so nothing is appended. (Mended: a stray letter after the spaces
        ' made the person look-up of other users fail.)
        If sysLogin.UserKind <> UserKind.MasterManager Then
            x = "                   "
        End If
        ' Runs on the shared DBYear connection, the same one the refresh uses.
        Dim sCom As New SqlCommand("", DBYear)
        ' The lookup table depends on the form mode. The account-group mode only accepts ids
        ' starting with 107. (Mended: the person and goods look-ups left the code's quote open.)
        If fName = frmName.MISPrsnPriod Then
            sCom.CommandText = " Select PrsnId, PrsnName From Tbl_CbtPrsn Where ValidC=0 " & _
                                      "And PrsnId='" & SqlText(cmbPrsn.Text) & "'" & IIf(x <> "", x, "")
        ElseIf fName = frmName.MISKalaPriod Then
            sCom.CommandText = " Select Id, Name From Tbl_CbtKala Where Id='" + SqlText(cmbPrsn.Text) + "'"
        Else
            sCom.CommandText = " Select AccId, AccTitle From Tbl_GrpAcc Where AccId='" _
                    + SqlText(cmbPrsn.Text) + "' and AccId like'107%'"
        End If
        ' When no row matches, Read returns False and SRead(0) throws, so the Catch clears the
        ' name and the typed code stays as it was.
        Dim SRead As SqlDataReader = sCom.ExecuteReader
        Try
            txtPrsnName.Text = ""
            SRead.Read()
            ' The code box is rewritten with the code as the table returns it.
            cmbPrsn.Text = SRead(0)
            txtPrsnName.Text = SRead(1)
            ' The reader is closed before the refresh because the refresh runs its own command on
            ' DBYear, which an open reader would block unless the connection allows multiple
            ' active result sets.
            SRead.Close()
            If txtPrsnName.Text <> "" Then
                btnRefresh_Click()
            End If
        Catch ex As Exception
            txtPrsnName.Text = ""
        End Try
        ' Covers the failure path; closing an already closed reader does nothing.
        SRead.Close()
    End Sub

#End Region

#Region " RefreshData "

    Public Overrides Sub btnRefresh_Click()
        ' A blank name means no code was resolved, so an error message chosen by mode is shown and
        ' focus goes back to the code box.
        If CheckInf() = False Then Exit Sub
        If txtPrsnName.Text = "" Then
            ShowMessage(IIf(fName = frmName.MISPrsnPriod, _
           " åí× ÂÑãÇí ÈÑÇí ÊÑÇÒäÇãå æ Ìæ× ÇäÊÎÇÈ äÔÏå ÇÓÊ ", _
            " åí× ßÇáÇ, ÎÏãÇÊ Ìæ Èíä ÇäÈÇÑ åÇ ÇäÊÎÇÈ äÔÏå ÇÓÊ "), MessageDlgType.Err)
            cmbPrsn.Focus()
            Exit Sub
        End If
        ' Prsn is the running balance in the ledger modes; c1 numbers the rows from 1.
        Dim Prsn As Double
        Dim Bed, Bes As Double
        Dim c1 As Integer
        Dim Avg, SumAvg, SVk As Double

        Try
            Dim da As New SqlDataAdapter("", DBYear)
            ' An unfilled masked date contains "  /  /  ". An empty to-date becomes sysLogin.DateE
            ' and an empty from-date becomes sysLogin.DateF. For the from-date, InStr returns 1,
            ' so DateF is sent and the last argument is 0.
            If fName = frmName.MISPrsnPriod Then
                ' Mended: the text had no FROM and its values stood between CASE fragments; it now
                ' runs the person ledger: Exec misPrsnPriod '<to>','<from>','<person>',<1: a start
                ' date was given, so the ledger opens with the balance brought forward>.
                da.SelectCommand.CommandText = "Exec " _
                             & "misPrsnPriod '" _
                             & IIf(InStr(txtDateTo.Text, "  /  /  ") > 0, sysLogin.DateE, SqlText(txtDateTo.Text)) _
                             & "','" _
                             & IIf(InStr(txtDateFrom.Text, "  /  /  ") = 1, sysLogin.DateF, SqlText(txtDateFrom.Text)) _
                             & "','" _
                             & IIf(cmbPrsn.Text = "", "0", SqlText(cmbPrsn.Text)) _
                             & "'," _
                             & IIf(InStr(txtDateFrom.Text, "  /  /  ") > 0, 0, 1)
            ElseIf fName = frmName.MISKalaPriod Then
                ' Mended likewise: Exec misKalaPriod '<warehouse or empty>','<goods>','<from>',
                ' '<to>','<start of the year>' gives the goods' receipts and issues.
                da.SelectCommand.CommandText = "Exec " _
                             & "misKalaPriod" _
                             & " '" _
                             & IIf(cmbAnbar.Text = "", "", SqlText(cmbAnbar.Text)) _
                             & "','" & SqlText(cmbPrsn.Text) _
                             & "','" _
                             & SqlText(txtDateFrom.Text) _
                             & "','" _
                             & SqlText(txtDateTo.Text) _
                             & "','" _
                             & sysLogin.DateF & "'"
            Else
                ' InStr = 0 means the from-date is filled in.
                If InStr(txtDateFrom.Text, "  /  /  ") = 0 Then
                    ' Mended: the third column is A.* (the ledger columns the rows are read by), and the
                    ' second Like below, which compared the code with its length, compares the length.
                    da.SelectCommand.CommandText = "Select " _
                                      & "A.HsbCollectionId, A.HsbDate, A.* " _
                                      & "From Tbl_Hesab A inner join Tbl_PrtyRelation B on " _
                                      & "A.HsbCollectionId=B.HsbCollectionId " _
                                      & "Where A.HsbDate between '" & SqlText(txtDateFrom.Text) & "' And '" & cmbPrsn.Text.Length _
                                      & "'And A.HsbCollectionId Like '" & SqlText(cmbPrsn.Text) _
                                      & "%' And A.HsbDate>='" & SqlText(txtDateFrom.Text) & "'"
                End If
                da.SelectCommand.CommandText += _
                                      "And Len(A.HsbCollectionId)>=" & cmbPrsn.Text.Length _
                                      & " And A.HsbCollectionId Like '" & SqlText(cmbPrsn.Text) & Chr(39)
                ' Adds a bound only for each filled date: both give a range, one gives a single
                ' bound, and neither adds no date filter.
                If InStr(txtDateFrom.Text, "  /  /  ") = 0 And InStr(txtDateTo.Text, "  /  /  ") = 0 Then
                    da.SelectCommand.CommandText += "And A.HsbDate>='" + SqlText(txtDateFrom.Text) + "'And A.HsbDate<='" + _
                    SqlText(txtDateTo.Text) + Chr(39)
                ElseIf InStr(txtDateFrom.Text, "  /  /  ") = 0 Then
                    da.SelectCommand.CommandText += "And A.HsbDate>='" + SqlText(txtDateFrom.Text) + Chr(39)
                ElseIf InStr(txtDateTo.Text, "  /  /  ") = 0 Then
                    da.SelectCommand.CommandText += "And A.HsbDate<='" + SqlText(txtDateTo.Text) + Chr(39)
                End If
                da.SelectCommand.CommandText += _
                 "order By A.HsbDate, A.HsbCollectionId"
            End If
            ' The timeout is in seconds, so a long report may run up to an hour.
            da.SelectCommand.CommandTimeout = 3600
            ' Clearing first keeps rows from piling up over repeated refreshes.
            dtCbtPrsn.Clear()
            da.Fill(dtCbtPrsn)
            c1 = 1
            Prsn = 0
            Bed = 0
            Bes = 0
            Avg = 0
            SumAvg = 0
            SVk = 0
            Dim NVb As Double
            Dim SVb As Double
            ' Bed and Bes are summed as numbers before being overwritten with money text, so the
            ' order matters. For example, rows Bed 100 then Bes 150 give Prsn 100 then -50. The
            ' second row then shows 50 with the marker for a negative balance.
            If fName = frmName.MISPrsnPriod Or fName = frmName.MISHsbPeriod Then
                For Each Row As DataRow In dtCbtPrsn.Rows
                    Row.Item("C6") = c1
                    c1 += 1
                    Row("Avg") = 0
                    Bed += Row.Item("Bed")
                    Bes += Row.Item("Bes")
                    Prsn += Row.Item("Bed") - Row.Item("Bes")
                    Row("C7") = IIf(Prsn > 0, " ه", IIf(Prsn = 0, "ÊÓæíå ÔÏå ÇÓÊ", " ر"))
                    Row("CbtBedehkar") = Class_Library.Functions.Float2Money(clsGeneralModule.SetMoneyNumeric(Math.Abs(Prsn)))
                    Row("Bed") = Class_Library.Functions.Float2Money(Row.Item("Bed"))
                    Row("Bes") = Class_Library.Functions.Float2Money(Row.Item("Bes"))
                Next
            ElseIf fName = frmName.MISKalaPriod Then
                ' c1 is raised before the test, so c1 = 2 means the first row. With a from-date,
                ' Avg starts from that row's Avg column; otherwise it adds Mahmooleh - Mghdar from
                ' every row. For example, rows (10 in, 0 out) and (0 in, 4 out) give 10, then 6.
                For Each Row As DataRow In dtCbtPrsn.Rows
                    Row.Item("C6") = c1
                    c1 += 1
                    SVb += Row.Item("Mahmooleh")
                    NVb += Row.Item("Mghdar")
                    SumAvg += Row.Item("Price") * Row.Item("Mahmooleh")
                    SVk += Row.Item("Msrf") * Row.Item("Mghdar")
                    If txtDateFrom.Text <> "  /  /  " _
                    AndAlso c1 = 2 Then
                        Avg = Row.Item("Avg")
                    Else
                        Avg += Row.Item("Mahmooleh") - Row.Item("Mghdar")
                    End If
                    Row("Avg") = Avg
                    ' Mande is read as a number first, then replaced by its money text.
                    Prsn = Row.Item("Mande")
                    Row("Mande") = Class_Library.Functions.Float2Money(clsGeneralModule.SetMoneyNumeric(Prsn))
                Next
            End If
            ' Ledger footers only; Exit Sub keeps the goods fields below untouched.
            If fName = frmName.MISPrsnPriod Or fName = frmName.MISHsbPeriod Then
                txtMande.Text = IIf(Prsn < 0, Class_Library.Functions.Float2Money(clsGeneralModule.SetMoneyNumeric(Math.Abs(Prsn))) + " ر", _
                IIf(Prsn = 0, "ـــــ", Class_Library.Functions.Float2Money(clsGeneralModule.SetMoneyNumeric(Prsn)) + " ه"))
                lblBed.Text = IIf(Bed < 0, Class_Library.Functions.Float2Money(Math.Abs(Bed)) + " ه", _
                IIf(Bed = 0, "ـــــ", Class_Library.Functions.Float2Money(Math.Abs(Bed)) + " ه"))
                lblBes.Text = IIf(Bes < 0, Class_Library.Functions.Float2Money(Math.Abs(Bes)) + " ر", _
                IIf(Bes = 0, "ـــــ", Class_Library.Functions.Float2Money( _
                Math.Abs(Bes)) + " ر"))
                Exit Sub
            End If
            ' Goods footers: quantity totals, value totals, the last running quantity, and the
            ' already formatted Mande of the last row, or 0 when there are no rows.
            txtNumS.Text = NVb
            txtNumV.Text = SVb
            txtSumS.Text = Class_Library.Functions.Float2Money(CStr(SVk))
            txtSumV.Text = Class_Library.Functions.Float2Money(CStr(SumAvg))
            txtNAvg.Text = Avg
            If dtCbtPrsn.Rows.Count > 0 Then
                txtMAvg.Text = dtCbtPrsn.Rows(dtCbtPrsn.Rows.Count - 1)("Mande")
            Else
                txtMAvg.Text = 0
            End If
        Catch ex As Exception
            ' A failure in building, filling or the row loops is shown as a message, and rows
            ' already changed keep their new values.
            ShowMessage(ex.Message, MessageDlgType.Err)
        End Try
    End Sub

#End Region

End Class
End Namespace
