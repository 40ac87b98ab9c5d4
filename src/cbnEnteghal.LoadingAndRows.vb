' Loads, builds and edits the rows of a transfer document held in dtNghdBnk, the table behind the
' grid grdNghdBnk. CopyPayment reads a stored header and its detail rows, fills account names
' through Title, then recomputes the sum, refreshes the current row and sets editability. NewSanad
' clears the table, takes the next number and adds a first empty row. EnableBtn and EnableForm
' switch the controls between show, new and edit states. Row add and delete keep column 0 as a
' 1-based row number and txtRadif as the row count.
Option Strict Off
Option Explicit On
Imports System.Data.SqlClient
Imports Class_Library
Namespace الماس
Partial Public Class cbnEnteghal
	Inherits clsForm

#Region " Windows Form Designer generated code "
#End Region
    ''' <summary>
    ''' Hides the document, spacer and new buttons first, so each branch only turns on what it
    ''' needs. In normal Show mode the document button appears only while txtSanad is empty. Recycle
    ''' mode also blocks navigation, preview and typing a number.
    ''' </summary>
    Private Sub EnableBtn(ByVal frmStatus As FormStatus)
        Me.btnSanad.Visible = False
        Me.lblSpace.Visible = False
        Me.btnNew.Visible = False
        Select Case frmStatus
            Case FormStatus.New, FormStatus.Edit
                Me.btnRowDel.Visible = True
                Me.btnRowNew.Visible = True
                Me.btnDelete.Visible = False
                Me.btnEdit.Visible = False
                Me.btnSave.Visible = True
                Me.btnPrintEnabled = False
            Case FormStatus.Show
                Me.btnRowDel.Visible = False
                Me.btnRowNew.Visible = False
                If mformName = frmName.Recycle Then
                    Me.btnDelete.Visible = False
                    Me.btnEdit.Visible = False
                    Me.btnSave.Visible = False
                    Me.btnPrintEnabled = False
                    Me.btnNew.Visible = False
                    Me.btnNext.Enabled = False
                    Me.btnPreview.Enabled = False
                    Me.txtNo.Enabled = False
                Else
                    Me.btnDelete.Visible = True
                    Me.btnEdit.Visible = True
                    Me.btnSave.Visible = False
                    Me.btnPrintEnabled = True
                    Me.btnNew.Visible = True
                    If Me.txtSanad.Text = "" Then
                        Me.btnSanad.Visible = True
                        Me.lblSpace.Visible = True
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' txtNo gets the opposite state to the other fields, so a number can be typed only while
    ''' browsing. txtMabD is changed only when the MabDAr setting is true; otherwise it keeps
    ''' whatever state it had.
    ''' </summary>
    Private Sub EnableForm(ByVal status As Boolean)
        Me.txtNo.Enabled = Not (status)
        Me.txtDate.Enabled = status
        Me.grdNghdBnk.ReadOnly = Not (status)
        Me.txtSharh.Enabled = status
        If CType(Prn_Msg.rowStr("MabDAr"), Boolean) Then
            Me.txtMabD.Enabled = status
        End If

    End Sub
    ''' <summary>
    ''' The no parameter is not read. The document is found by P_No and kind, or by R_No in Recycle
    ''' mode. The reader must be closed before the adapter runs, because both use the DBYear
    ''' connection.
    ''' </summary>
    Private Sub CopyPayment(ByVal no As Integer)
        Dim sqlCmd As SqlCommand
        ' In Recycle mode the header query is replaced, so the header fields are read from the
        ' first matching enteghal_d row.
        sqlCmd = New SqlCommand("select * from enteghal where Cod=" & P_No & " and Knd=" & kind, DBYear)
        If mformName = frmName.Recycle Then
            sqlCmd.CommandText = "select * from enteghal_d where no=" & R_No
        End If
        Dim R As SqlDataReader
        R = sqlCmd.ExecuteReader
        Dim rw As DataRow
        Dim SqlDA As SqlDataAdapter
        Try
            ' When no row is found, the method shows a message and returns before the grid, title
            ' or enabled state change.
            If Not R.Read Then
                MessageBox.ShowMessage("Ù…ÙˆØ±Ø¯ÛŒ ÛŒØ§ÙØª نشد", MessageBox.MessageDlgType.Information)
                R.Close()
                Exit Sub
            End If
            Me.txtNo.Text = R("no")
            Me.txtNo.Tag = Me.txtNo.Text
            Me.txtMarkaz.Text = R("MarkaxName").ToString
            Me.txtMarkaz.Tag = R("MarkaxCod").ToString
            ' A null SndCod becomes "", which EnableBtn treats as having no linked document and so
            ' shows the document button.
            Me.txtSanad.Text = IIf(R("SndCod") Is DBNull.Value, "", R("SndCod"))
            Me.txtDate.Text = R("Date")
            If mformName = frmName.Recycle Then
                ' Only in Recycle mode does the title come from Knd: 3 and 6 each get their own
                ' text, and any other kind gets the third.
                If R("Knd") = 3 Then
                    Me.lblTitle.Text = "انتقال بین اشخاص شماره " & Me.txtNo.Text
                ElseIf R("Knd") = 6 Then
                    Me.lblTitle.Text = "انتقال مرکز شماره " & Me.txtNo.Text
                Else
                    Me.lblTitle.Text = "انتقال بین حسابش شماره " & Me.txtNo.Text
                End If
            End If
            R.Close()

            Select Case mformName
                Case frmName.Ashkhas
                    If inEdit Then
                        Me.lblTitle.Text = "ویرایش انتقال اشخاص شماره " & Me.txtNo.Text
                    Else
                        Me.lblTitle.Text = "صدور انتقال اشخاص شماره " & Me.txtNo.Text
                    End If
                Case frmName.Hesabha
                    If inEdit Then
                        Me.lblTitle.Text = "ویرایش انتقال بین حسابها شماره " & Me.txtNo.Text
                    Else
                        Me.lblTitle.Text = "صدور انتقال بین حسابها شماره " & Me.txtNo.Text
                    End If
                Case frmName.PCheckM
                    If inEdit Then
                        Me.lblTitle.Text = "ویرایش انتقال بین مالی حسابش شماره " & Me.txtNo.Text
                    Else
                        Me.lblTitle.Text = "صدور انتقال بین مالی حسابش شماره " & Me.txtNo.Text
                    End If
            End Select
            ' Rows are ordered by Radif so that table order matches the row numbers kept in column
            ' 0.
            SqlDA = New SqlDataAdapter("select * from enteghal_d where cod=" & P_No & " and Knd=" & kind & " order by Radif", DBYear)
            If mformName = frmName.Recycle Then
                SqlDA.SelectCommand.CommandText = "select * from enteghal_d where No = " & R_No & " order by Radif"
            End If
            ' The table is cleared first, so Fill replaces the previous document's rows instead of
            ' adding to them.
            dtNghdBnk.Clear()
            SqlDA.Fill(dtNghdBnk)
            ' Each amount is reformatted by Float2Money, and both account names are looked up
            ' through Title, which costs one query per code. An unknown code gets an empty name.
            For Each rw In dtNghdBnk.Rows
                rw("Mablagh") = Float2Money(rw("Mablagh"))
                rw("NameAcc1") = Title(rw("Acc1"))
                rw("NameAcc2") = Title(rw("Acc2"))
            Next rw
            ' The starting row count, which btnRowNew_Click and btnRowDel_Click then raise or
            ' lower by one.
            Me.txtRadif.Text = dtNghdBnk.Rows.Count
        Catch ex As Exception
            ' Any error closes the reader, which would otherwise hold the shared connection. After
            ' one, the steps below the Try still run on whatever the table holds.
            R.Close()
        End Try
        ' These run even after an error. They recompute the sum, refresh the controls tied to the
        ' current row and set editing according to inEdit.
        colMab_txtLeave(Nothing, Nothing)
        grdNghdBnk_CurrentRowChange(Nothing)
        Me.EnableForm(inEdit)
    End Sub
    Private Sub NewSanad()
        dtNghdBnk.Clear()
        ' -1 stands in place of a stored document code while the new document is unsaved.
        P_No = -1
        inEdit = True
        If Me.mformName = frmName.Ashkhas Then
            Me.lblTitle.Text = "صدور انتقال بین اشخاص"
        ElseIf Me.mformName = frmName.Hesabha Then
            Me.lblTitle.Text = "صدور انتقال بین حسابها"
        Else
            Me.lblTitle.Text = "صدور حواله بین مالی حسابش"
        End If
        Me.txtMarkaz.Text = sysLogin.MarkzName
        Me.txtMarkaz.Tag = sysLogin.MarkzCode

        ' The number comes from Max over column no of Enteghal, filtered on Knd = kind and also
        ' passed SetCode(kind, 2) and the user ID.
        Me.txtNo.Text = Max("no", "Enteghal", "" & SetCode(kind, 2), sysLogin.UserID, "Knd", kind)
        Me.txtNo.Tag = Me.txtNo.Text
        Me.txtMabD.Text = ""
        Me.txtMabD.Tag = ""
        Me.lblArzSymbol.Text = ""
        ' Only the first ten characters of sysInfo.today go into the date field.
        Me.txtDate.Text = sysInfo.today.Substring(0, 10)
        Me.txtSanad.Text = ""
        Me.txtSharh.Text = ""
        Me.txtRadif.Text = "0"
        Me.lblSum.Text = "0"
        Me.EnableForm(True)
        Me.EnableBtn(FormStatus.New)
        ' The table was just cleared, so the validation loop is skipped and this adds row number
        ' 1.
        Me.btnRowNew_Click(Nothing, Nothing)
        ' EnableForm(True) has just disabled txtNo, so it is enabled again here to let the new
        ' number be changed.
        Me.txtNo.Enabled = True
        Me.txtNo.Focus()
    End Sub
    ''' <summary>
    ''' First the editor text of the active column (1, 4 or 3) is written into its cell, because
    ''' typed text is not yet in the grid. Then the method stops at the first incomplete row,
    ''' meaning an empty Acc1 or Acc2 or a zero amount, and focuses that cell. Example: if row 2 has
    ''' no Acc2, focus goes to (1, 4) and no row is added.
    ''' </summary>
    Private Sub btnRowNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRowNew.Click
        Dim rw As DataRow
        If dtNghdBnk.Rows.Count > 0 Then
            If Me.grdNghdBnk.CurrentCell.ColumnNumber = 1 Then
                Me.grdNghdBnk.Item(Me.grdNghdBnk.CurrentRowIndex, 1) = Me.colCode1.txt
			ElseIf Me.grdNghdBnk.CurrentCell.ColumnNumber = 4 Then
				Me.grdNghdBnk.Item(Me.grdNghdBnk.CurrentRowIndex, 4) = Me.colCode2.txt
			ElseIf Me.grdNghdBnk.CurrentCell.ColumnNumber = 3 Then
				Me.grdNghdBnk.Item(Me.grdNghdBnk.CurrentRowIndex, 3) = Me.colMab.txt
			End If
			Dim i As Integer
			For i = 0 To dtNghdBnk.Rows.Count - 1
				If Me.grdNghdBnk.Item(i, 1) Is DBNull.Value Then Me.grdNghdBnk.Item(i, 1) = ""
				If Me.grdNghdBnk.Item(i, 1) Is DBNull.Value Then Me.grdNghdBnk.Item(i, 1) = ""
                If Me.grdNghdBnk.Item(i, 4) Is DBNull.Value Then Me.grdNghdBnk.Item(i, 4) = ""
                If Me.grdNghdBnk.Item(i, 3) Is DBNull.Value Then Me.grdNghdBnk.Item(i, 3) = 0
                ' An empty amount becomes 0, so the numeric test below does not meet a blank
                ' string.
                If Me.grdNghdBnk.Item(i, 3) = "" Then Me.grdNghdBnk.Item(i, 3) = 0
				If Me.grdNghdBnk.Item(i, 1) = "" Then
					Me.grdNghdBnk.Focus()
					Me.grdNghdBnk.FocusCell(i, 1)
					Exit Sub
				ElseIf Me.grdNghdBnk.Item(i, 1) = "" Then
					Me.grdNghdBnk.Focus()
					Me.grdNghdBnk.FocusCell(i, 1)
					Exit Sub
				ElseIf Me.grdNghdBnk.Item(i, 4) = "" Then
					Me.grdNghdBnk.Focus()
					Me.grdNghdBnk.FocusCell(i, 4)
					Exit Sub
				ElseIf Me.grdNghdBnk.Item(i, 3) = 0 Then
					Me.grdNghdBnk.Focus()
					Me.grdNghdBnk.FocusCell(i, 3)
					Exit Sub
				End If
			Next
		End If
		' The new row is numbered count + 1, so with three rows it gets 4, and FocusCell then
		' targets index 3.
		rw = dtNghdBnk.NewRow
		rw(0) = dtNghdBnk.Rows.Count + 1
		Me.codeP1 = ""
		Me.codeP2 = ""
        rw("Mablagh") = "0"
        rw("Acc1") = ""
        rw("Acc2") = ""
        dtNghdBnk.Rows.Add(rw)
        ' With Option Strict Off the text is converted to a number, incremented and written back
        ' as text.
        Me.txtRadif.Text += 1.0R
        Me.grdNghdBnk.Focus()
        Me.grdNghdBnk.FocusCell(0, rw(0) - 1, 1)
        Me.colCode1.TextBox.Focus()
    End Sub
    ''' <summary>
    ''' When only one row is left, it is blanked in place, so the grid always keeps a row. Otherwise
    ''' the current row is deleted and AcceptChanges removes it for good, which shifts the later
    ''' rows up. Those rows are then renumbered: deleting index 1 of 4 gives rows numbered 1, 2, 3.
    ''' </summary>
    Private Sub btnRowDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRowDel.Click
        If dtNghdBnk.Rows.Count = 0 Then Exit Sub
        If dtNghdBnk.Rows.Count = 1 Then
            With dtNghdBnk
                .Rows(0).Item(0) = 1
                .Rows(0).Item("Acc1") = ""
                .Rows(0).Item("NameAcc1") = ""
                .Rows(0).Item("Acc2") = ""
                .Rows(0).Item("NameAcc2") = ""
                .Rows(0).Item("Mablagh") = "0"
                .Rows(0).Item("Bank") = 0
                .Rows(0).Item("TafDNm") = ""
                .Rows(0).Item("TafCNm") = ""
                .Rows(0).Item("TafCdD") = ""
                .Rows(0).Item("NoCheck") = ""
                .Rows(0).Item("Sharh") = ""
                .Rows(0).Item("CodAcc") = -1
            End With
            Call grdNghdBnk_CurrentRowChange(Nothing)
            Me.lblSum.Text = "0"
            Me.codeP1 = ""
            Me.codeP2 = ""
        Else
            Dim row As Integer = Me.grdNghdBnk.CurrentCell.RowNumber
            dtNghdBnk.Rows(row).Delete()
            dtNghdBnk.AcceptChanges()
            Dim i As Integer
            For i = row To dtNghdBnk.Rows.Count - 1
                dtNghdBnk.Rows(i).Item(0) = i + 1
            Next
        End If
        ' This runs in both branches, so blanking the only row leaves the count at 0.
        Me.txtRadif.Text -= 1.0R
        Me.colMab_txtLeave(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Ashkhas forms open the account picker with the short constructor; all other forms use the
    ''' BankName.Onvan overload. The picked code arrives in PopopCode1_Closed.
    ''' </summary>
    Private Sub colCode1_btnClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colCode1.btnClick
        If mformName = frmName.Ashkhas Then
            PopupCode1 = New dlgAccMenuAcc("", Me.colCode1.TextBox)
        Else
            PopupCode1 = New dlgAccMenuAcc(dlgAccMenuAcc.BankName.Onvan, "", 0, Me.colCode1.TextBox)
        End If
    End Sub
    Private Sub colCode2_btnClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles colCode2.btnClick
        If mformName = frmName.Ashkhas Then
            PopupCode2 = New dlgAccMenuAcc("", Me.colCode2.TextBox)
        Else
            PopupCode2 = New dlgAccMenuAcc(dlgAccMenuAcc.BankName.Onvan, "", 0, Me.colCode2.TextBox)
        End If
    End Sub
    Private Sub PopopCode1_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupCode1.Closed
        ' An empty returnTitle means nothing was picked, and the row is left as it was. The popup
        ' is disposed in either case.
        If PopupCode1.returnTitle <> "" Then
            ' The target row is taken from the grid's current row index when the popup closes.
            Dim rw As DataRow = dtNghdBnk.Rows(Me.grdNghdBnk.CurrentRowIndex)
            rw("NameAcc1") = Title(PopupCode1.returnCode)
            rw("Acc1") = PopupCode1.returnCode
            Me.colCode1.txt = PopupCode1.returnCode
        End If
        PopupCode1.Dispose()
    End Sub
    Private Sub PopopCode2_Closed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PopupCode2.Closed
        If PopupCode2.returnTitle <> "" Then
            Dim rw As DataRow = dtNghdBnk.Rows(Me.grdNghdBnk.CurrentRowIndex)
            rw("NameAcc2") = Title(PopupCode2.returnCode)
            rw("Acc2") = PopupCode2.returnCode
            Me.colCode2.txt = PopupCode2.returnCode
        End If
        PopupCode2.Dispose()
    End Sub
	''' <summary>
	''' Looks up title_tafzil for the code through a parameter and returns it trimmed. If no row or
	''' a null title makes R(0) fail, the result is "". The Finally block closes the reader so the
	''' DBYear connection is free for the next command.
	''' </summary>
	Public Function Title(ByVal codeACC As String) As String
		Dim sqlCmd As SqlCommand
		Dim R As SqlDataReader
		Try
			sqlCmd = New SqlCommand("select title_tafzil from tafzil where code_tafzil=@code", DBYear)
			sqlCmd.Parameters.AddWithValue("@code", codeACC)
            R = sqlCmd.ExecuteReader
            R.Read()
            codeACC = Trim(R(0))
        Catch
            codeACC = ""
        Finally
            If R IsNot Nothing Then R.Close()
        End Try
        Return codeACC
    End Function
    ''' <summary>
    ''' Returns False at the first other row with the same non-empty NoCheck, after showing a
    ''' message and focusing the grid. The row argument keeps the row being edited from matching
    ''' itself. Example: if row 0 holds check 100 and row 2 is given 100, the result is False.
    ''' </summary>
    Private Function IsUniqCheck(ByVal check As String, ByVal row As Integer) As Boolean
        Dim i As Integer
        For i = 0 To dtNghdBnk.Rows.Count - 1
            If i <> row AndAlso dtNghdBnk.Rows(i).Item("NoCheck").ToString <> "" Then
                If dtNghdBnk.Rows(i).Item("NoCheck").ToString = check Then
                    MessageBox.ShowMessage("Ø§ÛŒÙ† Ú†Ú© ØªÚ©Ø±Ø§Ø±ÛŒ است", MessageBox.MessageDlgType.Information)
                    Me.grdNghdBnk.Focus()
                    Return False
                End If
            End If
        Next
        Return True
    End Function
End Class
End Namespace
