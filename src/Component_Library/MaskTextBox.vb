Namespace Component_Library

    ''' <summary>
    ''' A text box that takes only what its MaskType allows and shows it as the program reads it
    ''' back: money with thousands separators and K_Float decimals (ValueOfMoney gives the number),
    ''' dates as yyyy/mm/dd, times as hh:mm. Enter moves to the next control when MoveWithEnter is set.
    ''' </summary>
    Public Class MaskTextBox
        Inherits TextBox

        Public Enum [Type]
            None
            Normal
            Text
            txt
            Any
            [String]
            Alpha
            AlfaNumeric
            MaskedTextBox
            Digit
            Number
            NUMERIC
            Num
            Int
            [Integer]
            NumberInt
            numString
            Code
            No
            FixSend
            NumberFloat
            NUMERIC_DOUBLE
            Percent
            Fixed
            Money
            Mony
            MoneyNumeric
            Price
            NumberSeparator
            [Date]
            LongDate
            DateTime
            Time
        End Enum

        Public Enum styles
            Normal
            Flat
            Under
            OneButton
            OfficeXP
            Silver
            Green
            Custom2
            FlatBlue
            FlatBrown
            FlatGreen
            FlatOrange
        End Enum

        Private _maskType As [Type] = [Type].None
        Private _kind As MaskKind = MaskKind.Text
        Private _style As styles = styles.Normal
        Private _maxFix As Integer
        Private _maxFloat As Integer
        Private _maxValue As String
        Private _minValue As String
        Private _moveWithEnter As Boolean

        Public Property MaskType() As [Type]
            Get
                Return _maskType
            End Get
            Set(ByVal value As [Type])
                _maskType = value
                _kind = MaskRules.KindOf(value.ToString())
                If MyBase.Text <> "" Then MyBase.Text = MaskRules.Display(_kind, MyBase.Text, _maxFloat)
            End Set
        End Property

        ''' <summary>
        ''' The look chosen in the designer; kept with the control.
        ''' </summary>
        Public Property FlatComboStyle() As styles
            Get
                Return _style
            End Get
            Set(ByVal value As styles)
                _style = value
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
        ''' Largest number accepted; a larger one becomes this on leaving. Nothing: no limit.
        ''' </summary>
        Public Property MaxValue() As String
            Get
                Return _maxValue
            End Get
            Set(ByVal value As String)
                _maxValue = value
            End Set
        End Property

        ''' <summary>
        ''' Smallest number accepted; a smaller one becomes this on leaving. Nothing: no limit.
        ''' </summary>
        Public Property MinValue() As String
            Get
                Return _minValue
            End Get
            Set(ByVal value As String)
                _minValue = value
            End Set
        End Property

        Public Property MoveWithEnter() As Boolean
            Get
                Return _moveWithEnter
            End Get
            Set(ByVal value As Boolean)
                _moveWithEnter = value
            End Set
        End Property

        ''' <summary>
        ''' The amount shown, as a number: "1,500.25" gives 1500.25, an empty box 0.
        ''' </summary>
        Public ReadOnly Property ValueOfMoney() As Double
            Get
                Return CDbl(MaskRules.ToNumber(MyBase.Text))
            End Get
        End Property

        ''' <summary>
        ''' Text given to the box is shown formatted by the mask (a money amount with separators,
        ''' a date as yyyy/mm/dd).
        ''' </summary>
        Public Overrides Property Text() As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                MyBase.Text = MaskRules.Display(_kind, value, _maxFloat)
            End Set
        End Property

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Not Me.ReadOnly Then MaskRules.FilterKey(_kind, Me, e, _maxFix, _maxFloat)
            MyBase.OnKeyPress(e)
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If Not e.Handled AndAlso _moveWithEnter AndAlso e.KeyCode = Keys.Enter AndAlso Not Multiline Then
                Dim f As Form = FindForm()
                If f IsNot Nothing Then f.SelectNextControl(Me, True, True, True, True)
                e.Handled = True
                e.SuppressKeyPress = True
            End If
        End Sub

        ''' <summary>
        ''' On leaving, what was typed is shown formatted and held within MinValue..MaxValue, before
        ''' the Leave handlers read it.
        ''' </summary>
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Dim t As String = MaskRules.Display(_kind, MyBase.Text, _maxFloat)
            If MaskRules.IsNumber(_kind) AndAlso t <> "" Then
                Dim v As Decimal = MaskRules.ToNumber(t)
                If _maxValue IsNot Nothing AndAlso _maxValue <> "" AndAlso v > MaskRules.ToNumber(_maxValue) Then t = MaskRules.Display(_kind, _maxValue, _maxFloat)
                If _minValue IsNot Nothing AndAlso _minValue <> "" AndAlso v < MaskRules.ToNumber(_minValue) Then t = MaskRules.Display(_kind, _minValue, _maxFloat)
            End If
            If t <> MyBase.Text Then MyBase.Text = t
            MyBase.OnLeave(e)
        End Sub

    End Class

End Namespace
