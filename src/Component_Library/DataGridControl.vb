Namespace Component_Library

    ''' <summary>
    ''' The program's grid. It raises CurrentRowChange when the current row changes and
    ''' EnterKeyPressed on Enter (or, with MoveWithEnter, moves to the next cell); it fits the
    ''' columns of table style SetColumnSize to its width (ColumnResize: -1 all columns, n column n,
    ''' -2 none), shows a cell's text as a tip when Tip is set, and focuses a cell with FocusCell.
    ''' </summary>
    Public Class DataGridControl
        Inherits DataGrid

        Public Enum Scheme
            None
            Normal
            [Default]
            Standard
            Classic
            Office
            Blue
            LightBlue
            Orange
            Black160
            Skin
            TrackingDatabase
            OliveGreen
        End Enum

        Public Enum SetSizeType
            UnChanged = -1
            RowHightSet1 = 1
        End Enum

        Public Enum ColumnMode
            AllColumns = -1
        End Enum

        Public Enum ColumnRS
            Normal = -1
            EnableNo = -2
        End Enum

        Public Enum resizeType
            [On] = -1
        End Enum

        Public Delegate Sub CurrentRowChangeEventHandler(ByVal e As EventArgs)
        Public Delegate Sub EnterKeyPressedEventHandler(ByRef msg As Message, ByVal keyData As Keys)

        Public Event CurrentRowChange As CurrentRowChangeEventHandler
        Public Event EnterKeyPressed As EnterKeyPressedEventHandler

        Private _scheme As Scheme = Scheme.None
        Private _schemeSet As Boolean
        Private _first() As Color
        Private _moveWithEnter As Boolean
        Private _tip As Boolean
        Private _toolTip As ToolTip
        Private _tipText As String = ""
        Private _setColumnSize As Integer = -1
        Private _columnResize As Integer = -1
        Private _tableStylesIndex As Integer = -1
        Private _lastRow As Integer = -2
        Private ReadOnly _firstWidths As New Dictionary(Of DataGridColumnStyle, Integer)

        ''' <summary>
        ''' The scheme given in the designer keeps the designer's colours; a scheme set later
        ''' colours the caption, headers and selection.
        ''' </summary>
        Public Property SchemeColor() As Scheme
            Get
                Return _scheme
            End Get
            Set(ByVal value As Scheme)
                _scheme = value
                If Not _schemeSet Then
                    _schemeSet = True
                    _first = New Color() {CaptionBackColor, CaptionForeColor, HeaderBackColor, HeaderForeColor, SelectionBackColor, SelectionForeColor}
                    Return
                End If
                Dim c As Color = SchemeColors.Accent(value.ToString())
                If c.IsEmpty Then
                    CaptionBackColor = _first(0) : CaptionForeColor = _first(1)
                    HeaderBackColor = _first(2) : HeaderForeColor = _first(3)
                    SelectionBackColor = _first(4) : SelectionForeColor = _first(5)
                Else
                    CaptionBackColor = c : CaptionForeColor = SchemeColors.Contrast(c)
                    HeaderBackColor = SchemeColors.Tint(c, 0.5) : HeaderForeColor = SchemeColors.Shade(c, 0.6)
                    SelectionBackColor = SchemeColors.Shade(c, 0.2) : SelectionForeColor = SchemeColors.Contrast(SelectionBackColor)
                End If
            End Set
        End Property

        ''' <summary>
        ''' Enter moves to the next cell (when no EnterKeyPressed handler takes it).
        ''' </summary>
        Public Property MoveWithEnter() As Boolean
            Get
                Return _moveWithEnter
            End Get
            Set(ByVal value As Boolean)
                _moveWithEnter = value
            End Set
        End Property

        ''' <summary>
        ''' Shows the text of the cell under the mouse as a tip.
        ''' </summary>
        Public Property Tip() As Boolean
            Get
                Return _tip
            End Get
            Set(ByVal value As Boolean)
                _tip = value
                If value AndAlso _toolTip Is Nothing Then _toolTip = New ToolTip()
                If Not value AndAlso _toolTip IsNot Nothing Then _toolTip.SetToolTip(Me, "") : _tipText = ""
            End Set
        End Property

        ''' <summary>
        ''' The index of the table style whose columns are fitted to the grid's width; -1 none.
        ''' </summary>
        Public Property SetColumnSize() As Integer
            Get
                Return _setColumnSize
            End Get
            Set(ByVal value As Integer)
                _setColumnSize = value
                FitColumns()
            End Set
        End Property

        ''' <summary>
        ''' How the columns are fitted: -1 all in proportion, n (0 or more) column n takes the
        ''' rest of the width, -2 not at all.
        ''' </summary>
        Public Property ColumnResize() As Integer
            Get
                Return _columnResize
            End Get
            Set(ByVal value As Integer)
                _columnResize = value
                FitColumns()
            End Set
        End Property

        ''' <summary>
        ''' Uses table style value for the bound table (by giving it the table's name).
        ''' </summary>
        Public Property TableStylesIndex() As Integer
            Get
                Return _tableStylesIndex
            End Get
            Set(ByVal value As Integer)
                _tableStylesIndex = value
                If value < 0 OrElse value >= TableStyles.Count Then Return
                Dim name As String = BoundTableName()
                If name = "" Then Return
                For i As Integer = 0 To TableStyles.Count - 1
                    If i <> value AndAlso TableStyles(i).MappingName = name Then TableStyles(i).MappingName = ""
                Next
                TableStyles(value).MappingName = name
            End Set
        End Property

        ''' <summary>
        ''' The current row; -1 when the list has no rows, as the .NET grid gives it (Mono's grid
        ''' keeps row 0 then).
        ''' </summary>
        Public Shadows Property CurrentRowIndex() As Integer
            Get
                If ListManager IsNot Nothing AndAlso ListManager.Count = 0 Then Return -1
                Return MyBase.CurrentRowIndex
            End Get
            Set(ByVal value As Integer)
                MyBase.CurrentRowIndex = value
            End Set
        End Property

        ''' <summary>
        ''' The value of column col in the current row.
        ''' </summary>
        Public Function CurrentItem(ByVal col As Integer) As Object
            Return Me(CurrentRowIndex, col)
        End Function

        ''' <summary>
        ''' Makes (row, col) the current cell and gives the grid the focus.
        ''' </summary>
        Public Sub FocusCell(ByVal row As Integer, ByVal col As Integer)
            If Not ContainsFocus Then Focus()
            CurrentCell = New DataGridCell(row, col)
        End Sub

        ''' <summary>
        ''' FocusCell for the columns of table style styleIndex (the style in use).
        ''' </summary>
        Public Sub FocusCell(ByVal styleIndex As Integer, ByVal row As Integer, ByVal col As Integer)
            FocusCell(row, col)
        End Sub

        Private Function BoundTableName() As String
            Dim view As DataView = TryCast(DataSource, DataView)
            If view IsNot Nothing AndAlso view.Table IsNot Nothing Then Return view.Table.TableName
            Dim table As DataTable = TryCast(DataSource, DataTable)
            If table IsNot Nothing Then Return table.TableName
            If DataMember IsNot Nothing Then Return DataMember
            Return ""
        End Function

        ''' <summary>
        ''' Fits the visible columns of table style SetColumnSize to the width inside the row
        ''' headers and the vertical scroll bar.
        ''' </summary>
        Private Sub FitColumns()
            If _setColumnSize < 0 OrElse _setColumnSize >= TableStyles.Count OrElse _columnResize < -1 Then Return
            Dim style As DataGridTableStyle = TableStyles(_setColumnSize)
            Dim cols As New List(Of DataGridColumnStyle)
            For Each col As DataGridColumnStyle In style.GridColumnStyles
                If col.Width > 0 Then cols.Add(col)
            Next
            If cols.Count = 0 Then Return
            Dim avail As Integer = ClientSize.Width - 4
            If style.RowHeadersVisible AndAlso RowHeadersVisible Then avail -= style.RowHeaderWidth
            If VertScrollBar IsNot Nothing AndAlso VertScrollBar.Visible Then avail -= VertScrollBar.Width
            If avail <= cols.Count * 10 Then Return
            If _columnResize >= 0 AndAlso _columnResize < style.GridColumnStyles.Count Then
                Dim target As DataGridColumnStyle = style.GridColumnStyles(_columnResize)
                Dim others As Integer = 0
                For Each col As DataGridColumnStyle In cols
                    If col IsNot target Then others += col.Width
                Next
                target.Width = Math.Max(20, avail - others)
            Else
                Dim total As Integer = 0
                For Each col As DataGridColumnStyle In cols
                    If Not _firstWidths.ContainsKey(col) Then _firstWidths(col) = col.Width
                    total += _firstWidths(col)
                Next
                For Each col As DataGridColumnStyle In cols
                    col.Width = Math.Max(10, CInt(_firstWidths(col) * CDbl(avail) / total))
                Next
            End If
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            FitColumns()
        End Sub

        Private _list As System.ComponentModel.IBindingList

        ''' <summary>
        ''' The grid watches its list before binding to it: when a list is filled again (Reset) or
        ''' gets its first row, Mono's DataGrid moves to that row before it has made room for the
        ''' rows, fails, and (the DataView swallowing the failure) never learns of them; binding
        ''' again first makes the room.
        ''' </summary>
        Public Shadows Property DataSource() As Object
            Get
                Return MyBase.DataSource
            End Get
            Set(ByVal value As Object)
                If _list IsNot Nothing Then RemoveHandler _list.ListChanged, AddressOf List_ListChanged
                Dim list As Object = value
                If TypeOf list Is System.ComponentModel.IListSource Then list = CType(list, System.ComponentModel.IListSource).GetList()
                _list = TryCast(list, System.ComponentModel.IBindingList)
                If _list IsNot Nothing Then AddHandler _list.ListChanged, AddressOf List_ListChanged
                MyBase.DataSource = value
            End Set
        End Property

        Private Sub List_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
            If e.ListChangedType = System.ComponentModel.ListChangedType.Reset OrElse
               (e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded AndAlso _list.Count = 1) Then
                Rebind()
            End If
        End Sub

        ''' <summary>Binds the grid again to its source and member, which makes room for the rows.</summary>
        Private Sub Rebind()
            Dim source As Object = MyBase.DataSource
            Dim member As String = DataMember
            MyBase.SetDataBinding(Nothing, "")
            MyBase.SetDataBinding(source, member)
            ' binding again is no move of the user's: CurrentRowChange waits for one
            _lastRow = CurrentRowIndex
        End Sub

        Private _cm As CurrencyManager
        Private _count As Integer

        ''' <summary>
        ''' SetDataBinding watches the list as DataSource does, through its position: when it moves
        ''' in a list that had no rows and now has some, the grid is bound again before Mono's
        ''' DataGrid moves there (its handler comes after this one).
        ''' </summary>
        Public Shadows Sub SetDataBinding(ByVal dataSource As Object, ByVal dataMember As String)
            If _cm IsNot Nothing Then RemoveHandler _cm.PositionChanged, AddressOf Cm_PositionChanged
            _cm = CType(BindingContext(dataSource, dataMember), CurrencyManager)
            _count = _cm.Count
            AddHandler _cm.PositionChanged, AddressOf Cm_PositionChanged
            MyBase.SetDataBinding(dataSource, dataMember)
        End Sub

        Private Sub Cm_PositionChanged(ByVal sender As Object, ByVal e As EventArgs)
            If _count = 0 AndAlso _cm.Count > 0 Then Rebind()
            _count = _cm.Count
        End Sub

        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            _lastRow = -2
            MyBase.OnDataSourceChanged(e)
        End Sub

        ''' <summary>
        ''' Mono's grid edits the current cell when it is entered, even when it shows no row there
        ''' (an empty read-only grid) and fails; then the grid is entered without the edit (and
        ''' without raising Enter, which no screen handles on a grid).
        ''' </summary>
        Protected Overrides Sub OnEnter(ByVal e As EventArgs)
            Dim cm As CurrencyManager = ListManager
            If cm IsNot Nothing Then
                Dim list As System.ComponentModel.IBindingList = TryCast(cm.List, System.ComponentModel.IBindingList)
                Dim editRow As Integer = If(Not [ReadOnly] AndAlso list IsNot Nothing AndAlso list.AllowNew, 1, 0)
                If MyBase.CurrentRowIndex >= cm.Count + editRow Then Return
            End If
            MyBase.OnEnter(e)
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If CurrentRowIndex <> _lastRow Then
                _lastRow = CurrentRowIndex
                RaiseEvent CurrentRowChange(e)
            End If
        End Sub

        ''' <summary>
        ''' Enter (also while a cell is being edited) goes to the EnterKeyPressed handlers; without
        ''' one, MoveWithEnter moves to the next cell as Tab does.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If keyData = Keys.Enter Then
                If EnterKeyPressedEvent IsNot Nothing Then
                    RaiseEvent EnterKeyPressed(msg, keyData)
                    Return True
                End If
                If _moveWithEnter Then
                    ProcessGridKey(New KeyEventArgs(Keys.Tab))
                    Return True
                End If
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Not _tip Then Return
            Dim text As String = ""
            Dim hit As HitTestInfo = HitTest(e.X, e.Y)
            If hit.Type = HitTestType.Cell Then
                Try
                    text = Convert.ToString(Me(hit.Row, hit.Column))
                Catch ex As Exception
                    text = ""
                End Try
            End If
            If text <> _tipText Then
                _tipText = text
                _toolTip.SetToolTip(Me, text)
            End If
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso _toolTip IsNot Nothing Then _toolTip.Dispose()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
