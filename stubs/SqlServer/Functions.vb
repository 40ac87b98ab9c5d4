' Stand-in for Microsoft SQL Server: T-SQL built-in functions that SQLite lacks, registered with SQLite.
Imports System.Globalization
Imports System.Linq
Imports Mono.Data.Sqlite

Namespace SqlServer

    Friend Module SqlFunctions

        ' an error raised inside a function callback, handed back to the statement that called it
        <ThreadStatic> Public PendingError As TSqlException

        Public Sub RegisterAll()
            For Each t In GetType(SqlFunctions).Assembly.GetTypes()
                If t.IsSubclassOf(GetType(SqliteFunction)) AndAlso Not t.IsAbstract Then SqliteFunction.RegisterFunction(t)
            Next
        End Sub

        <Runtime.InteropServices.DllImport("libsqlite3.so.0")>
        Private Function sqlite3_create_function_v2(db As IntPtr, name As Byte(), nArg As Integer, eTextRep As Integer, pApp As IntPtr, xFunc As IntPtr, xStep As IntPtr, xFinal As IntPtr, xDestroy As IntPtr) As Integer
        End Function

        ' SQLite allows only deterministic functions in computed columns; the functions that read
        ' no data are registered again on the connection with that flag (SQLITE_DETERMINISTIC).
        Public Sub MarkDeterministic(c As SqliteConnection)
            Dim nonPublic = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
            Dim base = GetType(SqliteConnection).GetField("_sql", nonPublic).GetValue(c)
            Dim t = base.GetType()
            While t.GetField("_functionsArray", nonPublic) Is Nothing : t = t.BaseType : End While
            Dim handle = DirectCast(GetType(Runtime.InteropServices.CriticalHandle).GetField("handle", nonPublic).GetValue(t.GetField("_sql", nonPublic).GetValue(base)), IntPtr)
            For Each f As SqliteFunction In CType(t.GetField("_functionsArray", nonPublic).GetValue(base), SqliteFunction())
                Dim a = DirectCast(f.GetType().GetCustomAttributes(GetType(SqliteFunctionAttribute), False)(0), SqliteFunctionAttribute)
                If {"t_udf", "t_newid", "t_object_id", "t_db_id"}.Contains(a.Name) Then Continue For
                Dim fp = Runtime.InteropServices.Marshal.GetFunctionPointerForDelegate(DirectCast(GetType(SqliteFunction).GetField("_InvokeFunc", nonPublic).GetValue(f), [Delegate]))
                Dim name = Text.Encoding.UTF8.GetBytes(a.Name & ChrW(0))
                For Each enc In {4, 1}  ' UTF-16 and UTF-8, as Mono.Data.Sqlite registers them
                    sqlite3_create_function_v2(handle, name, a.Arguments, enc Or &H800, IntPtr.Zero, fp, IntPtr.Zero, IntPtr.Zero, IntPtr.Zero)
                Next
            Next
        End Sub

        Public Function Arg(a As Object) As Object
            Return If(TypeOf a Is DBNull, Nothing, a)
        End Function

        Public Function DatePart(part As String, d As DateTime) As Long
            Select Case part
                Case "year", "yy", "yyyy" : Return d.Year
                Case "quarter", "qq", "q" : Return (d.Month - 1) \ 3 + 1
                Case "month", "mm", "m" : Return d.Month
                Case "dayofyear", "dy", "y" : Return d.DayOfYear
                Case "day", "dd", "d" : Return d.Day
                Case "week", "wk", "ww" : Return CultureInfo.InvariantCulture.Calendar.GetWeekOfYear(d, CalendarWeekRule.FirstDay, DayOfWeek.Sunday)
                ' Sunday always gives 1 here, as under SQL Server's us_english default of
                ' DATEFIRST 7. This stub has no SET DATEFIRST, whereas in SQL Server the weekday
                ' number shifts with that setting.
                Case "weekday", "dw" : Return CInt(d.DayOfWeek) + 1
                Case "hour", "hh" : Return d.Hour
                Case "minute", "mi", "n" : Return d.Minute
                Case "second", "ss", "s" : Return d.Second
                Case "millisecond", "ms" : Return d.Millisecond
            End Select
            Throw New TSqlException(155, "'" & part & "' is not a recognized datepart option.")
        End Function

        Public Function DateAdd(part As String, n As Long, d As DateTime) As DateTime
            Select Case part
                Case "year", "yy", "yyyy" : Return d.AddYears(CInt(n))
                Case "quarter", "qq", "q" : Return d.AddMonths(CInt(n) * 3)
                Case "month", "mm", "m" : Return d.AddMonths(CInt(n))
                Case "dayofyear", "dy", "y", "day", "dd", "d", "weekday", "dw" : Return d.AddDays(n)
                Case "week", "wk", "ww" : Return d.AddDays(n * 7)
                Case "hour", "hh" : Return d.AddHours(n)
                Case "minute", "mi", "n" : Return d.AddMinutes(n)
                Case "second", "ss", "s" : Return d.AddSeconds(n)
                Case "millisecond", "ms" : Return d.AddMilliseconds(n)
            End Select
            Throw New TSqlException(155, "'" & part & "' is not a recognized dateadd option.")
        End Function

        Public Function DateDiff(part As String, a As DateTime, b As DateTime) As Long
            Select Case part
                Case "year", "yy", "yyyy" : Return b.Year - a.Year
                Case "quarter", "qq", "q" : Return (b.Year * 4 + (b.Month - 1) \ 3) - (a.Year * 4 + (a.Month - 1) \ 3)
                Case "month", "mm", "m" : Return (b.Year * 12 + b.Month) - (a.Year * 12 + a.Month)
                Case "dayofyear", "dy", "y", "day", "dd", "d", "weekday", "dw" : Return CLng((b.Date - a.Date).TotalDays)
                Case "week", "wk", "ww" : Return CLng((b.Date.AddDays(-CInt(b.DayOfWeek)) - a.Date.AddDays(-CInt(a.DayOfWeek))).TotalDays) \ 7
                Case "hour", "hh" : Return CLng(Math.Floor((b - a.Date).TotalHours) - Math.Floor((a - a.Date).TotalHours))
                Case "minute", "mi", "n" : Return CLng(Math.Floor((b - New DateTime(a.Year, a.Month, a.Day, a.Hour, a.Minute, 0)).TotalMinutes))
                Case "second", "ss", "s" : Return CLng(Math.Floor((b - New DateTime(a.Year, a.Month, a.Day, a.Hour, a.Minute, a.Second)).TotalSeconds))
                Case "millisecond", "ms" : Return CLng((b - a).TotalMilliseconds)
            End Select
            Throw New TSqlException(155, "'" & part & "' is not a recognized datediff option.")
        End Function

        ' CONVERT(type, value, style)
        Public Function Convert(v As Object, typeName As String, style As Object) As Object
            If IsNull(v) Then Return Nothing
            Dim bn As String = Nothing, a, b As Integer
            SplitType(typeName, bn, a, b)
            Dim st = If(IsNull(style), -1, CInt(ToNumber(style)))
            Dim cls = TypeClass(bn)
            ' A string that only looks like a date is parsed and then reformatted with the style
            ' here. SQL Server applies a date style only when the source value has a date or time
            ' type, and passes a character source through unchanged when converting to a character
            ' type.
            If cls = "s"c AndAlso st >= 0 AndAlso (TypeOf v Is DateTime OrElse (TypeOf v Is String AndAlso Text.RegularExpressions.Regex.IsMatch(CStr(v), "^\d{4}-\d\d-\d\d"))) Then
                Dim d = CDate(ToDate(v))
                Dim f As String
                Select Case st Mod 100
                    Case 1 : f = "MM/dd/yyyy"
                    Case 2 : f = "yyyy.MM.dd"
                    Case 3 : f = "dd/MM/yyyy"
                    Case 4 : f = "dd.MM.yyyy"
                    Case 5 : f = "dd-MM-yyyy"
                    Case 8, 24 : f = "HH:mm:ss"
                    Case 10 : f = "MM-dd-yyyy"
                    Case 11 : f = "yyyy/MM/dd"
                    Case 12 : f = "yyyyMMdd"
                    Case 14 : f = "HH:mm:ss:fff"
                    Case 20 : f = "yyyy-MM-dd HH:mm:ss"
                    Case 21 : f = "yyyy-MM-dd HH:mm:ss.fff"
                    Case 23 : f = "yyyy-MM-dd"
                    Case 26 : f = "yyyy-MM-ddTHH:mm:ss.fff"
                    ' Styles without a case of their own, such as 0, 9, 13 or 100, fall back to
                    ' yyyy-MM-dd HH:mm:ss.fff text, and for styles below 100 the next line cuts
                    ' the year to two digits. SQL Server instead gives the form 'mon dd yyyy
                    ' hh:miAM' for styles 0 and 100.
                    Case Else : f = "yyyy-MM-dd HH:mm:ss.fff"
                End Select
                If st < 100 AndAlso (st Mod 100) <= 12 Then f = f.Replace("yyyy", "yy")
                Return Coerce(d.ToString(f, Inv), typeName)
            End If
            If cls = "t"c AndAlso TypeOf v Is String AndAlso st >= 0 Then
                Dim s = CStr(v).Trim()
                Dim fmts As String()
                Select Case st Mod 100
                    Case 1, 10 : fmts = {"MM/dd/yyyy", "M/d/yyyy", "MM-dd-yyyy", "MM/dd/yy"}
                    Case 3, 4, 5 : fmts = {"dd/MM/yyyy", "d/M/yyyy", "dd.MM.yyyy", "dd-MM-yyyy", "dd/MM/yy"}
                    Case 11 : fmts = {"yyyy/MM/dd", "yy/MM/dd"}
                    Case 12 : fmts = {"yyyyMMdd", "yyMMdd"}
                    Case Else : fmts = Nothing
                End Select
                Dim d As DateTime
                If fmts IsNot Nothing AndAlso DateTime.TryParseExact(s, fmts, Inv, DateTimeStyles.AllowWhiteSpaces, d) Then Return Coerce(d, typeName)
            End If
            Return Coerce(v, typeName)
        End Function

        ' T-SQL '+': addition, or concatenation when a side is a string
        Public Function Add(a As Object, b As Object) As Object
            If IsNull(a) OrElse IsNull(b) Then Return Nothing
            Dim aStr = TypeOf a Is String, bStr = TypeOf b Is String
            If aStr AndAlso bStr Then Return CStr(a) & CStr(b)
            If TypeOf a Is Byte() AndAlso TypeOf b Is Byte() Then Return CType(a, Byte()).Concat(CType(b, Byte())).ToArray()
            If aStr OrElse bStr Then
                Dim s = CStr(If(aStr, a, b))
                Dim other = If(aStr, b, a)
                ' a datetime kept as text plus a number of days
                If Text.RegularExpressions.Regex.IsMatch(s, "^\d{4}-\d\d-\d\d( \d\d:\d\d)?") AndAlso ToNumber(other) IsNot Nothing Then
                    ' Date-shaped text plus a number adds that many days here. SQL Server gives
                    ' the number's type precedence over varchar and tries to convert the text to
                    ' that type, which raises a conversion error for such text.
                    Return FormatDate(CDate(ToDate(s)).AddDays(CDbl(ToNumber(other))))
                End If
                Dim n = ToNumber(s)
                ' Numeric text with a number is added, as in SQL Server. When either side is not
                ' numeric, though, the two are concatenated, so 'abc' + 1 gives 'abc1'. SQL Server
                ' instead converts the string to the number's type and raises a conversion error
                ' for such input.
                If n Is Nothing OrElse ToNumber(other) Is Nothing Then Return If(aStr, s & ToStr(b), ToStr(a) & s)
                a = If(aStr, n, a) : b = If(bStr, n, b)
            End If
            Dim na = ToNumber(a), nb = ToNumber(b)
            If TypeOf na Is Long AndAlso TypeOf nb Is Long Then Return CLng(na) + CLng(nb)
            Return CDbl(na) + CDbl(nb)
        End Function

    End Module

    ' base for the functions: errors go back to the statement, not through native code
    Public MustInherit Class TsqlFunction
        Inherits SqliteFunction

        Protected MustOverride Function Run(a As Object()) As Object

        Public Overrides Function Invoke(args As Object()) As Object
            Try
                Dim a = args.Select(Function(x) SqlFunctions.Arg(x)).ToArray()
                Dim r = Run(a)
                If TypeOf r Is DateTime Then Return FormatDate(CDate(r))
                If TypeOf r Is Boolean Then Return If(CBool(r), 1L, 0L)
                Return r
            Catch ex As TSqlException
                SqlFunctions.PendingError = ex
                Return New Exception("__TSQL")
            Catch ex As Exception
                SqlFunctions.PendingError = New TSqlException(50001, ex.Message)
                Return New Exception("__TSQL")
            End Try
        End Function
    End Class

    <SqliteFunction(Name:="t_add", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class FnAdd : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Return SqlFunctions.Add(a(0), a(1))
        End Function
    End Class

    <SqliteFunction(Name:="t_div", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class FnDiv : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Dim x = ToNumber(a(0)), y = ToNumber(a(1))
            If x Is Nothing OrElse y Is Nothing Then Return Nothing
            If CDbl(y) = 0 Then Throw New TSqlException(8134, "Divide by zero error encountered.")
            If TypeOf x Is Long AndAlso TypeOf y Is Long Then Return CLng(x) \ CLng(y)
            Return CDbl(x) / CDbl(y)
        End Function
    End Class

    <SqliteFunction(Name:="t_cast", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class FnCast : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Return Coerce(a(0), CStr(a(1)))
        End Function
    End Class

    <SqliteFunction(Name:="t_convert", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class FnConvert : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Return SqlFunctions.Convert(a(0), CStr(a(1)), a(2))
        End Function
    End Class

    <SqliteFunction(Name:="t_len", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnLen : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) Then Return Nothing
            If TypeOf a(0) Is Byte() Then Return CLng(CType(a(0), Byte()).Length)
            Return CLng(ToStr(a(0)).TrimEnd(" "c).Length)
        End Function
    End Class

    <SqliteFunction(Name:="t_left", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class FnLeft : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) OrElse IsNull(a(1)) Then Return Nothing
            Dim s = ToStr(a(0)), n = CInt(ToNumber(a(1)))
            If n < 0 Then Throw New TSqlException(536, "Invalid length parameter passed to the left function.")
            Return s.Substring(0, Math.Min(n, s.Length))
        End Function
    End Class

    <SqliteFunction(Name:="t_right", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class FnRight : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) OrElse IsNull(a(1)) Then Return Nothing
            Dim s = ToStr(a(0)), n = CInt(ToNumber(a(1)))
            If n < 0 Then Throw New TSqlException(536, "Invalid length parameter passed to the right function.")
            n = Math.Min(n, s.Length)
            Return s.Substring(s.Length - n)
        End Function
    End Class

    <SqliteFunction(Name:="t_substring", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class FnSubstring : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) OrElse IsNull(a(1)) OrElse IsNull(a(2)) Then Return Nothing
            Dim s = ToStr(a(0))
            Dim start = CLng(ToNumber(a(1))), len = CLng(ToNumber(a(2)))
            If len < 0 Then Throw New TSqlException(537, "Invalid length parameter passed to the substring function.")
            Dim first = Math.Max(start, 1), last = Math.Min(start + len - 1, s.Length)
            If last < first Then Return ""
            Return s.Substring(CInt(first - 1), CInt(last - first + 1))
        End Function
    End Class

    <SqliteFunction(Name:="t_charindex", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class FnCharIndex : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) OrElse IsNull(a(1)) Then Return Nothing
            Dim start = If(a.Length > 2 AndAlso Not IsNull(a(2)), Math.Max(CInt(ToNumber(a(2))), 1), 1)
            Dim s = ToStr(a(1))
            If start > s.Length Then Return 0L
            Return CLng(s.IndexOf(ToStr(a(0)), start - 1, StringComparison.OrdinalIgnoreCase) + 1)
        End Function
    End Class

    <SqliteFunction(Name:="t_round", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class FnRound : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) OrElse IsNull(a(1)) Then Return Nothing
            Dim x = ToNumber(a(0)), n = CInt(ToNumber(a(1)))
            Dim trunc = a.Length > 2 AndAlso Not IsNull(a(2)) AndAlso CLng(ToNumber(a(2))) <> 0
            Dim d = CDbl(x)
            Dim f = Math.Pow(10, n)
            Dim r = If(trunc, Math.Truncate(d * f) / f, Math.Round(d * f, MidpointRounding.AwayFromZero) / f)
            If TypeOf x Is Long Then Return CLng(r)
            Return r
        End Function
    End Class

    <SqliteFunction(Name:="t_floor", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnFloor : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Dim x = ToNumber(a(0))
            If x Is Nothing OrElse TypeOf x Is Long Then Return x
            Return Math.Floor(CDbl(x))
        End Function
    End Class

    <SqliteFunction(Name:="t_ceiling", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnCeiling : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Dim x = ToNumber(a(0))
            If x Is Nothing OrElse TypeOf x Is Long Then Return x
            Return Math.Ceiling(CDbl(x))
        End Function
    End Class

    <SqliteFunction(Name:="t_power", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class FnPower : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) OrElse IsNull(a(1)) Then Return Nothing
            Dim r = Math.Pow(CDbl(ToNumber(a(0))), CDbl(ToNumber(a(1))))
            If TypeOf ToNumber(a(0)) Is Long Then Return CLng(Math.Truncate(r))
            Return r
        End Function
    End Class

    <SqliteFunction(Name:="t_square", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnSquare : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) Then Return Nothing
            Dim d = CDbl(ToNumber(a(0)))
            Return d * d
        End Function
    End Class

    <SqliteFunction(Name:="t_sign", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnSign : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Dim x = ToNumber(a(0))
            If x Is Nothing Then Return Nothing
            Return CLng(Math.Sign(CDbl(x)))
        End Function
    End Class

    <SqliteFunction(Name:="t_str", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class FnStr : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Dim x = ToNumber(a(0))
            If x Is Nothing Then Return Nothing
            Dim len = If(a.Length > 1, CInt(ToNumber(a(1))), 10)
            Dim dec = If(a.Length > 2, CInt(ToNumber(a(2))), 0)
            Dim s = Math.Round(CDbl(x), dec, MidpointRounding.AwayFromZero).ToString("F" & dec, Inv)
            If s.Length > len Then Return New String("*"c, len)
            Return s.PadLeft(len)
        End Function
    End Class

    <SqliteFunction(Name:="t_space", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnSpace : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) Then Return Nothing
            ' A negative count gives an empty string here, while SQL Server's SPACE returns NULL
            ' for a negative argument.
            Return New String(" "c, Math.Max(0, CInt(ToNumber(a(0)))))
        End Function
    End Class

    <SqliteFunction(Name:="t_replicate", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class FnReplicate : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) OrElse IsNull(a(1)) Then Return Nothing
            ' A negative count gives an empty string here, while SQL Server's REPLICATE returns
            ' NULL when the count is negative.
            Return String.Concat(Enumerable.Repeat(ToStr(a(0)), Math.Max(0, CInt(ToNumber(a(1))))))
        End Function
    End Class

    <SqliteFunction(Name:="t_reverse", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnReverse : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) Then Return Nothing
            Return New String(ToStr(a(0)).Reverse().ToArray())
        End Function
    End Class

    <SqliteFunction(Name:="t_isnumeric", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnIsNumeric : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Return If(ToNumber(a(0)) IsNot Nothing, 1L, 0L)
        End Function
    End Class

    <SqliteFunction(Name:="t_isdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnIsDate : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Try
                Return If(TypeOf a(0) Is String AndAlso ToDate(a(0)) IsNot Nothing, 1L, 0L)
            Catch
                Return 0L
            End Try
        End Function
    End Class

    <SqliteFunction(Name:="t_year", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnYear : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) Then Return Nothing
            Return CLng(CDate(ToDate(a(0))).Year)
        End Function
    End Class

    <SqliteFunction(Name:="t_month", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnMonth : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) Then Return Nothing
            Return CLng(CDate(ToDate(a(0))).Month)
        End Function
    End Class

    <SqliteFunction(Name:="t_day", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Public Class FnDay : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) Then Return Nothing
            Return CLng(CDate(ToDate(a(0))).Day)
        End Function
    End Class

    <SqliteFunction(Name:="t_dateadd", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class FnDateAdd : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(1)) OrElse IsNull(a(2)) Then Return Nothing
            Return SqlFunctions.DateAdd(CStr(a(0)), CLng(ToNumber(a(1))), CDate(ToDate(a(2))))
        End Function
    End Class

    <SqliteFunction(Name:="t_datediff", Arguments:=3, FuncType:=FunctionType.Scalar)>
    Public Class FnDateDiff : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(1)) OrElse IsNull(a(2)) Then Return Nothing
            Return SqlFunctions.DateDiff(CStr(a(0)), CDate(ToDate(a(1))), CDate(ToDate(a(2))))
        End Function
    End Class

    <SqliteFunction(Name:="t_datepart", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class FnDatePart : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(1)) Then Return Nothing
            Return SqlFunctions.DatePart(CStr(a(0)), CDate(ToDate(a(1))))
        End Function
    End Class

    <SqliteFunction(Name:="t_datename", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Public Class FnDateName : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(1)) Then Return Nothing
            Dim d = CDate(ToDate(a(1)))
            Select Case CStr(a(0))
                Case "month", "mm", "m" : Return d.ToString("MMMM", Inv)
                Case "weekday", "dw" : Return d.ToString("dddd", Inv)
            End Select
            Return SqlFunctions.DatePart(CStr(a(0)), d).ToString(Inv)
        End Function
    End Class

    <SqliteFunction(Name:="t_newid", Arguments:=0, FuncType:=FunctionType.Scalar)>
    Public Class FnNewId : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Return Guid.NewGuid().ToString().ToUpperInvariant()
        End Function
    End Class

    <SqliteFunction(Name:="t_concat", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class FnConcat : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Return String.Concat(a.Select(Function(x) If(ToStr(x), "")))
        End Function
    End Class

    <SqliteFunction(Name:="t_object_id", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class FnObjectId : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            If IsNull(a(0)) Then Return Nothing
            Return Session.Current.ObjectId(CStr(a(0)), If(a.Length > 1, ToStr(a(1)), Nothing))
        End Function
    End Class

    <SqliteFunction(Name:="t_db_id", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class FnDbId : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Dim name = If(a.Length > 0, ToStr(a(0)), Session.Current.CurrentDb)
            If name Is Nothing OrElse Session.DbFile(name) Is Nothing Then Return Nothing
            ' The id is derived from String.GetHashCode of the lower-cased name, taken as an
            ' absolute value, reduced mod 32000 and offset by 5. It is not the database_id that
            ' SQL Server assigns to each database and lists in sys.databases.
            Return CLng(Math.Abs(name.ToLowerInvariant().GetHashCode()) Mod 32000 + 5)
        End Function
    End Class

    <SqliteFunction(Name:="t_udf", Arguments:=-1, FuncType:=FunctionType.Scalar)>
    Public Class FnUdf : Inherits TsqlFunction
        Protected Overrides Function Run(a As Object()) As Object
            Return Session.Current.CallFunction(CStr(a(0)), a.Skip(1).ToArray())
        End Function
    End Class

End Namespace
