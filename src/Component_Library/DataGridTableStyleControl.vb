Namespace Component_Library

    ''' <summary>
    ''' A table style coloured by a scheme. The scheme given in the designer keeps the designer's
    ''' colours; a scheme set later (e.g. green for purchase invoices) colours the headers, the
    ''' selection, the alternate rows and the grid lines.
    ''' </summary>
    Public Class DataGridTableStyleControl
        Inherits DataGridTableStyle

        Public Enum Scheme
            custom
            Blue
            BlueOcean
            Green
            OliveDrab
            OliveGreen
            Orange
            Brown
            Past
            Scheme2
            RedWine
            Konsooli
            Skin
            BLACK
            Black250
            TrackingDatabase
        End Enum

        ''' <summary>
        ''' Mono's grid refuses a second style with the mapping name of another, the empty name
        ''' too; until the form names its table, each style has a name of its own.
        ''' </summary>
        Public Sub New()
            MappingName = "style" & Guid.NewGuid().ToString("N")
        End Sub

        ''' <summary>
        ''' When the form names its table after binding, Mono's grid gives this style a column for
        ''' every column of the table besides its own; as on .NET, a style with columns keeps only
        ''' its own (an empty one keeps the table's).
        ''' </summary>
        Protected Overrides Sub OnMappingNameChanged(ByVal e As EventArgs)
            Dim own As New List(Of DataGridColumnStyle)(GridColumnStyles.Cast(Of DataGridColumnStyle)())
            MyBase.OnMappingNameChanged(e)
            If own.Count = 0 Then Return
            For i As Integer = GridColumnStyles.Count - 1 To 0 Step -1
                If Not own.Contains(GridColumnStyles(i)) Then GridColumnStyles.RemoveAt(i)
            Next
        End Sub

        Private _scheme As Scheme = Scheme.custom
        Private _schemeSet As Boolean
        Private _first() As Color

        Public Property SchemeColor() As Scheme
            Get
                Return _scheme
            End Get
            Set(ByVal value As Scheme)
                _scheme = value
                If Not _schemeSet Then
                    _schemeSet = True
                    _first = New Color() {HeaderBackColor, HeaderForeColor, SelectionBackColor, SelectionForeColor, AlternatingBackColor, GridLineColor}
                    Return
                End If
                Dim c As Color = SchemeColors.Accent(value.ToString())
                If c.IsEmpty Then
                    HeaderBackColor = _first(0) : HeaderForeColor = _first(1)
                    SelectionBackColor = _first(2) : SelectionForeColor = _first(3)
                    AlternatingBackColor = _first(4) : GridLineColor = _first(5)
                Else
                    HeaderBackColor = c : HeaderForeColor = SchemeColors.Contrast(c)
                    SelectionBackColor = SchemeColors.Shade(c, 0.25) : SelectionForeColor = SchemeColors.Contrast(SelectionBackColor)
                    AlternatingBackColor = SchemeColors.Tint(c, 0.85) : GridLineColor = SchemeColors.Tint(c, 0.5)
                End If
            End Set
        End Property

    End Class

End Namespace
