Imports System.Globalization

Namespace Component_Library

    ''' <summary>
    ''' The kinds of input the mask types of MaskTextBox and DataGridTextBoxColumnControl stand for.
    ''' </summary>
    Friend Enum MaskKind
        Text
        Digits
        Float
        Money
        DateValue
        TimeValue
    End Enum

    ''' <summary>
    ''' Key filtering and formatting shared by MaskTextBox and the grid text column. Money is
    ''' shown with thousands separators and K_Float decimals, dates as yyyy/mm/dd, times as hh:mm.
    ''' </summary>
    Friend NotInheritable Class MaskRules

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Maps a mask type name (of either enum, any spelling) to its kind.
        ''' </summary>
        Friend Shared Function KindOf(ByVal maskName As String) As MaskKind
            Select Case maskName.ToLowerInvariant()
                Case "money", "mony", "moneynumeric", "price", "numberseparator", "numbersep", "numbersepfloat"
                    Return MaskKind.Money
                Case "numeric_double", "numberfloat", "float", "percent", "fixed"
                    Return MaskKind.Float
                Case "digit", "number", "numeric", "int", "integer", "num", "numberint", "numstring", "code", "no", "fixsend", "acccode"
                    Return MaskKind.Digits
                Case "date", "longdate", "datetime"
                    Return MaskKind.DateValue
                Case "time"
                    Return MaskKind.TimeValue
                Case Else
                    Return MaskKind.Text
            End Select
        End Function

        Friend Shared Function IsNumber(ByVal kind As MaskKind) As Boolean
            Return kind = MaskKind.Digits OrElse kind = MaskKind.Float OrElse kind = MaskKind.Money
        End Function

        ''' <summary>
        ''' Decimals of a money amount: the program's setting K_Float.
        ''' </summary>
        Friend Shared Function MoneyDecimals() As Integer
            Return Global.الماس.clsGeneralModule.KindVahed.K_Float
        End Function

        ''' <summary>
        ''' How many decimals may be typed: MaxFloatLength when set, K_Float for money, none for
        ''' whole numbers; -1 means any number of decimals.
        ''' </summary>
        Private Shared Function DecimalsAllowed(ByVal kind As MaskKind, ByVal maxFloat As Integer) As Integer
            If maxFloat > 0 Then Return maxFloat
            Select Case kind
                Case MaskKind.Money
                    Return MoneyDecimals()
                Case MaskKind.Float
                    Return -1
                Case Else
                    Return 0
            End Select
        End Function

        ''' <summary>
        ''' Persian and Arabic-Indic digits and the Persian decimal mark become Latin ones.
        ''' </summary>
        Friend Shared Function ToLatin(ByVal c As Char) As Char
            If c >= ChrW(&H6F0) AndAlso c <= ChrW(&H6F9) Then Return ChrW(AscW("0"c) + AscW(c) - &H6F0)
            If c >= ChrW(&H660) AndAlso c <= ChrW(&H669) Then Return ChrW(AscW("0"c) + AscW(c) - &H660)
            If c = ChrW(&H66B) Then Return "."c
            Return c
        End Function

        Friend Shared Function ToLatin(ByVal s As String) As String
            If s Is Nothing Then Return ""
            Dim chars() As Char = s.ToCharArray()
            For i As Integer = 0 To chars.Length - 1
                chars(i) = ToLatin(chars(i))
            Next
            Return New String(chars)
        End Function

        ''' <summary>
        ''' The number without thousands separators, e.g. "1,500.5" gives "1500.5".
        ''' </summary>
        Friend Shared Function Unformat(ByVal s As String) As String
            Return ToLatin(s).Replace(",", "").Replace(ChrW(&H66C), "").Replace(" ", "")
        End Function

        ''' <summary>
        ''' Refuses a typed character that the kind does not take, or that makes the whole part
        ''' longer than maxFix or the decimals longer than allowed.
        ''' </summary>
        Friend Shared Sub FilterKey(ByVal kind As MaskKind, ByVal box As TextBox, ByVal e As KeyPressEventArgs, ByVal maxFix As Integer, ByVal maxFloat As Integer)
            If kind = MaskKind.Text OrElse Char.IsControl(e.KeyChar) Then Return
            Dim c As Char = ToLatin(e.KeyChar)
            If c <> e.KeyChar Then e.KeyChar = c
            Dim ok As Boolean
            Select Case kind
                Case MaskKind.DateValue
                    ok = Char.IsDigit(c) OrElse c = "/"c
                Case MaskKind.TimeValue
                    ok = Char.IsDigit(c) OrElse c = ":"c
                Case Else
                    Dim decimals As Integer = DecimalsAllowed(kind, maxFloat)
                    Dim result As String = Unformat(box.Text.Remove(box.SelectionStart, box.SelectionLength).Insert(box.SelectionStart, c))
                    If c = "-"c Then
                        ok = result.LastIndexOf("-"c) = 0
                    ElseIf c = "."c Then
                        ok = decimals <> 0 AndAlso result.IndexOf("."c) = result.LastIndexOf("."c)
                    ElseIf c >= "0"c AndAlso c <= "9"c Then
                        Dim parts() As String = result.Replace("-", "").Split("."c)
                        ok = (maxFix <= 0 OrElse parts(0).Length <= maxFix) AndAlso
                             (parts.Length = 1 OrElse decimals < 0 OrElse parts(1).Length <= decimals)
                    End If
            End Select
            If Not ok Then e.Handled = True
        End Sub

        ''' <summary>
        ''' The text as the box shows it after editing: money with separators, dates as yyyy/mm/dd,
        ''' times as hh:mm. Text that cannot be read is returned as it is.
        ''' </summary>
        Friend Shared Function Display(ByVal kind As MaskKind, ByVal s As String, ByVal maxFloat As Integer) As String
            If s Is Nothing OrElse s = "" Then Return s
            Select Case kind
                Case MaskKind.Money
                    Dim d As Decimal
                    If Not Decimal.TryParse(Unformat(s), NumberStyles.Number, CultureInfo.InvariantCulture, d) Then Return s
                    Dim decimals As Integer = If(maxFloat > 0, maxFloat, MoneyDecimals())
                    Return d.ToString("#,##0" & If(decimals > 0, "." & New String("#"c, decimals), ""), CultureInfo.InvariantCulture)
                Case MaskKind.Digits, MaskKind.Float
                    Return ToLatin(s)
                Case MaskKind.DateValue
                    Return NormalizeDate(s)
                Case MaskKind.TimeValue
                    Return NormalizeTime(s)
                Case Else
                    Return s
            End Select
        End Function

        ''' <summary>
        ''' The number a text stands for; 0 when it is empty or not a number.
        ''' </summary>
        Friend Shared Function ToNumber(ByVal s As String) As Decimal
            Dim d As Decimal
            If Decimal.TryParse(Unformat(s), NumberStyles.Number, CultureInfo.InvariantCulture, d) Then Return d
            Return 0D
        End Function

        ''' <summary>
        ''' "1402/3/5", "14020305", "02/3/5" and "020305" all give "1402/03/05"; a two-digit year
        ''' takes the century of the current Shamsi year.
        ''' </summary>
        Friend Shared Function NormalizeDate(ByVal s As String) As String
            Dim t As String = ToLatin(s).Trim()
            Dim y, m, d As String
            If t.Contains("/") Then
                Dim parts() As String = t.Split("/"c)
                If parts.Length <> 3 Then Return s
                y = parts(0) : m = parts(1) : d = parts(2)
            ElseIf t.Length = 8 Then
                y = t.Substring(0, 4) : m = t.Substring(4, 2) : d = t.Substring(6, 2)
            ElseIf t.Length = 6 Then
                y = t.Substring(0, 2) : m = t.Substring(2, 2) : d = t.Substring(4, 2)
            Else
                Return s
            End If
            If Not (AllDigits(y) AndAlso AllDigits(m) AndAlso AllDigits(d)) Then Return s
            If y.Length = 2 Then y = New PersianCalendar().GetYear(Date.Today).ToString(CultureInfo.InvariantCulture).Substring(0, 2) & y
            If y.Length <> 4 OrElse m.Length > 2 OrElse d.Length > 2 Then Return s
            If CInt(m) < 1 OrElse CInt(m) > 12 OrElse CInt(d) < 1 OrElse CInt(d) > 31 Then Return s
            Return y & "/" & m.PadLeft(2, "0"c) & "/" & d.PadLeft(2, "0"c)
        End Function

        ''' <summary>
        ''' "9:5" gives "09:05", "930" gives "09:30".
        ''' </summary>
        Friend Shared Function NormalizeTime(ByVal s As String) As String
            Dim t As String = ToLatin(s).Trim()
            Dim h, m As String
            If t.Contains(":") Then
                Dim parts() As String = t.Split(":"c)
                If parts.Length <> 2 Then Return s
                h = parts(0) : m = parts(1)
            ElseIf t.Length = 3 OrElse t.Length = 4 Then
                h = t.Substring(0, t.Length - 2) : m = t.Substring(t.Length - 2)
            Else
                Return s
            End If
            If Not (AllDigits(h) AndAlso AllDigits(m)) OrElse h.Length > 2 OrElse m.Length > 2 Then Return s
            If CInt(h) > 23 OrElse CInt(m) > 59 Then Return s
            Return h.PadLeft(2, "0"c) & ":" & m.PadLeft(2, "0"c)
        End Function

        Private Shared Function AllDigits(ByVal s As String) As Boolean
            If s.Length = 0 Then Return False
            For Each c As Char In s
                If c < "0"c OrElse c > "9"c Then Return False
            Next
            Return True
        End Function

    End Class

    ''' <summary>
    ''' The colours behind the scheme and style names of the controls. A name that is no colour
    ''' of its own (None, Default, Flat …) gives Color.Empty: the control keeps its own colours.
    ''' </summary>
    Friend NotInheritable Class SchemeColors

        Private Sub New()
        End Sub

        Friend Shared Function Accent(ByVal schemeName As String) As Color
            Dim n As String = schemeName.ToLowerInvariant()
            Select Case n
                Case "none", "notset", "normal", "default", "defaults", "standard", "classic", "custom", "custom2",
                     "flat", "under", "onebutton", "button_scheme", "standardbuttons", "ownerdrawfixed"
                    Return Color.Empty
                Case "disabled_scheme" : Return SystemColors.ControlDark
                Case "farsi" : Return Color.Teal
                Case "warning" : Return Color.Gold
                Case "amber" : Return Color.FromArgb(255, 191, 0)
                Case "skin" : Return Color.PeachPuff
                Case "office", "office2003", "xp", "officexp" : Return Color.FromArgb(89, 135, 214)
                Case "office2003_2" : Return Color.FromArgb(255, 200, 80)
                Case "bluewhite" : Return Color.LightSteelBlue
                Case "bni" : Return Color.FromArgb(0, 94, 120)
                Case "database", "trackingdatabase" : Return Color.SteelBlue
                Case "past" : Return Color.PaleGoldenrod
                Case "scheme2" : Return Color.CadetBlue
                Case "redwine" : Return Color.Maroon
                Case "konsooli" : Return Color.DarkSlateGray
                Case "blueocean" : Return Color.DodgerBlue
                Case "black", "black160", "black250" : Return Color.FromArgb(64, 64, 64)
                Case "olivegreen" : Return Color.DarkOliveGreen
                Case "condal", "rgc" : Return Color.Tan
            End Select
            If n.StartsWith("flat") Then n = n.Substring(4)
            Dim c As Color = Color.FromName(n)
            If c.IsKnownColor Then Return c
            Return Color.Empty
        End Function

        ''' <summary>
        ''' The colour moved towards white by amount (0 to 1).
        ''' </summary>
        Friend Shared Function Tint(ByVal c As Color, ByVal amount As Double) As Color
            Return Color.FromArgb(c.R + CInt((255 - c.R) * amount), c.G + CInt((255 - c.G) * amount), c.B + CInt((255 - c.B) * amount))
        End Function

        ''' <summary>
        ''' The colour moved towards black by amount (0 to 1).
        ''' </summary>
        Friend Shared Function Shade(ByVal c As Color, ByVal amount As Double) As Color
            Return Color.FromArgb(CInt(c.R * (1 - amount)), CInt(c.G * (1 - amount)), CInt(c.B * (1 - amount)))
        End Function

        ''' <summary>
        ''' Black on light colours, white on dark ones.
        ''' </summary>
        Friend Shared Function Contrast(ByVal c As Color) As Color
            Return If(c.GetBrightness() > 0.6F, Color.Black, Color.White)
        End Function

    End Class

End Namespace
