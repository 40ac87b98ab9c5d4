Namespace Component_Library

    ''' <summary>
    ''' A grid column edited in a text box that takes only what its MaskType allows. Cells of
    ''' CellType Button, PopupComboBox, lst, Code and Search get a button that raises btnClick
    ''' (the form opens its list under TextBox); ComboBox cells are chosen from cmbList, and the
    ''' choice raises cmbTextChanged with the chosen item's index and text. txt is
    ''' the edited value (numbers without separators); txtEnter is raised when a cell is entered,
    ''' txtKeyDown/txtKeyPress/txtChange while typing, and txtLeave when the cell is left, after its
    ''' value is written to the row (a value the handler then gives to txt is written in its place).
    ''' </summary>
    Public Class DataGridTextBoxColumnControl
        Inherits DataGridTextBoxColumn

        Public Enum [Type]
            None
            Normal
            [Default]
            [String]
            Alpha
            Digit
            Number
            Int
            [Integer]
            NumberInt
            AccCode
            NumberFloat
            FLOAT
            Money
            MoneyNumeric
            NumberSep
            NumberSepFloat
            [Date]
            LongDate
        End Enum

        Public Enum txtType
            None
            txt
            TextBox
            Word
            Fixed
            numGridString
            Code
            Button
            PopupComboBox
            lst
            Search
            ComboBox
        End Enum

        Public Event txtEnter(ByVal sender As Object, ByVal e As EventArgs)
        Public Event txtKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        Public Event txtKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Public Event txtChange(ByVal sender As Object, ByVal e As EventArgs)
        Public Event txtLeave(ByVal sender As Object, ByVal e As EventArgs)
        Public Event btnClick(ByVal sender As Object, ByVal e As EventArgs)
        Public Event cmbTextChanged(ByVal selectedIndex As Integer, ByVal text As String)

        Private WithEvents _box As TextBox
        Private WithEvents _button As Button
        Private WithEvents _list As ComboBox
        Private _grid As DataGrid
        Private _maskType As [Type] = [Type].None
        Private _kind As MaskKind = MaskKind.Text
        Private _cellType As txtType = txtType.None
        Private _maxLength As Integer = 32767
        Private _maxFix As Integer
        Private _maxFloat As Integer
        Private _defaultValue As String = ""
        Private _editing As Boolean
        Private _editRow As Integer = -1
        Private _loading As Boolean
        Private _leaving As CurrencyManager
        Private _leavingRow As Integer

        Public Sub New()
            MyBase.New()
            _box = MyBase.TextBox
            _button = New Button()
            _button.Text = "..."
            _button.Font = New Font("Tahoma", 6.0F)
            _button.TabStop = False
            _button.Visible = False
            _list = New ComboBox()
            _list.DropDownStyle = ComboBoxStyle.DropDownList
            _list.Visible = False
        End Sub

        Public Property MaskType() As [Type]
            Get
                Return _maskType
            End Get
            Set(ByVal value As [Type])
                _maskType = value
                _kind = MaskRules.KindOf(value.ToString())
            End Set
        End Property

        Public Property CellType() As txtType
            Get
                Return _cellType
            End Get
            Set(ByVal value As txtType)
                _cellType = value
            End Set
        End Property

        Public Property MaxLength() As Integer
            Get
                Return _maxLength
            End Get
            Set(ByVal value As Integer)
                _maxLength = value
            End Set
        End Property

        ''' <summary>
        ''' Most digits before the decimal point (0: no limit).
        ''' </summary>
        Public Property MaxFixLength() As Integer
            Get
                Return _maxFix
            End Get
            Set(ByVal value As Integer)
                _maxFix = value
            End Set
        End Property

        ''' <summary>
        ''' Most digits after the decimal point (0: K_Float for money, none for whole numbers).
        ''' </summary>
        Public Property MaxFloatLength() As Integer
            Get
                Return _maxFloat
            End Get
            Set(ByVal value As Integer)
                _maxFloat = value
            End Set
        End Property

        ''' <summary>
        ''' The value written to a cell that is left empty.
        ''' </summary>
        Public Property DefaultValue() As String
            Get
                Return _defaultValue
            End Get
            Set(ByVal value As String)
                _defaultValue = If(value, "")
            End Set
        End Property

        ''' <summary>
        ''' The value being edited, numbers without thousands separators. Setting it while a cell
        ''' is edited makes it the value written to the cell when the cell is left; setting it in
        ''' txtLeave writes it to the cell at once.
        ''' </summary>
        Public Property txt() As String
            Get
                If MaskRules.IsNumber(_kind) Then Return MaskRules.Unformat(_box.Text)
                Return _box.Text
            End Get
            Set(ByVal value As String)
                _box.Text = value
                If _box.Visible Then MarkEdited()
                ' Written before the handler goes on: a focus it then gives the grid edits the
                ' cell again with the cell's value.
                If _leaving IsNot Nothing Then
                    If MaskRules.IsNumber(_kind) Then _box.Text = MaskRules.Unformat(_box.Text)
                    SetNavigating(False)
                    MyBase.Commit(_leaving, _leavingRow)
                End If
            End Set
        End Property

        ''' <summary>
        ''' The list of a ComboBox cell.
        ''' </summary>
        Public ReadOnly Property cmbList() As ComboBox
            Get
                Return _list
            End Get
        End Property

        Public Sub Add2ComboBox(ByVal item As String)
            _list.Items.Add(item)
        End Sub

        Private ReadOnly Property HasButton() As Boolean
            Get
                Select Case _cellType
                    Case txtType.Button, txtType.PopupComboBox, txtType.lst, txtType.Code, txtType.Search
                        Return True
                End Select
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Tells the grid and the text box that the cell's value was changed.
        ''' </summary>
        Private Sub MarkEdited()
            SetNavigating(False)
            If _grid IsNot Nothing AndAlso DataGridTableStyle IsNot Nothing Then ColumnStartedEditing(_box)
        End Sub

        ''' <summary>
        ''' Marks the box as holding an edit the grid's commit writes (False) or as only showing the
        ''' cell (True).
        ''' </summary>
        Private Sub SetNavigating(ByVal value As Boolean)
            Dim gridBox As DataGridTextBox = TryCast(_box, DataGridTextBox)
            If gridBox IsNot Nothing Then gridBox.IsInEditOrNavigateMode = value
        End Sub

        Protected Overrides Sub SetDataGridInColumn(ByVal value As DataGrid)
            MyBase.SetDataGridInColumn(value)
            If value Is Nothing OrElse value Is _grid Then Return
            _grid = value
            value.Controls.Add(_button)
            value.Controls.Add(_list)
        End Sub

        Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal displayText As String, ByVal cellIsVisible As Boolean)
            _loading = True
            Try
                MyBase.Edit(source, rowNum, bounds, [readOnly], displayText, cellIsVisible)
            Finally
                _loading = False
            End Try
            Dim ro As Boolean = [readOnly] OrElse Me.ReadOnly OrElse (DataGridTableStyle IsNot Nothing AndAlso DataGridTableStyle.ReadOnly)
            Dim entered As Boolean = Not ro AndAlso Not (_editing AndAlso rowNum = _editRow)
            _editing = Not ro
            _editRow = rowNum
            If _maxLength > 0 Then _box.MaxLength = _maxLength
            _button.Visible = False
            _list.Visible = False
            If ro OrElse Not cellIsVisible Then Return

            Dim rtl As Boolean = _grid IsNot Nothing AndAlso _grid.RightToLeft = RightToLeft.Yes
            If HasButton Then
                Dim w As Integer = Math.Min(20, bounds.Width \ 2)
                _button.Bounds = New Rectangle(If(rtl, bounds.X, bounds.Right - w), bounds.Y, w, bounds.Height)
                Dim b As Rectangle = _box.Bounds
                _box.Bounds = New Rectangle(If(rtl, b.X + w, b.X), b.Y, Math.Max(0, b.Width - w), b.Height)
                _button.Visible = True
                _button.BringToFront()
            ElseIf _cellType = txtType.ComboBox Then
                _loading = True
                _list.SelectedIndex = _list.FindStringExact(_box.Text)
                _loading = False
                _list.Bounds = bounds
                _list.Visible = True
                _list.BringToFront()
                _list.Focus()
            End If
            If entered Then RaiseEvent txtEnter(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Function Commit(ByVal dataSource As CurrencyManager, ByVal rowNum As Integer) As Boolean
            _button.Visible = False
            _list.Visible = False
            If _editing Then
                If _box.Text = "" AndAlso _defaultValue <> "" Then
                    ' A number cell's default is written as money text, the form of _Zero that the forms compare with.
                    _box.Text = If(MaskRules.IsNumber(_kind), Class_Library.Functions.Float2Money(_defaultValue), _defaultValue)
                    MarkEdited()
                ElseIf MaskRules.IsNumber(_kind) Then
                    _box.Text = MaskRules.Unformat(_box.Text)
                End If
            End If
            Dim ok As Boolean = MyBase.Commit(dataSource, rowNum)
            If _editing Then
                _editing = False
                ' A value the handler gives to txt (a code padded to its level, a refused number
                ' cleared) becomes the cell's.
                If ok Then _leaving = dataSource
                _leavingRow = rowNum
                Try
                    RaiseEvent txtLeave(Me, EventArgs.Empty)
                Finally
                    _leaving = Nothing
                End Try
            End If
            Return ok
        End Function

        Protected Overrides Sub Abort(ByVal rowNum As Integer)
            _editing = False
            _button.Visible = False
            _list.Visible = False
            MyBase.Abort(rowNum)
        End Sub

        Protected Overrides Sub ConcedeFocus()
            _button.Visible = False
            _list.Visible = False
            MyBase.ConcedeFocus()
        End Sub

        Private Sub _box_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _box.KeyDown
            RaiseEvent txtKeyDown(Me, e)
        End Sub

        Private Sub _box_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles _box.KeyPress
            ' The character of a key that moved the edit on (Tab) reaches the box after it was hidden;
            ' it is not typed here, and the box is not left marked as edited for a later commit.
            If Not _box.Visible Then
                SetNavigating(True)
                e.Handled = True
                Return
            End If
            RaiseEvent txtKeyPress(Me, e)
            If Not e.Handled AndAlso Not _box.ReadOnly Then MaskRules.FilterKey(_kind, _box, e, _maxFix, _maxFloat)
        End Sub

        Private Sub _box_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _box.TextChanged
            If Not _loading Then RaiseEvent txtChange(Me, e)
        End Sub

        Private Sub _button_Click(ByVal sender As Object, ByVal e As EventArgs) Handles _button.Click
            _box.Focus()
            RaiseEvent btnClick(Me, EventArgs.Empty)
        End Sub

        Private Sub _list_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _list.SelectedIndexChanged
            If _loading OrElse _list.SelectedIndex < 0 Then Return
            _box.Text = _list.Text
            If _list.Visible Then MarkEdited()
            RaiseEvent cmbTextChanged(_list.SelectedIndex, _list.Text)
        End Sub

        Private Sub _list_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _list.KeyDown
            RaiseEvent txtKeyDown(Me, e)
        End Sub

    End Class

End Namespace
