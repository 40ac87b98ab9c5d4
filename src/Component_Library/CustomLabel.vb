Imports System.Drawing.Drawing2D

Namespace Component_Library

    ''' <summary>
    ''' A title label: its background runs from Color1 to Color2 in the LinearGradient direction,
    ''' and its text is drawn with a 3D effect in the Shadow colour.
    ''' </summary>
    Public Class CustomLabel
        Inherits Label

        ''' <summary>
        ''' OnPaint sorts these into four shadow offsets. None draws no shadow. Ghost and ShadowOut
        ''' use 3 px. Carved01, Emboss and EMBOSSED use -1 px. Every other value uses 2 px.
        ''' </summary>
        Public Enum Effect3D
            None
            Shadow
            ShadowOut
            shadowT
            Shadow_HL
            Ghost
            Emboss
            EMBOSSED
            Carved01
            Gradient
            _3DMode07
        End Enum

        ''' <summary>
        ''' Only Vertical, Wav, BottomTop, ForwardDiagonal and VIBackwardDiagonal change the brush
        ''' in OnPaint; Horizontal, E_W, Third and Silver1 all give the default left-to-right
        ''' gradient.
        ''' </summary>
        Public Enum LinearGradients
            Horizontal
            Vertical
            ForwardDiagonal
            VIBackwardDiagonal
            BottomTop
            E_W
            Third
            Silver1
            Wav
        End Enum

        ''' <summary>
        ''' While both colours stay Transparent, OnPaint paints no gradient. Setting either one
        ''' turns the gradient on, and the other end of the blend is then transparent.
        ''' </summary>
        Private _color1 As Color = Color.Transparent
        Private _color2 As Color = Color.Transparent
        Private _shadow As Color = Color.Gray
        Private _effect As Effect3D = Effect3D.None
        Private _gradient As LinearGradients = LinearGradients.Horizontal

        ''' <summary>
        ''' Each painting property's setter calls Invalidate, so a change shows at the next paint
        ''' without the caller refreshing the label.
        ''' </summary>
        Public Property Color1() As Color
            Get
                Return _color1
            End Get
            Set(ByVal value As Color)
                _color1 = value
                Invalidate()
            End Set
        End Property

        Public Property Color2() As Color
            Get
                Return _color2
            End Get
            Set(ByVal value As Color)
                _color2 = value
                Invalidate()
            End Set
        End Property

        ' Skin colours that a form's designer binds to the settings; the label keeps them.
        Public Property SkinColor1 As Color
        ''' <summary>
        ''' OnPaint never reads SkinColor1 or SkinColor2, so setting them neither repaints nor
        ''' recolours the label.
        ''' </summary>
        Public Property SkinColor2 As Color

        Public Property Shadow() As Color
            Get
                Return _shadow
            End Get
            Set(ByVal value As Color)
                _shadow = value
                Invalidate()
            End Set
        End Property

        Public Property Effect() As Effect3D
            Get
                Return _effect
            End Get
            Set(ByVal value As Effect3D)
                _effect = value
                Invalidate()
            End Set
        End Property

        Public Property LinearGradient() As LinearGradients
            Get
                Return _gradient
            End Get
            Set(ByVal value As LinearGradients)
                _gradient = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' MyBase.OnPaint is not called, so the label's own text drawing is replaced by the two
        ''' DrawString calls below; the plain background still comes from OnPaintBackground.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim r As Rectangle = ClientRectangle
            ' A LinearGradientBrush cannot be built on a rectangle of zero width or height, so an
            ' empty client area paints nothing.
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            If _color1 <> Color.Transparent OrElse _color2 <> Color.Transparent Then
                Dim c1 As Color = _color1, c2 As Color = _color2
                Dim mode As LinearGradientMode = LinearGradientMode.Horizontal
                Select Case _gradient
                    Case LinearGradients.Vertical, LinearGradients.Wav
                        mode = LinearGradientMode.Vertical
                    ' LinearGradientMode.Vertical runs top to bottom, so swapping the colours puts
                    ' Color2 at the top. With Color1 red and Color2 white, white at the top fades
                    ' to red at the bottom.
                    Case LinearGradients.BottomTop
                        mode = LinearGradientMode.Vertical
                        c1 = _color2 : c2 = _color1
                    Case LinearGradients.ForwardDiagonal
                        mode = LinearGradientMode.ForwardDiagonal
                    Case LinearGradients.VIBackwardDiagonal
                        mode = LinearGradientMode.BackwardDiagonal
                End Select
                Using b As New LinearGradientBrush(r, c1, c2, mode)
                    e.Graphics.FillRectangle(b, r)
                End Using
            End If

            ' The column of TextAlign picks Alignment and its row picks LineAlignment.
            ' BottomRight, for example, falls to both Case Else branches and becomes Far, Far.
            Using sf As New StringFormat()
                Select Case TextAlign
                    Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                        sf.Alignment = StringAlignment.Near
                    Case ContentAlignment.TopCenter, ContentAlignment.MiddleCenter, ContentAlignment.BottomCenter
                        sf.Alignment = StringAlignment.Center
                    Case Else
                        sf.Alignment = StringAlignment.Far
                End Select
                Select Case TextAlign
                    Case ContentAlignment.TopLeft, ContentAlignment.TopCenter, ContentAlignment.TopRight
                        sf.LineAlignment = StringAlignment.Near
                    Case ContentAlignment.MiddleLeft, ContentAlignment.MiddleCenter, ContentAlignment.MiddleRight
                        sf.LineAlignment = StringAlignment.Center
                    Case Else
                        sf.LineAlignment = StringAlignment.Far
                End Select
                If RightToLeft = RightToLeft.Yes Then sf.FormatFlags = StringFormatFlags.DirectionRightToLeft

                ' The shadow is the same text drawn in the Shadow colour at an offset. Ghost gives
                ' (3, 3), down and right; Emboss gives (-1, -1), up and left; Shadow falls to Case
                ' Else and gives (2, 2).
                Dim dx As Integer = 0, dy As Integer = 0
                Select Case _effect
                    Case Effect3D.None
                    Case Effect3D.Ghost, Effect3D.ShadowOut
                        dx = 3 : dy = 3
                    Case Effect3D.Carved01, Effect3D.Emboss, Effect3D.EMBOSSED
                        dx = -1 : dy = -1
                    Case Else
                        dx = 2 : dy = 2
                End Select
                ' The shadow is drawn before the main text so the text lies over it. A zero offset
                ' (None) would only hide the copy under the text, so it is skipped.
                If dx <> 0 Then
                    Using sb As New SolidBrush(_shadow)
                        ' Rectangle is a structure, so offsetting the copy sr leaves r unmoved for
                        ' the main text.
                        Dim sr As Rectangle = r
                        sr.Offset(dx, dy)
                        e.Graphics.DrawString(Text, Font, sb, sr, sf)
                    End Using
                End If
                ' A disabled label draws its text in GrayText, but the shadow keeps the Shadow
                ' colour.
                Using fb As New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText))
                    e.Graphics.DrawString(Text, Font, fb, r, sf)
                End Using
            End Using
        End Sub

    End Class

End Namespace
