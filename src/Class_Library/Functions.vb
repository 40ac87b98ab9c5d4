Imports System
Imports System.Globalization
Imports System.Windows.Forms

Namespace Class_Library
''' <summary>
''' Money text and account codes as the screens show them. Money text has thousands separators
''' and at most as many decimals as the program's setting KindVahed.K_Float gives (1234.5 with
''' K_Float 2 shows as "1,234.5"). A module, so that files importing Class_Library or
''' Class_Library.Functions call these by their bare names.
''' </summary>
Public Module Functions

    ''' <summary>
    ''' The money text of zero, what an empty amount label shows.
    ''' </summary>
    Public ReadOnly Property initZeroMoney() As String
        Get
            Return Float2Money(0)
        End Get
    End Property

    ''' <summary>
    ''' The money text of zero, compared with grid cells and amount boxes.
    ''' </summary>
    Public ReadOnly Property _Zero() As String
        Get
            Return Float2Money(0)
        End Get
    End Property

    ''' <summary>
    ''' A number, or a text holding one (with or without separators), as money text. Blank gives "".
    ''' </summary>
    Public Function Float2Money(ByVal value As Object) As String
        If IsBlank(value) Then Return ""
        Dim number As Double = Math.Round(Money2Float(value), FloatDigits(), MidpointRounding.AwayFromZero)
        Dim pattern As String = "#,##0"
        If FloatDigits() > 0 Then pattern &= "." & New String("#"c, FloatDigits())
        Return number.ToString(pattern, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Money text back to its number: separators are dropped. Blank or unreadable text gives 0.
    ''' </summary>
    Public Function Money2Float(ByVal value As Object) As Double
        If IsBlank(value) Then Return 0
        If Not TypeOf value Is String Then
            Try
                Return Convert.ToDouble(value, CultureInfo.InvariantCulture)
            Catch ex As Exception
                Return 0
            End Try
        End If
        Dim number As Double
        If Double.TryParse(CleanMoney(CStr(value)), NumberStyles.Float, CultureInfo.InvariantCulture, number) Then Return number
        Return 0
    End Function

    ''' <summary>
    ''' A whole amount as money text without decimals ("1234567" gives "1,234,567"). Blank gives "".
    ''' </summary>
    Public Function Int2Money(ByVal value As Object) As String
        If IsBlank(value) Then Return ""
        Return Math.Round(Money2Float(value), MidpointRounding.AwayFromZero).ToString("#,##0", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Money text back to its whole part ("1,234.75" gives 1234).
    ''' </summary>
    Public Function Money2Int(ByVal value As Object) As Long
        Return CLng(Math.Truncate(Money2Float(value)))
    End Function

    ''' <summary>
    ''' A code padded with leading zeros to the length of its level (LenOfCode), e.g. "5" at 2
    ''' gives "05". A code already that long or longer is returned as it is.
    ''' </summary>
    Public Function SetCode(ByVal code As String, ByVal length As Integer) As String
        If code Is Nothing Then code = ""
        Return code.PadLeft(length, "0"c)
    End Function

    ''' <summary>
    ''' True for the digit keys of the main keyboard and of the number pad.
    ''' </summary>
    Public Function KeyIsNumber(ByVal keyValue As Integer) As Boolean
        Return (keyValue >= Keys.D0 AndAlso keyValue <= Keys.D9) OrElse (keyValue >= Keys.NumPad0 AndAlso keyValue <= Keys.NumPad9)
    End Function

    Private Function FloatDigits() As Integer
        Return Math.Max(0, Math.Min(15, Global.الماس.clsGeneralModule.KindVahed.K_Float))
    End Function

    Private Function IsBlank(ByVal value As Object) As Boolean
        Return value Is Nothing OrElse IsDBNull(value) OrElse value.ToString.Trim = ""
    End Function

    Private Function CleanMoney(ByVal text As String) As String
        ' Persian digits and separators are read like their Latin forms.
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In text
            Select Case c
                Case "0"c To "9"c, "-"c, "."c
                    sb.Append(c)
                Case ChrW(&H6F0) To ChrW(&H6F9)
                    sb.Append(ChrW(AscW(c) - &H6F0 + AscW("0"c)))
                Case ChrW(&H660) To ChrW(&H669)
                    sb.Append(ChrW(AscW(c) - &H660 + AscW("0"c)))
                Case ChrW(&H66B)
                    sb.Append("."c)
            End Select
        Next
        Return sb.ToString
    End Function

End Module
End Namespace
