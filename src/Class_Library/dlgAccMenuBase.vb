Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms

Namespace Class_Library
''' <summary>
''' A pick list of codes and titles that drops down under the control that asked for it: it lists
''' what its query returns, narrows the list as the user types (code from its start, title
''' anywhere), and on a pick (Enter or double-click) or on leaving it (Escape or a click outside)
''' closes and raises Closed, with returnCode and returnTitle holding the pick or "".
''' The account pickers dlgAccMenuCode and dlgAccMenuAcc are built on it.
''' </summary>
Public MustInherit Class dlgAccMenuBase
    Inherits UserControl

    ''' <summary>
    ''' Both stay "" when the list closes without a pick; Closed handlers read them.
    ''' </summary>
    Public returnCode As String = ""
    Public returnTitle As String = ""

    ''' <summary>
    ''' Raised from the popup's FormClosed, so every way of closing, a pick, Escape or a click
    ''' outside, raises it once.
    ''' </summary>
    Public Event Closed(ByVal sender As Object, ByVal e As System.EventArgs)

    Friend WithEvents txtSearch As TextBox
    Friend WithEvents grdCode As DataGridView
    Private WithEvents frmPopup As Form
    ''' <summary>
    ''' dtCode holds every row read; dvCode sorts it by Code and filters it as the user types, and
    ''' the grid is bound to the view.
    ''' </summary>
    Private dtCode As DataTable
    Private dvCode As DataView

    ''' <summary>
    ''' Subclasses call this first for the controls, then ShowList to fill and show the list.
    ''' </summary>
    Protected Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        txtSearch = New TextBox
        grdCode = New DataGridView

        Me.RightToLeft = RightToLeft.Yes
        Me.Font = New Font("Tahoma", 8.25!)
        Me.Size = New Size(420, 300)

        txtSearch.Name = "txtSearch"
        txtSearch.Dock = DockStyle.Top

        grdCode.Name = "grdCode"
        grdCode.Dock = DockStyle.Fill
        grdCode.ReadOnly = True
        grdCode.AllowUserToAddRows = False
        grdCode.AllowUserToDeleteRows = False
        grdCode.AllowUserToResizeRows = False
        grdCode.RowHeadersVisible = False
        grdCode.MultiSelect = False
        grdCode.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        grdCode.AutoGenerateColumns = False
        grdCode.BackgroundColor = Color.WhiteSmoke

        Dim colCode As New DataGridViewTextBoxColumn
        colCode.Name = "colCode"
        colCode.DataPropertyName = "Code"
        colCode.HeaderText = "کد"
        colCode.Width = 110
        Dim colTitle As New DataGridViewTextBoxColumn
        colTitle.Name = "colTitle"
        colTitle.DataPropertyName = "Title"
        colTitle.HeaderText = "شرح"
        colTitle.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        grdCode.Columns.Add(colCode)
        grdCode.Columns.Add(colTitle)

        Controls.Add(grdCode)
        Controls.Add(txtSearch)
    End Sub

    ''' <summary>
    ''' Fills the list from the first two columns (code, title) of the query's rows, keeping the
    ''' codes that start with codePrefix ("" keeps all) and, when codeLength is above 0, have that
    ''' many characters, and drops the list under parent.
    ''' </summary>
    Protected Sub ShowList(ByVal connection As SqlConnection, ByVal selectText As String, ByVal codePrefix As String, _
                           ByVal codeLength As Integer, ByVal parent As Object)
        If codePrefix Is Nothing Then codePrefix = ""
        dtCode = New DataTable("Code")
        dtCode.Columns.Add("Code", GetType(String))
        dtCode.Columns.Add("Title", GetType(String))
        ' The connection must already be open for ExecuteReader; the reader is closed in Finally
        ' so the connection is free for later commands even when a read throws.
        Dim cmd As New SqlCommand(selectText, connection)
        Dim rd As SqlDataReader = cmd.ExecuteReader
        Try
            While rd.Read
                Dim code As String = rd(0).ToString.Trim
                ' Blank codes are dropped, and the prefix test is ordinal: prefix "1" with
                ' codeLength 2 keeps "10" but drops "1" and "123".
                If code = "" OrElse Not code.StartsWith(codePrefix, StringComparison.Ordinal) Then Continue While
                If codeLength > 0 AndAlso code.Length <> codeLength Then Continue While
                dtCode.Rows.Add(code, rd(1).ToString.Trim)
            End While
        Finally
            rd.Close()
        End Try
        ' The sort is on text, so "10" comes before "9".
        dvCode = New DataView(dtCode, "", "Code", DataViewRowState.CurrentRows)
        grdCode.DataSource = dvCode
        ' A parent that is not a Control comes through as Nothing, and the list then opens at the
        ' mouse pointer.
        DropDown(TryCast(parent, Control))
    End Sub

    Private Sub DropDown(ByVal parent As Control)
        frmPopup = New Form
        frmPopup.FormBorderStyle = FormBorderStyle.None
        frmPopup.ShowInTaskbar = False
        frmPopup.StartPosition = FormStartPosition.Manual
        frmPopup.RightToLeft = RightToLeft.Yes
        ' The popup takes the control's own 420 by 300 size before the control is docked to fill
        ' it.
        frmPopup.ClientSize = Me.Size
        Me.Dock = DockStyle.Fill
        frmPopup.Controls.Add(Me)
        If parent IsNot Nothing AndAlso parent.IsHandleCreated Then
            ' Right edges lined up, since the screens are right to left.
            Dim corner As Point = parent.PointToScreen(New Point(parent.Width, parent.Height))
            Dim area As Rectangle = Screen.FromControl(parent).WorkingArea
            ' The popup's right edge is lined up with the parent's, then kept inside the screen's
            ' working area.
            Dim x As Integer = Math.Max(area.Left, Math.Min(corner.X - frmPopup.Width, area.Right - frmPopup.Width))
            Dim y As Integer = corner.Y
            ' If it would run below the working area it opens above the parent instead, since
            ' corner.Y minus the parent's height is the parent's top.
            If y + frmPopup.Height > area.Bottom Then y = Math.Max(area.Top, corner.Y - parent.Height - frmPopup.Height)
            frmPopup.Location = New Point(x, y)
            ' Owned by the screen's window, the popup stays above it.
            frmPopup.Owner = TryCast(parent.TopLevelControl, Form)
        Else
            frmPopup.Location = Cursor.Position
        End If
        frmPopup.Show()
        ' Activation is what lets a later click outside raise Deactivate and close the list; focus
        ' goes to the search box so typing filters at once.
        frmPopup.Activate()
        txtSearch.Focus()
    End Sub

    ''' <summary>
    ''' Takes the current row as the pick and closes the list.
    ''' </summary>
    Protected Sub Pick()
        ' With no current row (an empty or fully filtered list) the list closes with returnCode
        ' and returnTitle unchanged.
        If grdCode.CurrentRow IsNot Nothing Then
            Dim row As DataRowView = TryCast(grdCode.CurrentRow.DataBoundItem, DataRowView)
            If row IsNot Nothing Then
                returnCode = row("Code").ToString
                returnTitle = row("Title").ToString
            End If
        End If
        ClosePopup()
    End Sub

    Private Sub ClosePopup()
        ' The Visible test makes a second call after the popup has closed do nothing.
        If frmPopup IsNot Nothing AndAlso frmPopup.Visible Then frmPopup.Close()
    End Sub

    Private Sub frmPopup_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles frmPopup.Deactivate
        ClosePopup()
    End Sub

    Private Sub frmPopup_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles frmPopup.FormClosed
        RaiseEvent Closed(Me, EventArgs.Empty)
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Quotes and wildcards typed by the user are matched literally.
        Dim value As String = EscapeLike(txtSearch.Text.Trim)
        If value = "" Then
            dvCode.RowFilter = ""
        Else
            ' "12" keeps codes starting with 12 and titles containing 12 anywhere.
            dvCode.RowFilter = "Code LIKE '" & value & "*' OR Title LIKE '*" & value & "*'"
        End If
    End Sub

    Private Sub txtSearch_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtSearch.KeyDown
        Select Case e.KeyCode
            ' Arrow and page keys move the grid's row while focus stays in the search box.
            Case Keys.Down, Keys.Up, Keys.PageDown, Keys.PageUp
                MoveRow(e.KeyCode)
                e.Handled = True
            Case Keys.Enter
                Pick()
                e.Handled = True
                ' SuppressKeyPress keeps the Enter key from also reaching the text box as a typed
                ' key.
                e.SuppressKeyPress = True
            Case Keys.Escape
                ClosePopup()
                e.Handled = True
        End Select
    End Sub

    Private Sub grdCode_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles grdCode.KeyDown
        If e.KeyCode = Keys.Enter Then
            Pick()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Escape Then
            ClosePopup()
            e.Handled = True
        End If
    End Sub

    Private Sub grdCode_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles grdCode.CellDoubleClick
        ' Row index -1 is the header row, which is not a pick.
        If e.RowIndex >= 0 Then Pick()
    End Sub

    Private Sub MoveRow(ByVal key As Keys)
        If grdCode.Rows.Count = 0 Then Exit Sub
        ' With no current row the index starts at -1, so Down goes to the first row.
        Dim index As Integer = If(grdCode.CurrentRow Is Nothing, -1, grdCode.CurrentRow.Index)
        Select Case key
            Case Keys.Down : index += 1
            Case Keys.Up : index -= 1
            Case Keys.PageDown : index += 10
            Case Keys.PageUp : index -= 10
        End Select
        ' Clamped to the rows that exist: PageDown from row 95 of 100 lands on row 99.
        index = Math.Max(0, Math.Min(grdCode.Rows.Count - 1, index))
        grdCode.CurrentCell = grdCode.Rows(index).Cells(0)
    End Sub

    ''' <summary>
    ''' Typed text as a literal inside a DataView LIKE pattern.
    ''' </summary>
    Private Shared Function EscapeLike(ByVal text As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In text
            Select Case c
                Case "'"c : sb.Append("''")
                ' Wildcards are wrapped in brackets ("50%" becomes "50[%]"), and a quote is
                ' doubled because the value sits inside single quotes in the filter.
                Case "*"c, "%"c, "["c, "]"c : sb.Append("[").Append(c).Append("]")
                Case Else : sb.Append(c)
            End Select
        Next
        Return sb.ToString
    End Function

End Class
End Namespace
