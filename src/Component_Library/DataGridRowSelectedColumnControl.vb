Namespace Component_Library

    ''' <summary>
    ''' A text column of a list grid that shows the whole current row in the selection colours.
    ''' In a read-only grid a click only moves the row: no edit box is opened.
    ''' </summary>
    Public Class DataGridRowSelectedColumnControl
        Inherits DataGridTextBoxColumn

        ''' <summary>
        ''' The grid whose CurrentCellChanged this column listens to. It is handed back to Watch so
        ''' the handler moves when the column goes to another grid or leaves one.
        ''' </summary>
        Private _grid As DataGrid

        Protected Overrides Sub SetDataGridInColumn(ByVal value As DataGrid)
            MyBase.SetDataGridInColumn(value)
            ' Watch unhooks the old grid, hooks the new one and returns it. Called again with the
            ' same grid, it changes nothing, so the handler is not added twice.
            _grid = RowSelection.Watch(_grid, value)
        End Sub

        Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
            ' Only the current row swaps in brushes of the table style's selection colours. The
            ' Using block disposes these, while the brushes passed in stay with the caller.
            If RowSelection.IsCurrent(Me, rowNum) Then
                ' DataGridTableStyle is not Nothing here, since IsCurrent is true only when the
                ' column has a style.
                Using back As New SolidBrush(DataGridTableStyle.SelectionBackColor), fore As New SolidBrush(DataGridTableStyle.SelectionForeColor)
                    MyBase.Paint(g, bounds, source, rowNum, back, fore, alignToRight)
                End Using
            Else
                MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
            End If
        End Sub

        Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal displayText As String, ByVal cellIsVisible As Boolean)
            ' Any one of three read-only flags (the cell's, the column's or the table style's) is
            ' enough to open no edit box; otherwise the text column edits as usual.
            If [readOnly] OrElse Me.ReadOnly OrElse (DataGridTableStyle IsNot Nothing AndAlso DataGridTableStyle.ReadOnly) Then Return
            MyBase.Edit(source, rowNum, bounds, [readOnly], displayText, cellIsVisible)
        End Sub

    End Class

    ''' <summary>
    ''' A check box column that shows the whole current row in the selection colours.
    ''' </summary>
    Public Class DataGridRowSelectedBoolColumn
        Inherits DataGridBoolColumn

        Private _grid As DataGrid

        ''' <summary>
        ''' The grid hookup works as it does for the text column. This column has no Edit override,
        ''' so its check boxes edit as DataGridBoolColumn does.
        ''' </summary>
        Protected Overrides Sub SetDataGridInColumn(ByVal value As DataGrid)
            MyBase.SetDataGridInColumn(value)
            _grid = RowSelection.Watch(_grid, value)
        End Sub

        Protected Overrides Sub Paint(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal backBrush As Brush, ByVal foreBrush As Brush, ByVal alignToRight As Boolean)
            If RowSelection.IsCurrent(Me, rowNum) Then
                Using back As New SolidBrush(DataGridTableStyle.SelectionBackColor), fore As New SolidBrush(DataGridTableStyle.SelectionForeColor)
                    MyBase.Paint(g, bounds, source, rowNum, back, fore, alignToRight)
                End Using
            Else
                MyBase.Paint(g, bounds, source, rowNum, backBrush, foreBrush, alignToRight)
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Repaints a grid when its current cell moves, so the row-selected columns follow the row.
    ''' </summary>
    Friend NotInheritable Class RowSelection

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Each column subscribes on its own, so a grid with three such columns gets three
        ''' handlers, each invalidating it. Unhooking one column leaves the others in place.
        ''' </summary>
        Friend Shared Function Watch(ByVal oldGrid As DataGrid, ByVal newGrid As DataGrid) As DataGrid
            If newGrid Is oldGrid Then Return oldGrid
            If oldGrid IsNot Nothing Then RemoveHandler oldGrid.CurrentCellChanged, AddressOf CurrentCellChanged
            If newGrid IsNot Nothing Then AddHandler newGrid.CurrentCellChanged, AddressOf CurrentCellChanged
            Return newGrid
        End Function

        Private Shared Sub CurrentCellChanged(ByVal sender As Object, ByVal e As EventArgs)
            ' The whole grid is invalidated so the row that was current loses the selection
            ' colours and the new current row gets them.
            CType(sender, Control).Invalidate()
        End Sub

        ''' <summary>
        ''' Returns False when the column is in no table style or the style is in no grid. Through
        ''' the DataGrid type, it reads the base CurrentRowIndex, not one that a subclass shadows.
        ''' </summary>
        Friend Shared Function IsCurrent(ByVal column As DataGridColumnStyle, ByVal rowNum As Integer) As Boolean
            Return column.DataGridTableStyle IsNot Nothing AndAlso column.DataGridTableStyle.DataGrid IsNot Nothing AndAlso
                   column.DataGridTableStyle.DataGrid.CurrentRowIndex = rowNum
        End Function

    End Class

End Namespace
