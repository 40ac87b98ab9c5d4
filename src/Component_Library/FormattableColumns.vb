Namespace Component_Library

    ''' <summary>
    ''' Given to SetCellFormat before a cell is painted: the handler may change the brushes, e.g.
    ''' to colour the current or a checked row.
    ''' </summary>
    Public Class DataGridFormatCellEventArgs
        Inherits EventArgs

        Private ReadOnly _row As Integer
        Private _backBrush As Brush
        Private _foreBrush As Brush

        Public Sub New(ByVal row As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush)
            _row = row
            _backBrush = backBrush
            _foreBrush = foreBrush
        End Sub

        Public ReadOnly Property Row() As Integer
            Get
                Return _row
            End Get
        End Property

        Public Property BackBrush() As Brush
            Get
                Return _backBrush
            End Get
            Set(ByVal value As Brush)
                _backBrush = value
            End Set
        End Property

        Public Property ForeBrush() As Brush
            Get
                Return _foreBrush
            End Get
            Set(ByVal value As Brush)
                _foreBrush = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Given to BoolValueChanged: the row whose check value changed and its new value.
    ''' </summary>
    Public Class BoolValueChangedEventArgs
        Inherits EventArgs

        Private ReadOnly _row As Integer
        Private ReadOnly _boolValue As Boolean

        Public Sub New(ByVal row As Integer, ByVal boolValue As Boolean)
            _row = row
            _boolValue = boolValue
        End Sub

        Public ReadOnly Property Row() As Integer
            Get
                Return _row
            End Get
        End Property

        Public ReadOnly Property BoolValue() As Boolean
            Get
                Return _boolValue
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A text column formatted by its Format, whose cells the form may colour in SetCellFormat.
    ''' </summary>
    Public Class FormattableTextBoxColumn
        Inherits DataGridTextBoxColumn

        Public Event SetCellFormat(ByVal sender As Object, ByVal e As DataGridFormatCellEventArgs)

        Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
            Dim e As New DataGridFormatCellEventArgs(rowNum, backBrush, foreBrush)
            RaiseEvent SetCellFormat(Me, e)
            MyBase.Paint(g, bounds, source, rowNum, e.BackBrush, e.ForeBrush, alignToRight)
        End Sub

    End Class

    ''' <summary>
    ''' A check box column whose cells the form may colour in SetCellFormat. A click or Space on
    ''' a cell writes the new value to the row at once and raises BoolValueChanged.
    ''' </summary>
    Public Class FormattableBooleanColumn
        Inherits DataGridBoolColumn

        Public Event SetCellFormat(ByVal sender As Object, ByVal e As DataGridFormatCellEventArgs)
        Public Event BoolValueChanged(ByVal sender As Object, ByVal e As BoolValueChangedEventArgs)

        Private WithEvents _grid As DataGrid

        Protected Overrides Sub SetDataGridInColumn(ByVal value As DataGrid)
            MyBase.SetDataGridInColumn(value)
            _grid = value
        End Sub

        Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
            Dim e As New DataGridFormatCellEventArgs(rowNum, backBrush, foreBrush)
            RaiseEvent SetCellFormat(Me, e)
            MyBase.Paint(g, bounds, source, rowNum, e.BackBrush, e.ForeBrush, alignToRight)
        End Sub

        Protected Overrides Sub SetColumnValueAtRow(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal value As Object)
            Dim before As Object = GetColumnValueAtRow(source, rowNum)
            MyBase.SetColumnValueAtRow(source, rowNum, value)
            Dim after As Object = GetColumnValueAtRow(source, rowNum)
            If Not Object.Equals(before, after) Then
                RaiseEvent BoolValueChanged(Me, New BoolValueChangedEventArgs(rowNum, Object.Equals(after, TrueValue)))
            End If
        End Sub

        ''' <summary>
        ''' After the grid has toggled a cell of this column, its value is written to the row.
        ''' </summary>
        Private Sub CommitToggle()
            If _grid Is Nothing OrElse _grid.ReadOnly OrElse Me.ReadOnly Then Return
            Dim style As DataGridTableStyle = DataGridTableStyle
            If style Is Nothing OrElse _grid.CurrentCell.ColumnNumber < 0 OrElse _grid.CurrentCell.ColumnNumber >= style.GridColumnStyles.Count Then Return
            If style.GridColumnStyles(_grid.CurrentCell.ColumnNumber) IsNot Me Then Return
            _grid.EndEdit(Me, _grid.CurrentRowIndex, False)
        End Sub

        Private Sub _grid_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles _grid.MouseUp
            If _grid.HitTest(e.X, e.Y).Type = DataGrid.HitTestType.Cell Then CommitToggle()
        End Sub

        Private Sub _grid_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles _grid.KeyUp
            If e.KeyCode = Keys.Space Then CommitToggle()
        End Sub

    End Class

End Namespace
