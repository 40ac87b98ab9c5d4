Imports Class_Library
Imports IRAN_SYSTEM
Imports Component_Library
Namespace الماس
Partial Public Class misPrsnKalaPriod
    Inherits clsForm

    Friend WithEvents colDate As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colNo As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colSharh As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colBed As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colBes As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colMande As Component_Library.FormattableTextBoxColumn
    Friend WithEvents colIsBed As Component_Library.FormattableTextBoxColumn
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents btnOK As Component_Library.MaskButton
    Friend WithEvents grdCbtPrsn As Component_Library.DataGridControl
    Friend WithEvents DataGridTableStyleControl1 As Component_Library.DataGridTableStyleControl
    Friend WithEvents grpTitle As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridTextBoxColumnControl7 As Component_Library.DataGridTextBoxColumnControl
    Friend WithEvents lbl As System.Windows.Forms.Label
    Friend WithEvents cmbPrsn As Component_Library.PopupComboBox
    Friend WithEvents txtPrsnName As System.Windows.Forms.Label
    Friend WithEvents colKind As Component_Library.FormattableTextBoxColumn
    Friend WithEvents DataGridTableStyleControl3 As Component_Library.DataGridTableStyleControl
    Friend WithEvents btnExcel As Component_Library.MaskButton

#Region " Event Declarations "

    Private WithEvents PopupMenuPrsn As dlgAccMenuCode
    Private WithEvents PopupMenuKala As dlgStrMenuKala
    Private WithEvents PopupMenuAcc As dlgAccMenuAcc
    Private WithEvents PopupMenu As dlgAccMenuCode

#End Region

#Region " Private Declaration "
    ''' <summary>
    ''' Builds the grid's backing table and its view for the current mode. The first five columns
    ''' and the last two are shared by every mode. The columns in between, and the table style used,
    ''' depend on fName.
    ''' </summary>
    Private Sub SetDataTable()
        dtCbtPrsn.Columns.Add(UI_GridColumns.date_)
        dtCbtPrsn.Columns.Add(UI_GridColumns.no)
        dtCbtPrsn.Columns.Add(UI_GridColumns.sharh)
        dtCbtPrsn.Columns.Add(UI_GridColumns.total)
        dtCbtPrsn.Columns.Add(UI_GridColumns.mande)
        ' The panel visibility set here replaces what the Load handler set just before this call.
        ' For MISHsbPeriod, Load shows pnlKala, but this code then shows pnlHsb and hides pnlKala.
        If fName = frmName.MISHsbPeriod Or fName = frmName.MISPrsnPriod Then
            pnlHsb.Visible = True
            pnlKala.Visible = False
        Else
            pnlHsb.Visible = False
            pnlKala.Visible = True
            pnlAnbar.Visible = True
        End If
        ' The MISPrsnPriod branch does not assign styleIndx, so that mode uses whatever value
        ' styleIndx already holds. It also adds created before isbed, while the final Else branch
        ' adds them in the opposite order.
        If fName = frmName.MISPrsnPriod Then
            dtCbtPrsn.Columns.Add(UI_GridColumns.bed)
            dtCbtPrsn.Columns.Add(UI_GridColumns.bes)
            dtCbtPrsn.Columns.Add(UI_GridColumns.mande2)
            dtCbtPrsn.Columns.Add(UI_GridColumns.isbed)
            dtCbtPrsn.Columns.Add(UI_GridColumns.created)
        ElseIf fName = frmName.MISKalaPriod Then
            dtCbtPrsn.Columns.Add(UI_GridColumns.kind)
            dtCbtPrsn.Columns.Add(UI_GridColumns.srl)
            dtCbtPrsn.Columns.Add(UI_GridColumns.code)
            dtCbtPrsn.Columns.Add(UI_GridColumns.nkala)
            dtCbtPrsn.Columns.Add(UI_GridColumns.ncode)
            dtCbtPrsn.Columns.Add(UI_GridColumns.unit)
            dtCbtPrsn.Columns.Add(UI_GridColumns.price)
            ' Selects the grid table style that matches the kala column layout built above.
            styleIndx = 1
        Else
            dtCbtPrsn.Columns.Add(UI_GridColumns.bed)
            dtCbtPrsn.Columns.Add(UI_GridColumns.bes)
            dtCbtPrsn.Columns.Add(UI_GridColumns.mande2)
            dtCbtPrsn.Columns.Add(UI_GridColumns.created)
            dtCbtPrsn.Columns.Add(UI_GridColumns.isbed)
            styleIndx = 2
        End If

        ' These two columns are appended after the mode-specific ones, so their position in the
        ' table shifts with the mode.
        dtCbtPrsn.Columns.Add(UI_GridColumns.date2)
        dtCbtPrsn.Columns.Add(UI_GridColumns.codetafzili)
        dvCbtPrsn.Table = dtCbtPrsn

        dvCbtPrsn.AllowDelete = False 'تیرک حذف راه گریز به نا کجا آباد
        dvCbtPrsn.AllowNew = False 'تیرک ایجاد راه گریز به نا کجا آباد
        grdCbtPrsn.DataSource = dvCbtPrsn
        ' The grid applies a table style only when its MappingName equals the bound table's name,
        ' so this links the chosen style to dtCbtPrsn.
        grdCbtPrsn.TableStyles(styleIndx).MappingName = dvCbtPrsn.Table.TableName
        grdCbtPrsn.SetColumnSize = styleIndx
        btnRefreshEnabled = True
        changed = False
        ' This is taken after DataSource is set, so cm tracks the same binding the grid uses for
        ' row position.
        cm = CType(Me.BindingContext(dvCbtPrsn), CurrencyManager)
    End Sub

    ''' <summary>
    ''' Returns False, shows a warning and focuses the combo when no code has been entered. The
    ''' warning text depends on the mode: a personnel code for MISPrsnPriod, a kala code for
    ''' MISKalaPriod, and an account code for any other mode.
    ''' </summary>
    Private Function CheckInf() As Boolean
        If cmbPrsn.Text = "" Then
            ' IIf returns Object, so CStr converts the chosen message before it is shown.
            Class_Library.MessageBox.ShowMessage(CStr(IIf(fName = frmName.MISPrsnPriod, UI_Messages.EnterPersonnelCode, IIf(fName = frmName.MISKalaPriod, UI_Messages.EnterKalaCode, UI_Messages.EnterAccCode))), Class_Library.MessageBox.MessageDlgType.Warning)
            cmbPrsn.Focus()
            Return False
        End If
        Return True

    End Function
