' Loads rows from the year database into a grid and lets the user add, edit, delete, search,
' filter and open a report for the current row. SetData runs on Load: it points the adapter and
' delete command at DBYear, fills dsHdr, and binds the grid through the DataView dv, whose
' CurrencyManager cm moves the selection during searches. cmbField picks both the search box mask
' and the view's sort column, and searches match on that sort column. h tracks how far F3 or
' btnSearch has stepped through rows sharing the searched key. Add and delete reload the list
' through btnRefresh_Click.
Namespace الماس
Public Class accChecksShow
    Inherits clsForm

    Private dsHdr As New DataSet
    Private dv As New DataView
    Private cm As CurrencyManager
    ''' <summary>
    ''' Offset of the selected match among view rows with the same key: txtValue_TextChanged resets
    ''' it to 0 on a hit and btnSearch_Click advances it.
    ''' </summary>
    Private h As Integer

    Private Sub SetData()
        cmdDelCheck.Connection = DBYear

        sdaHdr.SelectCommand.Connection = DBYear

        ' The fill must come first because dsHdr.Tables(0) exists only after the adapter has
        ' filled the DataSet once.
        btnRefresh_Click()

        dv.Table = dsHdr.Tables(0)
        grdHdr.DataSource = dv
        ' The grid applies its table style only when the style's MappingName equals the bound
        ' table's name.
        grdHdr.TableStyles(0).MappingName = dsHdr.Tables(0).TableName

        ' cm is taken from the view, so Position counts rows in the view's sorted and filtered
        ' order, the same order that dv.Find returns.
        cm = Me.BindingContext(dv)

    End Sub

    Private Sub accSanadsShow_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        grdHdr.Tip = Tip

        SetData()

        ' Setting the index raises cmbField_SelectedIndexChanged, which sets dv.Sort to nSanadNo;
        ' setting cmdStatus then runs RefreshFilter and clears the row filter.
        cmbField.SelectedIndex = 0
        cmdStatus.SelectedIndex = 0

        Me.btnPrintEnabled = False
        Me.btnRefreshEnabled = True
        Me.WindowState = FormWindowState.Maximized
        Me.Cursor = Cursors.Default

    End Sub
    Public Overrides Sub btnRefresh_Click()
        ' Clearing first makes the reload replace the held rows instead of adding the fetched rows
        ' to them.
        dsHdr.Clear()
        sdaHdr.Fill(dsHdr)
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If Not sysAccess.U_ADD Then
            Class_Library.MessageBox.ShowMessage("شما اجازه اضافه کردن رکورد جدید را ندارید", Class_Library.MessageBox.MessageDlgType.Information)
            Exit Sub
        End If

        ' The list reloads only when the dialog closes with OK.
        Dim frm As New مالی.accCheck(False)
        frm.ShowDialog()
        If frm.DialogResult = DialogResult.OK Then
            btnRefresh_Click()
        End If

        frm.Dispose()
    End Sub
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If dsHdr.Tables(0).Rows.Count = 0 Then Exit Sub
        If Not sysAccess.U_Edit Then
            Class_Library.MessageBox.ShowMessage("شما اجازه ویرایش این رکورد را ندارید", Class_Library.MessageBox.MessageDlgType.Information)
            Exit Sub
        End If

        Dim frm As New مالی.accCheck(False)

        With frm
            ' The first column of the current grid row identifies the record passed to the dialog;
            ' the list is not reloaded after it closes.
            .txtCheck.Text = grdHdr.CurrentItem(0)
            .ShowDialog()
            If .DialogResult = DialogResult.OK Then
            End If
            .Dispose()
        End With
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        If dsHdr.Tables(0).Rows.Count = 0 Then Exit Sub
        If Not sysAccess.U_Del Then
            Class_Library.MessageBox.ShowMessage("شما اجازه حذف سند را ندارید", Class_Library.MessageBox.MessageDlgType.Information)
            Exit Sub
        End If


        Dim curSanad As Long
        ' The first grid column is read as the number bound to @nSanadNo for the delete.
        curSanad = CLng(grdHdr.CurrentItem(0))


        ' Only an OK answer to the confirmation runs the delete.
        Select Case Class_Library.MessageBox.ShowMessage(Question_DelSanad(curSanad), Class_Library.MessageBox.MessageDlgType.Question)
            Case DialogResult.OK
                Try
                    cmdDelCheck.Parameters("@nSanadNo").Value = curSanad
                    cmdDelCheck.ExecuteNonQuery()

                    btnRefresh_Click()
                Catch ex As SqlClient.SqlException
                    Dim t As String
                    Select Case ex.Number
                        ' For SQL Server error 547, the message is searched for constraint names
                        ' to say which table still refers to the record. An unmatched name shows a
                        ' general message at once and leaves t empty, so the message below is
                        ' skipped.
                        Case 547 'The DELETE statement conflicted with the REFERENCE constraint
                            t = ""
                            If ex.Message.LastIndexOf("NAME_Tan06") > 0 Then
                                t = "کد اين رکورد در جدول تراز مفهومی مورد استفاده قرار گرفته است"
                            ElseIf ex.Message.LastIndexOf("NAME_Tan03") > 0 Or ex.Message.LastIndexOf("NAME_Tan04") > 0 Then
                                t = "کد اين رکورد در جدول معين حسابها مورد استفاده قرار گرفته است"
                            ElseIf ex.Message.LastIndexOf("NAME_Tan05") > 0 Then
                                t = "کد اين رکورد در جدول کل حسابها مورد استفاده قرار گرفته است"
                            Else
                                Class_Library.MessageBox.ShowMessage("این رکورد در سیستم مورد استفاده قرار گرفته است", Class_Library.MessageBox.MessageDlgType.Information)
                            End If

                            If t <> "" Then Class_Library.MessageBox.ShowMessage("در " & t & " قابل پاک شدن نمی باشد", Class_Library.MessageBox.MessageDlgType.Information)

                        Case Else
                            ' Any other SQL error is shown as its number followed by its text.
                            Class_Library.MessageBox.ShowMessage(ex.Number & ex.Message, Class_Library.MessageBox.MessageDlgType.Information)
                    End Select
                End Try
        End Select

    End Sub

    Private Sub accCheckShow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Insert adds, Ctrl+Enter edits, Ctrl+Delete deletes, F5 reloads and F3 steps to the next
        ' match; the handlers ignore sender and e, so Nothing is passed.
        If e.KeyCode = Keys.Insert Then
            btnAdd_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.Enter Then
            btnEdit_Click(Nothing, Nothing)
        ElseIf e.Control And e.KeyCode = Keys.Delete Then
            btnDelete_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F5 Then
            btnRefresh_Click()
        ElseIf e.KeyCode = Keys.F3 Then
            btnSearch_Click(Nothing, Nothing)
        End If


    End Sub

    Public Overrides Sub btnHelp_Click()
        Help.ShowHelp(Me, HelpURL, HelpLook)
    End Sub

    Private Sub grdHdr_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdHdr.DoubleClick
        btnEdit_Click(Nothing, Nothing)
    End Sub

    Private Sub cmbField_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbField.SelectedIndexChanged

        ' Each choice sets the view's sort column, because dv.Find and dv.FindRows search only on
        ' the sort key. The date choice fills the box with the same empty template that the search
        ' handlers skip.
        Select Case cmbField.SelectedIndex
            Case 0
                txtValue.MaskType = Component_Library.MaskTextBox.Type.Integer
                txtValue.Text = ""
                dv.Sort = "nSanadNo"
            Case 1
                txtValue.MaskType = Component_Library.MaskTextBox.Type.Date
                txtValue.Text = "13  /  /    "
                dv.Sort = "cSanadDate"
            Case 2
                txtValue.MaskType = Component_Library.MaskTextBox.Type.Normal
                txtValue.Text = ""
                dv.Sort = "cAccNameE"
        End Select


    End Sub

    Private Sub txtValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged

        ' An empty box or an untouched date template means there is nothing to search for.
        If txtValue.Text = "" Or txtValue.Text = "13  /  /    " Then Exit Sub

        Dim curSort As String = dv.Sort
        Dim dr() As DataRow

        Dim t As String = txtValue.Text
        If cmbField.SelectedIndex = 1 Then
            ' For dates the text is cut at the first space, so "1390/05/1 " becomes "1390/05/1";
            ' text with no space is kept whole.
            t = t.Substring(0, CInt(IIf(InStr(t, " ") <> 0, InStr(t, " "), t.Length + 1) - 1))
        End If

        Try
            With dv.Table
                ' The whole table is searched on the current sort column with the typed value
                ' quoted.
                dr = .Select(curSort & " = '" & t & "'")

                If dr.Length > 0 Then
                    grdHdr.UnSelect(grdHdr.CurrentRowIndex)
                    ' dv.Find gives the view index of the first row holding the found key, so the
                    ' first equal row is selected and h starts at 0.
                    cm.Position = dv.Find(dr(0)(curSort))
                    grdHdr.Select(cm.Position)
                    h = 0
                End If
            End With
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        If txtValue.Text = "" Or txtValue.Text = "13  /  /    " Then Exit Sub
        Dim curSort As String = dv.Sort
        Dim dr() As DataRow

        Dim t As String = txtValue.Text
        If cmbField.SelectedIndex = 1 Then
            t = t.Substring(0, CInt(IIf(InStr(t, " ") <> 0, InStr(t, " "), t.Length + 1) - 1))
        End If

        With dv.Table
            dr = .Select(curSort & " = '" & t & "'")

            ' FindRows counts the view rows with this key. With three equal rows starting at view
            ' index 7, repeated searches select 8, then 9, then stop, because when h is 2, h + 1 <
            ' 3 is false.
            If dr.Length > 0 AndAlso h + 1 < dv.FindRows(dr(0)(curSort)).Length Then
                h = h + 1

                grdHdr.UnSelect(grdHdr.CurrentRowIndex)
                ' Rows with equal keys are adjacent in the sorted view, so the first index of the
                ' key plus h gives the h-th of them.
                cm.Position = dv.Find(dr(h)(curSort)) + h
                grdHdr.Select(cm.Position)
            End If
        End With

    End Sub

    Private Sub btnMisCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMisCheck.Click
        If dsHdr.Tables(0).Rows.Count = 0 Then Exit Sub

        With frmMain
            ' A new report form is created on each click and shown as an MDI child, seeded with
            ' the current row's first column.
            .rptMisCheck = New مدیریت.misCheck
            .rptMisCheck.MdiParent = frmMain
            .rptMisCheck.cmbCheck.Text = grdHdr.CurrentItem(0)
            .rptMisCheck.Show()
        End With

    End Sub
    Private Sub cmdStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStatus.SelectedIndexChanged
        RefreshFilter()
    End Sub
    Private Sub RefreshFilter()
        If dv Is Nothing Then Return

        ' Index 1 or 2 applies the FilterYear or FilterYear2 expression to the view; any other
        ' index shows all rows.
        If cmdStatus.SelectedIndex = 1 Then
            dv.RowFilter = FilterYear
        ElseIf cmdStatus.SelectedIndex = 2 Then
            dv.RowFilter = FilterYear2
        Else
            dv.RowFilter = ""
        End If
    End Sub


End Class
End Namespace
