' Stand-in for Microsoft SQL Server: T-SQL data types and value conversions.
Imports System.Globalization
Imports System.Text

Namespace SqlServer

    Friend Module Values

        Public ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        Public Function IsNull(v As Object) As Boolean
            Return v Is Nothing OrElse TypeOf v Is DBNull
        End Function

        ' base name and (n, m) of a type such as "nvarchar(50)" or "decimal(18,4)"
        Public Sub SplitType(typeName As String, ByRef baseName As String, ByRef a As Integer, ByRef b As Integer)
            Dim t = typeName.Trim().ToLowerInvariant()
            a = -1 : b = -1
            Dim p = t.IndexOf("("c)
            If p < 0 Then baseName = t : Return
            baseName = t.Substring(0, p).Trim()
            Dim inner = t.Substring(p + 1).TrimEnd(")"c, " "c).Split(","c)
            If inner(0).Trim() = "max" Then
                a = Integer.MaxValue
            Else
                Integer.TryParse(inner(0).Trim(), a)
            End If
            If inner.Length > 1 Then Integer.TryParse(inner(1).Trim(), b)
        End Sub

        Public Function TypeClass(baseName As String) As Char
            Select Case baseName
                Case "int", "integer", "bigint", "smallint", "tinyint", "bit" : Return "i"c
                Case "float", "real", "double" : Return "f"c
                Case "decimal", "numeric", "money", "smallmoney" : Return "d"c
                Case "datetime", "smalldatetime", "date", "datetime2", "time" : Return "t"c
                Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "uniqueidentifier", "xml" : Return "s"c
                Case "varbinary", "binary", "image", "timestamp", "rowversion" : Return "b"c
            End Select
            Return "?"c
        End Function

        Public Function ConversionError(v As Object, typeName As String) As TSqlException
            Return New TSqlException(245, "Conversion failed when converting the " & If(TypeOf v Is String, "nvarchar value '" & CStr(v) & "'", "value") & " to data type " & typeName & ".")
        End Function

        ' number from a value (Long or Double); Nothing when not numeric
        Public Function ToNumber(v As Object) As Object
            If IsNull(v) Then Return Nothing
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Byte, TypeCode.SByte, TypeCode.UInt16, TypeCode.UInt32
                    Return CLng(v)
                Case TypeCode.Boolean
                    Return If(CBool(v), 1L, 0L)
                Case TypeCode.Double, TypeCode.Single, TypeCode.Decimal, TypeCode.UInt64
                    Return CDbl(v)
                Case TypeCode.String
                    Dim s = CStr(v).Trim()
                    Dim l As Long
                    If Long.TryParse(s, NumberStyles.AllowLeadingSign, Inv, l) Then Return l
                    Dim d As Double
                    If Double.TryParse(s, NumberStyles.Float, Inv, d) Then Return d
                    Return Nothing
            End Select
            Return Nothing
        End Function

        Public Function FormatDate(d As DateTime) As String
            Return d.ToString("yyyy-MM-dd HH:mm:ss.fff", Inv)
        End Function

        Private ReadOnly DateFormats As String() = {
            "yyyy-MM-dd HH:mm:ss.FFFFFFF", "yyyy-MM-dd HH:mm:ss", "yyyy-MM-dd HH:mm", "yyyy-MM-dd", "yyyy-MM-ddTHH:mm:ss.FFFFFFF",
            "yyyy-MM-ddTHH:mm:ss", "yyyyMMdd", "yyyyMMdd HH:mm:ss", "yyyy/MM/dd", "yyyy/MM/dd HH:mm:ss", "yyyy/M/d", "MM/dd/yyyy",
            "M/d/yyyy", "MM/dd/yyyy HH:mm:ss", "M/d/yyyy h:mm:ss tt", "yyyy.MM.dd", "HH:mm:ss", "HH:mm:ss.FFFFFFF", "HH:mm"}

        Public Function ToDate(v As Object) As Object
            If IsNull(v) Then Return Nothing
            If TypeOf v Is DateTime Then Return v
            If TypeOf v Is String Then
                Dim d As DateTime
                Dim s = CStr(v).Trim()
                If DateTime.TryParseExact(s, DateFormats, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then
                    If d.Year < 1753 Then Throw New TSqlException(242, "The conversion of a nvarchar data type to a datetime data type resulted in an out-of-range value.")
                    Return d
                End If
                Throw New TSqlException(241, "Conversion failed when converting date and/or time from character string.")
            End If
            Dim n = ToNumber(v)
            If n IsNot Nothing Then Return New DateTime(1900, 1, 1).AddDays(CDbl(n))
            Throw ConversionError(v, "datetime")
        End Function

        Public Function ToStr(v As Object) As String
            If IsNull(v) Then Return Nothing
            If TypeOf v Is String Then Return CStr(v)
            If TypeOf v Is DateTime Then Return FormatDate(CDate(v))
            If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
            ' Floats print with up to 15 decimals and no exponent here, while SQL Server's CAST of
            ' a float to a string keeps six significant digits and may use scientific notation.
            If TypeOf v Is Double OrElse TypeOf v Is Single Then Return CDbl(v).ToString("0.###############", Inv)
            If TypeOf v Is Decimal Then Return CDec(v).ToString(Inv)
            If TypeOf v Is Byte() Then Return Encoding.Unicode.GetString(CType(v, Byte()))
            Return System.Convert.ToString(v, Inv)
        End Function

        ' converts a value to what a variable/column of the T-SQL type holds (Long, Double, String, Byte(), Nothing)
        Public Function Coerce(v As Object, typeName As String) As Object
            If IsNull(v) Then Return Nothing
            If typeName Is Nothing Then Return Normalize(v)
            Dim bn As String = Nothing, a, b As Integer
            SplitType(typeName, bn, a, b)
            Select Case TypeClass(bn)
                Case "i"c
                    If TypeOf v Is DateTime Then Return CLng(Math.Floor((CDate(v) - New DateTime(1900, 1, 1)).TotalDays))
                    Dim n = ToNumber(v)
                    If n Is Nothing Then Throw ConversionError(v, bn)
                    Dim l As Long
                    If TypeOf n Is Double Then
                        If TypeOf v Is String Then Throw ConversionError(v, bn)
                        l = CLng(Math.Truncate(CDbl(n)))
                    Else
                        l = CLng(n)
                    End If
                    ' Strings such as 'TRUE' or 'FALSE' fail before this step here, though SQL
                    ' Server converts them to bit 1 and 0.
                    If bn = "bit" Then Return If(l <> 0, 1L, 0L)
                    If (bn = "int" AndAlso (l > Integer.MaxValue OrElse l < Integer.MinValue)) OrElse (bn = "smallint" AndAlso (l > Short.MaxValue OrElse l < Short.MinValue)) OrElse (bn = "tinyint" AndAlso (l > 255 OrElse l < 0)) Then
                        Throw New TSqlException(220, "Arithmetic overflow error for data type " & bn & ", value = " & l.ToString(Inv) & ".")
                    End If
                    Return l
                Case "f"c, "d"c
                    If TypeOf v Is DateTime Then Return (CDate(v) - New DateTime(1900, 1, 1)).TotalDays
                    Dim n = ToNumber(v)
                    If n Is Nothing Then Throw ConversionError(v, bn)
                    Dim d = CDbl(n)
                    If bn = "money" OrElse bn = "smallmoney" Then d = Math.Round(d, 4, MidpointRounding.AwayFromZero)
                    If (bn = "decimal" OrElse bn = "numeric") Then d = Math.Round(d, Math.Max(b, 0), MidpointRounding.AwayFromZero)
                    Return d
                Case "t"c
                    Dim d = CDate(ToDate(v))
                    If bn = "date" Then Return d.ToString("yyyy-MM-dd", Inv)
                    If bn = "smalldatetime" Then d = New DateTime(d.Year, d.Month, d.Day, d.Hour, d.Minute, 0).AddMinutes(If(d.Second >= 30, 1, 0))
                    ' Every date and time type except date ends here as a full date and time with
                    ' milliseconds, so time and datetime2 lose their own forms and datetime is not
                    ' rounded to SQL Server's 1/300-second steps.
                    Return FormatDate(d)
                Case "s"c
                    Dim s = ToStr(v)
                    If bn = "char" OrElse bn = "nchar" Then
                        If a < 1 Then a = 1
                        If s.Length < a Then s = s.PadRight(a)
                    ElseIf a < 0 AndAlso (bn = "varchar" OrElse bn = "nvarchar") Then
                        ' A varchar or nvarchar with no length always gets 30 here, while SQL
                        ' Server gives 30 only in CAST and CONVERT and gives 1 to a declared
                        ' variable or column.
                        a = 30
                    End If
                    If a > 0 AndAlso s.Length > a Then s = s.Substring(0, a)
                    Return s
                Case "b"c
                    If TypeOf v Is Byte() Then Return v
                    If TypeOf v Is String Then Return Encoding.Unicode.GetBytes(CStr(v))
                    Dim n = ToNumber(v)
                    ' A number becomes the 8 little-endian bytes of a Long here, while SQL Server
                    ' gives big-endian bytes sized by the source type, so CAST(1 AS varbinary)
                    ' yields 0x00000001.
                    If n IsNot Nothing Then Return BitConverter.GetBytes(CLng(n))
                    Return Nothing
            End Select
            Return Normalize(v)
        End Function

        ' the forms kept in variables and bound to SQLite
        Public Function Normalize(v As Object) As Object
            If IsNull(v) Then Return Nothing
            Select Case Type.GetTypeCode(v.GetType())
                Case TypeCode.Int16, TypeCode.Int32, TypeCode.Int64, TypeCode.Byte, TypeCode.SByte, TypeCode.UInt16, TypeCode.UInt32
                    Return CLng(v)
                Case TypeCode.Boolean
                    Return If(CBool(v), 1L, 0L)
                Case TypeCode.Double, TypeCode.Single, TypeCode.Decimal, TypeCode.UInt64
                    Return CDbl(v)
                Case TypeCode.DateTime
                    Return FormatDate(CDate(v))
                Case TypeCode.String
                    Return v
            End Select
            If TypeOf v Is Byte() Then Return v
            If TypeOf v Is Guid Then Return v.ToString()
            Return v.ToString()
        End Function

    End Module

End Namespace