#End Region

#Region " Event Handler "

    Private Sub sysMISPrsnPriod_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' The = comparison binds tighter than And, so this is true only when Ctrl is held and
        ' Enter is pressed. It runs btnOK_Click with no sender or event arguments.
        If e.Control And e.KeyCode = Keys.Enter Then
            btnOK_Click(Nothing, Nothing)
        ElseIf e.KeyCode = Keys.F2 Then
            cmbPrsn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Sets the form's title, labels and panels by mode, and prefills cmbPrsn from CodePrsn. Only
    ''' after that does it call SetDataTable, which can override the panel settings. When a code was
    ''' prefilled, it immediately runs txtCode_Leave to load data for it.
    ''' </summary>
    Private Sub strlistPrsnPeriod_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        grdCbtPrsn.Tip = Tip
        If fName = frmName.MISKalaPriod Then
            Text = UI_Labels.KardexReportK
            lblTitle.Text = Text
            lbl.Text = NoK
            pnlHsb.Visible = False
            pnlKala.Visible = True
            ' In kala mode the OK button is hidden, so the grid is filled through the code box
            ' handlers or Ctrl+Enter rather than a button.
            nCheck = 11
            btnOK.Visible = False
            cmbPrsn.Text = CodePrsn
            grpTitle.Text = UI_Labels.Filter
            btnOK.Visible = False
        ElseIf fName = frmName.MISHsbPeriod Then
            Text = UI_Labels.KardexReportMali
            lblTitle.Text = Text
            lbl.Text = NoM
            pnlHsb.Visible = False
            pnlKala.Visible = True
            cmbPrsn.Text = CodePrsn
            grdCbtPrsn.ColumnResize = 4
            pnlModat.Visible = False
            grpTitle.Text = UI_Labels.Filter
            btnExcel.Visible = True
        Else
            cmbPrsn.Text = CodePrsn
            grpTitle.Text = UI_Labels.Person
            grdCbtPrsn.ColumnResize = 4
        End If
        SetDataTable()
        ' Runs only when CodePrsn gave cmbPrsn a non-empty value, so a form opened without a code
        ' shows an empty grid.
        If cmbPrsn.Text <> "" Then txtCode_Leave(Nothing, Nothing)
        ' These brushes are created after the grid is bound, and currentRowBackBrush copies the
        ' grid's selection colour.
        disabledBackBrush = New SolidBrush(Color.DarkOrange)
        currentRowBackBrush = New SolidBrush(grdCbtPrsn.SelectionBackColor)
        WindowState = FormWindowState.Maximized
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' F2 pressed in the code combo or the name label moves focus to the grid. The form-level
    ''' handler uses F2 to move focus back to the combo.
    ''' </summary>
    Private Sub strlistPrsnGardani_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbPrsn.KeyDown, txtPrsnName.KeyDown
        If e.KeyCode = Keys.F2 Then
            grdCbtPrsn.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Each drop-down creates a new popup dialog of the kind that matches the mode and passes it
    ''' the combo as sender. Assigning it to a WithEvents field lets this form handle that dialog's
    ''' events, and each new dialog replaces the previous one in the field.
    ''' </summary>
    Private Sub txtCode_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPrsn.DropDown
        If fName = frmName.MISPrsnPriod Then
            PopupMenuPrsn = New dlgAccMenuCode(dlgAccMenuCode.BankName.Moshtari, "", 2, sender)
        ElseIf fName = frmName.MISKalaPriod Then
            PopupMenuKala = New dlgStrMenuKala(dlgStrMenuKala.BankName.Kala, sender)
        Else
            PopupMenuAcc = New dlgAccMenuAcc(dlgAccMenuAcc.BankName.OnvanHsb, "", 8, sender)
        End If
    End Sub

#End Region

End Class
End Namespace
