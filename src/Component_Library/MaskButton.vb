Namespace Component_Library

    ''' <summary>
    ''' A button coloured by a scheme. The scheme given in the designer keeps the designer's
    ''' colours; a scheme set later (e.g. the red/amber blinking of a button) colours the button,
    ''' and a scheme without colour of its own (None, Button_Scheme …) brings the first colours back.
    ''' </summary>
    Public Class MaskButton
        Inherits Button

        Public Enum Scheme
            None
            NotSet
            Standard
            Button_Scheme
            Disabled_Scheme
            White
            Farsi
            red
            Blue
            LightBlue
            BlueWhite
            Wheat
            Warning
            Orange
            amber
            GRAY
            Skin
            Office2003
            Office2003_2
            BNI
            DataBase
            Pink
            Olive
            OliveGreen
            Green
            Brown
        End Enum

        Public Enum [Type]
            None
            Normal
            Standard
            StandardButtons
            DEFAULTS
            Alpha
            Button
            Text
            Rounded
            Print
            View
            OK
            CANCEL
            ADD
            [Exit]
        End Enum

        Private _scheme As Scheme = Scheme.None
        Private _schemeSet As Boolean
        Private _firstBack As Color
        Private _firstFore As Color
        Private _maskType As [Type] = [Type].None

        Public Property SchemeColor() As Scheme
            Get
                Return _scheme
            End Get
            Set(ByVal value As Scheme)
                _scheme = value
                If Not _schemeSet Then
                    _schemeSet = True
                    _firstBack = BackColor
                    _firstFore = ForeColor
                    Return
                End If
                Dim c As Color = SchemeColors.Accent(value.ToString())
                If c.IsEmpty Then
                    BackColor = _firstBack
                    ForeColor = _firstFore
                Else
                    UseVisualStyleBackColor = False
                    BackColor = SchemeColors.Tint(c, 0.6)
                    ForeColor = If(c.GetBrightness() > 0.85F, Color.Black, SchemeColors.Shade(c, 0.45))
                End If
            End Set
        End Property

        ''' <summary>
        ''' The kind of button chosen in the designer; kept with the control.
        ''' </summary>
        Public Property MaskType() As [Type]
            Get
                Return _maskType
            End Get
            Set(ByVal value As [Type])
                _maskType = value
            End Set
        End Property

    End Class

End Namespace
