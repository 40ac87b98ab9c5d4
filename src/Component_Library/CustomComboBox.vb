Namespace Component_Library

    ''' <summary>
    ''' A combo box whose items can carry a tag (AddItem, IteamTag, FindTag), e.g. a currency name
    ''' shown with its id as tag.
    ''' </summary>
    Public Class CustomComboBox
        Inherits ComboBox

        Public Enum styles
            Standard
            Flat
            XP
            Silver
            Condal
            RGC
            OwnerDrawFixed
            Yellow
            DarkRed
            FlatBlue
            FlatBrown
            FlatGreen
            FlatOrange
        End Enum

        ''' <summary>
        ''' An item added with AddItem: shows its text, keeps its tag.
        ''' </summary>
        Private Class TaggedItem
            Public ReadOnly Text As String
            Public ReadOnly Tag As String

            Public Sub New(ByVal text As String, ByVal tag As String)
                Me.Text = text
                Me.Tag = tag
            End Sub

            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        Private _style As styles = styles.Standard
        Private _styleSet As Boolean
        Private _firstBack As Color

        ''' <summary>
        ''' The style given in the designer keeps the designer's colours; a style set later colours
        ''' the box.
        ''' </summary>
        Public Property FlatComboStyle() As styles
            Get
                Return _style
            End Get
            Set(ByVal value As styles)
                _style = value
                If Not _styleSet Then
                    _styleSet = True
                    _firstBack = BackColor
                    Return
                End If
                Dim c As Color = SchemeColors.Accent(value.ToString())
                BackColor = If(c.IsEmpty, _firstBack, SchemeColors.Tint(c, 0.8))
            End Set
        End Property

        ''' <summary>
        ''' Adds an item showing text and carrying tag.
        ''' </summary>
        Public Sub AddItem(ByVal text As Object, ByVal tag As String)
            Items.Add(New TaggedItem(Convert.ToString(text), tag))
        End Sub

        ''' <summary>
        ''' The tag of item index, or of the selected item when no index is given; "" when the item
        ''' has none.
        ''' </summary>
        Public ReadOnly Property IteamTag(Optional ByVal index As Integer = -1) As String
            Get
                If index < 0 Then index = SelectedIndex
                If index < 0 OrElse index >= Items.Count Then Return ""
                Dim item As TaggedItem = TryCast(Items(index), TaggedItem)
                Return If(item Is Nothing, "", item.Tag)
            End Get
        End Property

        ''' <summary>
        ''' The index of the item carrying tag, -1 when there is none.
        ''' </summary>
        Public Function FindTag(ByVal tag As String) As Integer
            For i As Integer = 0 To Items.Count - 1
                Dim item As TaggedItem = TryCast(Items(i), TaggedItem)
                If item IsNot Nothing AndAlso item.Tag = tag Then Return i
            Next
            Return -1
        End Function

    End Class

End Namespace
