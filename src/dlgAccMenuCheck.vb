' A popup picker lists kind-104 accounts from the year database in a grid, lets the user search
' them by code, date or name, and hands the chosen row back through public fields. Each
' constructor wraps the control in a Popup and shows it at once. Load then fills DataSet1, binds
' the grid to the table's default view and restores the last search field. Keystrokes in the grid
' build txtValue, whose TextChanged jumps to the first prefix match, and F3 steps through later
' matches. A pick copies the row into the return fields and closes the popup, and Closed is raised
' so the caller can read them.
Imports Component_Library
Namespace الماس
Public Class dlgAccMenuCheck
    ''' <summary>
    ''' Bound to dv through the form's BindingContext, so setting its Position moves the grid's
    ''' current row.
    ''' </summary>
    Private cm As CurrencyManager
    ''' <summary>
    ''' Index into the current match list used by btnSearch_Click; TextChanged resets it to 0, so
    ''' the first F3 press goes to the second match.
    ''' </summary>
    Private h As Integer

    ''' <summary>
    ''' The return fields are set only when a pick finds its row; after Escape or a failed lookup
    ''' they keep their earlier values.
    ''' </summary>
    Public returnCode As String
    Public returnDate, returnMab, returnBankShobe, returnKind As String
    Public returnArzMab As String
    Public returnArzSymbol As String
    Public returnArzType As String
    Public returnArzEqual As String
    Dim dv As DataView
    ''' <summary>
    ''' Built with empty command text on DBYear; Load sets the query before Fill.
    ''' </summary>
    Dim sdaCode As New SqlClient.SqlDataAdapter("", DBYear)
    Dim DataSet1 As New DataSet
    Dim _whereCluse As String

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FindForm.Invalidate()
    End Sub

    ''' <summary>
    ''' Declared WithEvents so its DropDownClosed can be handled below.
    ''' </summary>
    Private WithEvents popup As Popup


    Public Sub New(ByVal parent As Object)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        popup = New Popup(Me, parent)
        popup.Resizable = True
        ' The popup is shown from the constructor, so the picker is visible once New returns.
        popup.Show()
    End Sub
    Public Sub New(ByVal WhereCluse As String, ByVal parent As Object)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        _whereCluse = WhereCluse
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        popup = New Popup(Me, parent)
        popup.Resizable = True
        ' Same as the first constructor, but the where text is stored before the form is built.
        popup.Show()
    End Sub

    ''' <summary>
    ''' Re-raised from popup_DropDownClosed; callers read the return fields in their handler.
    ''' </summary>
    Public Event Closed(ByVal sender As Object, ByVal e As System.EventArgs)

    Private Sub AccMenuCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.grdCode.Tip = Tip
        ' The left joins are outer joins, so accounts with no customer, kind or currency row still
        ' appear. Only kind 104 is listed. (Mended: the *= joins, which SQL Server no longer
        ' runs, are written as left joins, Arz_code names its table, and the callers' text, a
        ' caption rather than a filter, is no longer appended to the query.)
        sdaCode.SelectCommand.CommandText = "select Acc_Code,Acc_Date, Mab_Code, Bnk_Shobe,Customer.Cus_name,Acc_kind,Gen_Des as Acc_Kind,Acc_Name,Mab_Account.Arz_code, Arz_symbol, Arz_type, Arz_Equal  from Mab_Account left join Customer on mab_Account.cus_code = Customer.cus_code left join Kind on mab_account.kind_code = kind.kind_code left join Arz on mab_Account.arz_code = arz.arz_code where mab_Account.kind_code = 104 "

        grdCode.CaptionText = "کدهای علمیاتی"
        ' The table is named "Kala_Code", and the grid's first table style is mapped to that name
        ' so its column layout applies.
        sdaCode.Fill(DataSet1, "Kala_Code")

        dv = DataSet1.Tables(0).DefaultView
        grdCode.DataSource = dv
        Me.grdCode.TableStyles(0).MappingName = dv.Table.TableName
        cm = CType(Me.BindingContext(dv), CurrencyManager)
        ' Runs after dv exists, because setting the index fires cmbField_SelectedIndexChanged,
        ' which sorts this same default view.
        Load_SearchInfo()
    End Sub

    Private Sub grdCode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles grdCode.DoubleClick
        ' Finds the row in the table by the first column of the current grid row, which is
        ' Acc_Code.
        Dim drSATRS() As DataRow = dv.Table.Select("[Acc_code]" & " = '" & grdCode.CurrentItem(0) & "'")
        If drSATRS.Length > 0 Then
            returnCode = drSATRS(0).Item("Acc_Code").ToString()
            returnDate = drSATRS(0).Item("Acc_Date").ToString()
            returnMab = drSATRS(0).Item("Mab_Code").ToString()
            returnBankShobe = drSATRS(0).Item("Bnk_Shobe").ToString()
            returnKind = drSATRS(0).Item("Acc_Kind").ToString()
            returnArzMab = drSATRS(0).Item("Arz_code").ToString()
            returnArzSymbol = drSATRS(0).Item("Arz_symbol").ToString()
            returnArzType = drSATRS(0).Item("Arz_type").ToString()
            returnArzEqual = drSATRS(0).Item("Arz_Equal").ToString()
            Save_SearchInfo()
        Else
            ' No matching row: beep and leave the return fields as they were; the popup still
            ' closes below.
            Beep()
        End If
        popup.Close()
    End Sub
    Private Sub popup_DropDownClosed(ByVal Sender As Object, ByVal e As System.EventArgs) Handles popup.DropDownClosed
        RaiseEvent Closed(Sender, e)
    End Sub

    ''' <summary>
    ''' Shared by the grid, button, text box and combo: Escape closes, Enter picks the current row,
    ''' F3 moves to the next match, and F2 cycles the search field.
    ''' </summary>
    Private Sub grdCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grdCode.KeyDown, btnSearch.KeyDown, txtValue.KeyDown, cmbField.KeyDown
        If e.KeyCode = Keys.Escape Then
            popup.Close()
        ElseIf e.KeyCode = Keys.Enter Then
            grdCode_DoubleClick(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F3 Then
            btnSearch_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F2 Then
            ChangeSearchOption()
        End If
    End Sub

    ''' <summary>
    ''' The form-level handler has no Enter case, so picking by keyboard goes through the controls'
    ''' handler.
    ''' </summary>
    Private Sub dlgAccMenuCode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            popup.Close()
        ElseIf e.KeyCode = Keys.F3 Then
            btnSearch_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F2 Then
            ChangeSearchOption()
        End If
    End Sub

    Private Sub ChangeSearchOption()
        ' Cycles 0→1→2→0; for example, index 2 becomes 0.
        If cmbField.SelectedIndex < 2 Then
            cmbField.SelectedIndex += 1
        Else
            cmbField.SelectedIndex = 0
        End If
    End Sub

    Private Sub grpBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grpBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            grdCode_DoubleClick(Nothing, Nothing)
        End If
    End Sub

    Private Sub grdCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles grdCode.KeyPress
        ' Type-to-search: keys pressed in the grid edit txtValue, which fires TextChanged. Digits
        ' are always added, other characters only in code mode (index 0), and Backspace drops the
        ' last character.
        Select Case e.KeyChar
            Case ChrW(Keys.Back)
                If txtValue.Text.Length > 0 Then
                    txtValue.Text = txtValue.Text.Substring(0, txtValue.Text.Length - 1)
                End If
            Case "0"c To "9"c
                txtValue.Text = txtValue.Text + e.KeyChar
            Case Else
                If cmbField.SelectedIndex = 0 Then
                    txtValue.Text = txtValue.Text + e.KeyChar
                End If
        End Select
    End Sub

    Private Sub cmbField_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbField.SelectedIndexChanged
        ' Each mode sets the mask, clears the text and sorts the view by its field; dv.Find
        ' searches the sort column, so the sort must match the searched field.
        Select Case cmbField.SelectedIndex
            Case 0
                txtValue.MaskType = MaskTextBox.Type.Code
                txtValue.Text = ""
                Me.DataSet1.Tables(0).DefaultView.Sort = "Acc_Code"
            Case 1
                txtValue.MaskType = MaskTextBox.Type.Date
                txtValue.Text = "  /  /    "
                Me.DataSet1.Tables(0).DefaultView.Sort = "Acc_Date"
            Case 2
                txtValue.MaskType = MaskTextBox.Type.Text
                txtValue.Text = ""
                Me.DataSet1.Tables(0).DefaultView.Sort = "Acc_Name"
        End Select
        ' Focus goes back to the grid so typing reaches grdCode_KeyPress.
        Me.grdCode.Focus()
    End Sub

    Private Sub txtValue_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.TextChanged
        ' An empty box or a blank date mask has nothing to search for.
        If txtValue.Text = "" Or txtValue.Text = "  /  /    " Then Exit Sub
        Dim _fieldName As String = IIf(cmbField.SelectedIndex = 0, "Acc_Code", IIf(cmbField.SelectedIndex = 1, "Acc_Date", "Acc_Name"))
        Dim drSATRS() As DataRow
        Dim _value As String = txtValue.Text
        If cmbField.SelectedIndex = 1 Then 'برای جستجو بر اساس تاریخ فقط اولین مقدار جستجو شود
            ' In date mode only the part before the first '/' is searched: "12/  /    " gives
            ' InStr 3, so Substring(0, 2) is "12". Text without '/' is kept whole.
            _value = _value.Substring(0, IIf(InStr(_value, "/") <> 0, InStr(_value, "/"), _value.Length + 1) - 1)
        End If
        Try
            With dv.Table
                ' A prefix LIKE filter; single quotes are doubled so the value stays inside the
                ' literal.
                drSATRS = .Select(_fieldName + " Like '" + _value.Replace("'", "''") + "%'")
                If drSATRS.Length > 0 Then
                    grdCode.UnSelect(grdCode.CurrentRowIndex)
                    ' Find returns the view index of a row whose sort key equals the first match's
                    ' value, and that index becomes the grid position.
                    cm.Position = dv.Find(drSATRS(0)(_fieldName))
                    grdCode.[Select](cm.Position)
                    h = 0
                End If
            End With
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        If txtValue.Text = "" Or txtValue.Text = "  /  /    " Then Exit Sub
        Dim _fieldName As String = IIf(cmbField.SelectedIndex = 0, "Acc_Code", IIf(cmbField.SelectedIndex = 1, "Acc_Date", "Acc_Name"))
        Dim _value As String = txtValue.Text
        If cmbField.SelectedIndex = 1 Then 'برای جستجو بر اساس تاریخ فقط اولین مقدار جستجو شود
            _value = _value.Substring(0, IIf(InStr(_value, "/") <> 0, InStr(_value, "/"), _value.Length + 1) - 1)
        End If
        Dim drSATRS() As DataRow
        With dv.Table
            drSATRS = .Select(_fieldName + " Like '" + _value.Replace("'", "''") + "%'")
            ' With 3 matches, presses take h from 0 to 1 and then to 2. At h=2, h+1=3 is not below
            ' 3, so h resets to 0 without moving, and the next press goes to the second match
            ' again.
            If drSATRS.Length > 0 And (h + 1 < drSATRS.Length) Then
                h = h + 1
                grdCode.UnSelect(grdCode.CurrentRowIndex)
                cm.Position = dv.Find(drSATRS(h)(_fieldName))
                grdCode.[Select](cm.Position)
            ElseIf drSATRS.Length > 0 Then
                h = 0
            End If
        End With
    End Sub
    Private Sub Save_SearchInfo()
        ' Saves the search field under this control's Name as "SearchBy"; it is called only after
        ' a successful pick.
        SaveSetting(ProgramRegEdit, Me.Name, "SearchBy", cmbField.SelectedIndex)
    End Sub
    Private Sub Load_SearchInfo()
        ' The stored string, "0" by default, is converted to the index, which fires
        ' cmbField_SelectedIndexChanged.
        cmbField.SelectedIndex = GetSetting(ProgramRegEdit, Me.Name, "SearchBy", "0")
    End Sub

    Private Sub StatusBar1_PanelClick(ByVal sender As Object, ByVal e As System.Windows.Forms.StatusBarPanelClickEventArgs) Handles StatusBar1.PanelClick

    End Sub
End Class
End Namespace
