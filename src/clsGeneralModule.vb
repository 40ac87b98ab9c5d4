Imports System.Data.SqlClient
Imports Class_Library.clsDate
Imports Class_Library.Functions

Namespace الماس
Public Module clsGeneralModule
    Public DBBase As SqlConnection
    Public DBYear As New SqlConnection
    Public DBEMP As New SqlConnection
    Public ConnString As String
    Public Tip As Boolean = False

    Public ProgramID As String
    Public ProgramRegEdit As String
    Public WithEvents frmMain As sysMain

    Public sysInfo As New _sysInfo
    Public sysAccess As New _Access
    Public sysLogin As New _Login
    Public KindVahed As New _KindVahed
    Public Prn_Msg As New _Prn_Msg
    Public barcode As New _Barcode

    Public HelpURL As String

    Public Enum LenOfCode As Integer
        lenKol = 2
        lenMon = 2
        LenTaf = 4
        Len = 8
        LenGrp = 2
    End Enum

    Public Function Max(ByVal ColumnName As String, ByVal TableName As String, ByVal DB As SqlConnection) As Integer
        ' Builds "SELECT MAX(column) FROM table" on the given connection, which must already be
        ' open, and returns the largest value plus one. If the query fails, or the table is empty
        ' so the MAX is DBNull and the addition throws, the result is 1. For example, a maximum of
        ' 41 gives 42. The reader is closed in Finally only when ExecuteReader got far enough to
        ' assign it.
        Dim myReader As SqlDataReader
        Dim cmd As New SqlCommand("Select Max(" & ColumnName & ") From " & TableName, DB)
        Try
            myReader = cmd.ExecuteReader
            myReader.Read()
            Return myReader.Item(0) + 1
        Catch ex As Exception
            Return 1
        Finally
            If myReader IsNot Nothing Then myReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Computes the next number for a code prefix and, when the user may add, reserves it. The
    ''' first table of the batch holds the MAX of the column, filtered by the optional field, and is
    ''' taken as 0 when it has no row or is NULL. The second table holds an ID from Y that starts
    ''' with the prefix. The larger of the two decides the result. For example, MAX 7 with a Y ID of
    ''' 9 gives 10, and MAX 7 with 5 gives 8. Only the numeric part is returned, and any exception
    ''' yields 1.
    ''' </summary>
    Public Function Max(ByVal ColumnName As String, ByVal TableName As String, ByVal Chr As String, ByVal User As String, Optional ByVal WhereFiled As String = "", Optional ByVal WhereVaue As String = "") As Integer
        Try
            ' The reservation table name is fixed here from the prefix before the number is
            ' appended to Chr below.
            Dim DBName = "hesab" & sysLogin.DBName & Chr
            Dim comm As New SqlDataAdapter("SELECT MAX(" & ColumnName & ") AS Expr1 FROM " & TableName & IIf(WhereFiled <> "", " WHERE (" & WhereFiled & " = @WhereVaue)", "") & " AND (LEFT(" & Chr & ", " & Chr.Length & ") = @Chr)" & vbCrLf & _
            "SELECT ID from Y WHERE LEFT(ID, " & Chr.Length & ") = @Chr", DBYear)
            comm.SelectCommand.Parameters.AddWithValue("@WhereVaue", If(WhereVaue, ""))
            comm.SelectCommand.Parameters.AddWithValue("@Chr", Chr)
            Dim M As New DataSet
            comm.Fill(M)
            Dim _No As Integer
            If M.Tables(0).Rows.Count = 0 Or M.Tables(0).Rows(0).Item(0) Is DBNull.Value Then _No = 0 Else _No = M.Tables(0).Rows(0).Item(0)

            If M.Tables(1).Rows(0).Item(0).ToString <> "" Then
                If M.Tables(1).Rows(0).Item(0) >= _No Then _No = M.Tables(1).Rows(0).Item(0) + 1 Else _No += 1
            Else
                _No += 1
            End If
            ' From here on Chr is the full new ID: the prefix followed by the number, for example
            ' "A" and 10 give "A10".
            Chr &= _No

            ' Only users with U_ADD get the reservation. In one batch on DBYear, the Y row is
            ' moved up to the new ID, and a row with Status -1 and the user is inserted into the
            ' per-database table. ExecuteNonQuery needs DBYear to be open.
            If sysAccess.U_ADD = True Then
                comm.SelectCommand.CommandText = "UPDATE Y SET ID = @NewID WHERE ID < @NewID" & vbCrLf & _
                                                 "INSERT INTO " & DBName & " (ID, Status, Uch) VALUES (@NewID, -1, @User)"
                comm.SelectCommand.Parameters.AddWithValue("@NewID", Chr)
                comm.SelectCommand.Parameters.AddWithValue("@User", If(User, ""))
                comm.SelectCommand.ExecuteNonQuery()
            End If
            Max = _No
        Catch ex As Exception
            Max = 1
        End Try
    End Function
    ''' <summary>
    ''' Removes every row from the table named from the login database, the prefix and the number.
    ''' Any SQL error is silently ignored.
    ''' </summary>
    Public Sub ExitFromReserv(ByVal Chr As String, ByVal no As String)
        Dim DBName = "hesab" & sysLogin.DBName & Chr & no
        Dim cmd As New SqlCommand("Delete From " & DBName, DBYear)
        Try
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Unlike the Max overloads, returns the maximum value itself without adding one. When the
    ''' query fails, the result is the Integer 1 converted to the string "1".
    ''' </summary>
    Public Function MaxString(ByVal ColumnName As String, ByVal TableName As String, ByVal DB As SqlConnection) As String
        Dim myReader As SqlDataReader
        Dim cmd As New SqlCommand("Select Max(" & ColumnName & ") From " & TableName, DB)
        Try
            myReader = cmd.ExecuteReader
            myReader.Read()
            Return myReader.Item(0)
        Catch ex As Exception
            Return 1
        Finally
            If myReader IsNot Nothing Then myReader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Opens its own connection by appending DBName directly to ConnString and closes it in
    ''' Finally. The caller's shared connections are not touched. Returns MAX plus one, or 1 on any
    ''' error.
    ''' </summary>
    Public Function Max(ByVal ColumnName As String, ByVal TableName As String, ByVal DBName As String) As Integer
        Dim ConnectString As SqlConnection
        Dim myReader As SqlDataReader
        Try
            ConnectString = New SqlConnection(ConnString & DBName)
            ConnectString.Open()
            Dim cmd As New SqlCommand("Select Max(" & ColumnName & ") From " & TableName, ConnectString)
            myReader = cmd.ExecuteReader
            myReader.Read()
            Return myReader.Item(0) + 1
        Catch ex As Exception
            Return 1
        Finally
            If myReader IsNot Nothing Then myReader.Close()
            ConnectString.Close()
        End Try
    End Function
    ''' <summary>
    ''' The comparison value is sent as a parameter, with Nothing turned into an empty string. The
    ''' field name is placed in the SQL text as given. Returns MAX plus one, or 1 on error or when
    ''' no row matches.
    ''' </summary>
    Public Function Max(ByVal ColumnName As String, ByVal WhereFiled As String, ByVal WhereVaue As String, ByVal TableName As String, ByVal DB As SqlConnection) As Integer
        Dim myReader As SqlDataReader
        Dim cmd As New SqlCommand("Select Max(" & ColumnName & ") From " & TableName & " Where " & WhereFiled & " = @WhereVaue", DB)
        cmd.Parameters.AddWithValue("@WhereVaue", If(WhereVaue, ""))
        Try
            myReader = cmd.ExecuteReader
            myReader.Read()
            Return myReader.Item(0) + 1
        Catch ex As Exception
            Return 1
        Finally
            If myReader IsNot Nothing Then myReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' The caller's Where text is appended verbatim after "Where", so it must be a complete SQL
    ''' condition.
    ''' </summary>
    Public Function Max(ByVal ColumnName As String, ByVal TableName As String, ByVal Where As String, ByVal DB As SqlConnection) As Integer
        Dim myReader As SqlDataReader
        Dim cmd As New SqlCommand("Select Max(" & ColumnName & ") From " & TableName & " Where " & Where, DB)
        Try
            myReader = cmd.ExecuteReader
            myReader.Read()
            Return myReader.Item(0) + 1
        Catch ex As Exception
            Return 1
        Finally
            If myReader IsNot Nothing Then myReader.Close()
        End Try
    End Function

    ''' <summary>
    ''' "0+(No)" makes SQL Server compare No numerically, and only rows with Status of 0 or more
    ''' count. When no such row exists, MIN is NULL, the conversion to Integer throws, and -1 is
    ''' returned.
    ''' </summary>
    Public Function MinForFirstSanad() As Integer
        Dim myReader As SqlDataReader
        Dim cmd As New SqlCommand("SELECT MIN(0+(No)) from Sanad where Status>=0", DBYear)
        Try
            myReader = cmd.ExecuteReader
            myReader.Read()

            Return myReader.Item(0)
        Catch ex As Exception
            Return -1
        Finally
            If myReader IsNot Nothing Then myReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Copies sabt_no and Economy from the first Markz row into sysLogin. On error it returns -1,
    ''' and otherwise it returns Nothing, because the function has no declared type and no other
    ''' Return.
    ''' </summary>
    Public Function Set_C_sabt()
        Dim myReader As SqlDataReader
        Dim cmd As New SqlCommand("Select sabt_no,Economy From Markz", DBBase)
        Try
            myReader = cmd.ExecuteReader
            myReader.Read()
            sysLogin.sabt = myReader.Item(0)
            sysLogin.Economy = myReader.Item(1)
        Catch ex As Exception
            Return -1
        Finally
            If myReader IsNot Nothing Then myReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Shows a warning and returns True when the year is flagged closed. Otherwise it does the same
    ''' when Y_LastSanad holds anything other than -1. The flag is checked first, so only one
    ''' message appears.
    ''' </summary>
    Public Function IsClosedYear() As Boolean
        If sysLogin.Y_Flag = True Then
            Class_Library.MessageBox.ShowMessage("سال مالی    " & sysLogin.YearMali & "     بسته می باشد ", Class_Library.MessageBox.MessageDlgType.Warning)
            Return True
        ElseIf sysLogin.Y_LastSanad <> -1 Then
            Class_Library.MessageBox.ShowMessage("شما در سال مالی  " & sysLogin.YearMali & "        سند صادر شده ایج اجازه ی اضافه کردن سند وجود ندارد ", Class_Library.MessageBox.MessageDlgType.Warning)
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Loads the company's print settings from DBBase. IDs are compared as strings strictly between
    ''' the company ID followed by "000" and by "999", so CompanyID 12 selects IDs after '12000' and
    ''' before '12999'. Guests are filtered as Uch 2. Fill is outside the Try, so SQL errors reach
    ''' the caller.
    ''' </summary>
    Public Sub SetPrnMsg()

        Dim adpCbn As New SqlDataAdapter("Select * From Prn_Msg Where ID > ('" & sysLogin.CompanyID & "000') and ID < ('" & sysLogin.CompanyID & "999') and Uch = " & IIf(sysLogin.UserKind = UserKind.Guest, 2, sysLogin.UserKind), DBBase)
        Dim DSCbn As New DataSet
        adpCbn.Fill(DSCbn)
        Try
            ' A missing ReapeatLine column only shows a warning. The row assignments below still
            ' run.
            Try
                Prn_Msg.accRepeatLine = DSCbn.Tables(0).Rows(0).Item("ReapeatLine")
            Catch ex As Exception
                adpCbn.Dispose()
                Class_Library.MessageBox.ShowMessage("خطا در خواندن تنظیمات چاپ.", Class_Library.MessageBox.MessageDlgType.Warning)
            End Try
            ' Rows are assigned by their position in the result. If fewer than five rows come
            ' back, the outer Catch stops at the first missing one, and the later fields keep
            ' their previous values.
            Prn_Msg.rowAcc = DSCbn.Tables(0).Rows(0)
            Prn_Msg.rowStr = DSCbn.Tables(0).Rows(1)
            Prn_Msg.rowCbn = DSCbn.Tables(0).Rows(2)
            Prn_Msg.rowCbnKh = DSCbn.Tables(0).Rows(3)
            Prn_Msg.rowEMP = DSCbn.Tables(0).Rows(4)
        Catch ex As Exception
            adpCbn.Dispose()
        End Try
        Try
            Dim x As Object = Prn_Msg.rowAcc("cmsBuyCrd")
        Catch ex As Exception
        End Try
        adpCbn.Dispose()
        DSCbn = Nothing
    End Sub
    ''' <summary>
    ''' Loads the shared settings whose IDs fall between '000000' and '000999'. It then calls
    ''' SetPrnMsg, so company rows that load successfully overwrite these defaults. Missing rows
    ''' leave the defaults in place.
    ''' </summary>
    Public Sub SetPrnMsg_default()

        Dim adpCbn As New SqlDataAdapter("Select * From Prn_Msg Where ID > '000000' and ID < '000999' and Uch = " & IIf(sysLogin.UserKind = UserKind.Guest, 2, sysLogin.UserKind), DBBase)
        Dim DSCbn As New DataSet
        adpCbn.Fill(DSCbn)
        Try
            Prn_Msg.accRepeatLine = DSCbn.Tables(0).Rows(0).Item("ReapeatLine")
            Prn_Msg.rowAcc = DSCbn.Tables(0).Rows(0)
            Prn_Msg.rowStr = DSCbn.Tables(0).Rows(1)
            Prn_Msg.rowCbn = DSCbn.Tables(0).Rows(2)
            Prn_Msg.rowCbnKh = DSCbn.Tables(0).Rows(3)
            Prn_Msg.rowEMP = DSCbn.Tables(0).Rows(4)
        Catch ex As Exception
        End Try
        Try
            ' Reading cmsBuyCrd from rowAcc serves as the check that the loaded settings are
            ' usable. A Nothing row or a missing column shows the warning.
            Dim x As Object = Prn_Msg.rowAcc("cmsBuyCrd")
        Catch ex As Exception
            Class_Library.MessageBox.ShowMessage("خطا در خواندن تنظیمات چاپ.", Class_Library.MessageBox.MessageDlgType.Warning)
        End Try
        SetPrnMsg()
        adpCbn.Dispose()
        DSCbn = Nothing
    End Sub

    ''' <summary>
    ''' Calls the dbo.CalcMojodi SQL function on DBYear, which must be open. An empty warehouse code
    ''' becomes "ALL". The item code is an Integer and goes into the SQL text, while the other
    ''' values are parameters. The result is rounded to 2 decimals. On any exception, the function
    ''' falls through and returns 0, the Double default.
    ''' </summary>
    Public Function CalcMojodi(ByVal codeKala As Integer, ByVal codeAnbar As String, ByVal toDate As String) As Double
        If codeAnbar = "" Then codeAnbar = "ALL"
        Dim cmd As New SqlCommand("SELECT dbo.CalcMojodi(" & codeKala & ", @codeAnbar, @toDate)", DBYear)
        cmd.Parameters.AddWithValue("@codeAnbar", codeAnbar)
        cmd.Parameters.AddWithValue("@toDate", If(toDate, ""))
        Dim myReader As SqlDataReader = cmd.ExecuteReader
        Try
            myReader.Read()
            Return Math.Round(myReader.Item(0), 2)
        Catch ex As Exception
        Finally
            myReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Here an empty warehouse code becomes "-1" rather than "ALL". The value is rounded to K_Float
    ''' digits and formatted by Float2Money. A NULL result fails the conversion to Double and yields
    ''' "".
    ''' </summary>
    Public Function CalcAvgVazni(ByVal codeKala As Integer, ByVal codeAnbar As String, ByVal toDate As String) As String
        If codeAnbar = "" Then codeAnbar = "-1"
        Dim cmd As New SqlCommand("SELECT dbo.CalcAvgVazni(" & codeKala & ", @codeAnbar, @toDate)", DBYear)
        cmd.Parameters.AddWithValue("@codeAnbar", codeAnbar)
        cmd.Parameters.AddWithValue("@toDate", If(toDate, ""))
        Dim myReader As SqlDataReader = cmd.ExecuteReader
        Try
            myReader.Read()
            Return Float2Money(SetMoneyNumeric(myReader.Item(0)))
        Catch ex As Exception
        Finally
            myReader.Close()
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' With no customer code, it returns "" without querying. Otherwise it formats the SQL
    ''' function's value as money, or returns "" on error.
    ''' </summary>
    Public Function CalcLastForoshM(ByVal codeKala As Integer, ByVal codeMoshtari As String, ByVal toDate As String) As String
        If codeMoshtari = "" Then Return ""
        Dim cmd As New SqlCommand("SELECT dbo.CalcLastForoshM(" & codeKala & ", @codeMoshtari, @toDate)", DBYear)
        cmd.Parameters.AddWithValue("@codeMoshtari", codeMoshtari)
        cmd.Parameters.AddWithValue("@toDate", If(toDate, ""))
        Dim myReader As SqlDataReader = cmd.ExecuteReader
        Try
            myReader.Read()
            Return Float2Money(SetMoneyNumeric(myReader.Item(0)))
        Catch ex As Exception
        Finally
            myReader.Close()
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Same flow as CalcLastForoshM but calls dbo.CalcLastKhardM. An empty customer code returns
    ''' "".
    ''' </summary>
    Public Function CalcLastKharidM(ByVal codeKala As Integer, ByVal codeMoshtari As String, ByVal toDate As String) As String
        If codeMoshtari = "" Then Return ""
        Dim cmd As New SqlCommand("SELECT dbo.CalcLastKhardM(" & codeKala & ", @codeMoshtari, @toDate)", DBYear)
        cmd.Parameters.AddWithValue("@codeMoshtari", codeMoshtari)
        cmd.Parameters.AddWithValue("@toDate", If(toDate, ""))
        Dim myReader As SqlDataReader = cmd.ExecuteReader
        Try
            myReader.Read()
            Return Float2Money(SetMoneyNumeric(myReader.Item(0)))
        Catch ex As Exception
        Finally
            myReader.Close()
        End Try
        Return ""
    End Function
    Public Function CalcLastDateForoshMoshta(ByVal codeMoshtari As String, ByVal toDate As String) As String
        If codeMoshtari = "" Then Return ""
        Dim cmd As New SqlCommand("SELECT dbo.CalcLastDateForoshM(@codeMoshtari, @toDate)", DBYear)
        cmd.Parameters.AddWithValue("@codeMoshtari", codeMoshtari)
        cmd.Parameters.AddWithValue("@toDate", If(toDate, ""))
        Dim myReader As SqlDataReader = cmd.ExecuteReader
        Try
            myReader.Read()
            Return Float2Money(SetMoneyNumeric(myReader.Item(0)))
        Catch ex As Exception
        Finally
            myReader.Close()
        End Try
        Return ""
    End Function

    Public Function CalcLasttDateForoshMoshtarfacto(ByVal codeMoshtari As String, ByVal toDate As String) As String
        If codeMoshtari = "" Then Return ""
        Dim cmd As New SqlCommand("SELECT dbo.CalcLastDateForoshFacto(@codeMoshtari, @toDate)", DBYear)
        cmd.Parameters.AddWithValue("@codeMoshtari", codeMoshtari)
        cmd.Parameters.AddWithValue("@toDate", If(toDate, ""))
        Dim myReader As SqlDataReader = cmd.ExecuteReader
        Try
            myReader.Read()
            Return Float2Money(SetMoneyNumeric(myReader.Item(0)))
        Catch ex As Exception
        Finally
            myReader.Close()
        End Try
        Return ""
    End Function

    ''' <summary>
    ''' Returns the SQL function's value converted directly to String, with no money formatting. An
    ''' empty warehouse code is sent as "ALL".
    ''' </summary>
    Public Function CalcLastdateForosh(ByVal codeKala As Integer, ByVal codeAnbar As String, ByVal toDate As String) As String
        If codeAnbar = "" Then codeAnbar = "ALL"
        Dim cmd As New SqlCommand("SELECT dbo.CalcLastDateForosh(" & codeKala & ", @codeAnbar, @toDate)", DBYear)
        cmd.Parameters.AddWithValue("@codeAnbar", codeAnbar)
        cmd.Parameters.AddWithValue("@toDate", If(toDate, ""))
        Dim myReader As SqlDataReader = cmd.ExecuteReader
        Try
            myReader.Read()
            Return myReader.Item(0)
        Catch ex As Exception
        Finally
            myReader.Close()
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' All three arguments are Integers placed straight into the SQL text, so no parameters are
    ''' used.
    ''' </summary>
    Public Function CalcLastdatedarsad(ByVal codeKala As Integer, ByVal moshtari As Integer, ByVal kind As Integer) As String
        Dim cmd As New SqlCommand("SELECT dbo.CalcLastDateDarsad(" & codeKala & ", " & moshtari & ", " & kind & ")", DBYear)
        Dim myReader As SqlDataReader = cmd.ExecuteReader
        Try
            myReader.Read()
            Return myReader.Item(0)
        Catch ex As Exception
        Finally
            myReader.Close()
        End Try
        Return ""
    End Function
    Public Function CalcLastdateKharid(ByVal codeKala As Integer, ByVal codeAnbar As String, ByVal toDate As String) As String
        If codeAnbar = "" Then codeAnbar = "ALL"
        Dim cmd As New SqlCommand("SELECT dbo.CalcLastDateKharid(" & codeKala & ", @codeAnbar, @toDate)", DBYear)
        cmd.Parameters.AddWithValue("@codeAnbar", codeAnbar)
        cmd.Parameters.AddWithValue("@toDate", If(toDate, ""))
        Dim myReader As SqlDataReader = cmd.ExecuteReader
        Try
            myReader.Read()
            Return myReader.Item(0)
        Catch ex As Exception
        Finally
            myReader.Close()
        End Try
        Return ""
    End Function
    Public Function CalcLastKharid(ByVal codeKala As Integer, ByVal codeAnbar As String, ByVal toDate As String) As String
        If codeAnbar = "" Then codeAnbar = "ALL"
        Dim cmd As New SqlCommand("SELECT dbo.CalcLastKharid(" & codeKala & ", @codeAnbar, @toDate)", DBYear)
        cmd.Parameters.AddWithValue("@codeAnbar", codeAnbar)
        cmd.Parameters.AddWithValue("@toDate", If(toDate, ""))
        Dim myReader As SqlDataReader = cmd.ExecuteReader
        Try
            myReader.Read()
            Return Float2Money(SetMoneyNumeric(myReader.Item(0)))
        Catch ex As Exception
        Finally
            myReader.Close()
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Returns the account balance as text. A blank code, or a date containing "0000/00/00",
    ''' returns "" without any query. The rounded value decides the form: positive gives the amount
    ''' with " ب", negative gives the absolute amount with " ط", and anything that rounds to zero,
    ''' such as -0.4, gives "".
    ''' </summary>
    Public Function MandeHesab(ByVal code As String, ByVal inDate As String) As String
        If code = "" Then Return ""
        If InStr(inDate, "0000/00/00") > 0 Then Return ""
        Dim cmd As New SqlCommand("Select dbo.MandeHesab(@code, @inDate)", DBYear)
        cmd.Parameters.AddWithValue("@code", code)
        cmd.Parameters.AddWithValue("@inDate", If(inDate, ""))
        Dim myReader As SqlDataReader = cmd.ExecuteReader
        Try
            myReader.Read()
            If Math.Round(myReader.Item(0)) > 0 Then
                Return Float2Money(SetMoneyNumeric(myReader.Item(0))) & " ب"
            ElseIf Math.Round(myReader.Item(0)) < 0 Then
                Dim x As String
                ' The negated Double is stored in a String and converted back when passed to
                ' Float2Money.
                x = SetMoneyNumeric(myReader.Item(0)) * -1
                Return Float2Money(x) & " ط"
            Else
                Return ""
            End If
        Catch ex As Exception
            Return ""
        Finally
            myReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Numeric form of the balance: rounded to K_Float digits, with the sign kept. Returns 0 for a
    ''' blank code, a zero date, or any error.
    ''' </summary>
    Public Function MandeHesab(ByVal code As String, ByVal inDate As String, ByVal factor As Integer) As Double
        If code = "" Then Return 0
        If InStr(inDate, "0000/00/00") > 0 Then Return 0
        Dim cmd As New SqlCommand("Select dbo.MandeHesab(@code, @inDate)", DBYear)
        cmd.Parameters.AddWithValue("@code", code)
        cmd.Parameters.AddWithValue("@inDate", If(inDate, ""))
        Dim myReader As SqlDataReader = cmd.ExecuteReader
        Try
            myReader.Read()
            Return SetMoneyNumeric(myReader.Item(0))
        Catch ex As Exception
            Return 0
        Finally
            myReader.Close()
        End Try
    End Function

    ''' <summary>
    ''' Administrators always pass. When the cmsFindCrd setting in rowAcc is set, a date earlier
    ''' than the first 10 characters of sysInfo.today is rejected with a warning. This relies on
    ''' both dates being zero-padded yyyy/mm/dd strings, which sort like calendar dates. rowAcc must
    ''' already be loaded by SetPrnMsg.
    ''' </summary>
    Public Function AccessToEditLastSanads(ByVal txtDate As String) As Boolean
        If sysLogin.IsAdministrator Then Return True
        If Prn_Msg.rowAcc("cmsFindCrd") Then
            If sysInfo.today.Substring(0, 10) > txtDate Then
                Class_Library.MessageBox.ShowMessage("تهیه سند با تاریخ قوق امکان پذیر نمیباشد", Class_Library.MessageBox.MessageDlgType.Warning)
                Return False
            End If
        End If
        Return True
    End Function
    Public Function DateTime() As String
        ' Hour and minute are not zero-padded, so five past nine appears as "9:5".
        Return ShamsiFullDate(sysInfo.today) & " - " & Date.Now.Hour & ":" & Date.Now.Minute
    End Function

    ''' <summary>
    ''' Accepts yy/mm/dd when the string is 8 characters long, and otherwise yyyy/mm/dd. It returns
    ''' the same day one month later in the same layout. Month 12 wraps to month 1 of the next year.
    ''' Day 31 becomes 30 when the new month is 7 or later, so month 06 day 31 gives month 07 day
    ''' 30.
    ''' </summary>
    Public Function GetNextMonth(ByVal strDate As String) As String
        Dim NewYear As Integer
        Dim NewMonth As Integer
        Dim NewDay As Integer
        If strDate.Length = 8 Then
            NewYear = CInt(strDate.Substring(0, 2))
            NewMonth = CInt(strDate.Substring(3, 2))
            NewDay = CInt(strDate.Substring(6, 2))
        Else
            NewYear = CInt(strDate.Substring(0, 4))
            NewMonth = CInt(strDate.Substring(5, 2))
            NewDay = CInt(strDate.Substring(8, 2))
        End If
        NewMonth += 1
        If NewMonth > 12 Then NewMonth = 1 : NewYear += 1
        If NewMonth > 6 AndAlso NewDay = 31 Then NewDay = 30
        If strDate.Length = 8 Then
            Return SetCode(CStr(NewYear), 2) & "/" & SetCode(CStr(NewMonth), 2) & "/" & SetCode(CStr(NewDay), 2)
        Else
            Return SetCode(CStr(NewYear), 4) & "/" & SetCode(CStr(NewMonth), 2) & "/" & SetCode(CStr(NewDay), 2)
        End If

    End Function

    ''' <summary>
    ''' Converts the date in the first Backup row to Shamsi with MiToSh. If the read fails, it uses
    ''' today's system date instead.
    ''' </summary>
    Public Function GetDate() As String
        Dim myReader As SqlDataReader
        Dim cmd As New SqlCommand("SELECT date FROM Backup", DBBase)
        Try
            myReader = cmd.ExecuteReader
            myReader.Read()
            Dim _date As Date = myReader.Item(0)
            Return MiToSh(_date.Year, _date.Month, _date.Day)
        Catch ex As Exception
            Return MiToSh(Date.Today.Year, Date.Today.Month, Date.Today.Day)
        Finally
            If myReader IsNot Nothing Then myReader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Shifts a 0 to 6 day number by one, modulo 7. For example, 1 gives 2 and 6 gives 0. Any other
    ''' input gives -1.
    ''' </summary>
    Public Function GetDaySh(ByVal _DayM As Integer) As Integer
        Select Case _DayM
            Case 1 : Return 2
            Case 2 : Return 3
            Case 3 : Return 4
            Case 4 : Return 5
            Case 5 : Return 6
            Case 6 : Return 0
            Case 0 : Return 1
            Case Else : Return -1
        End Select
    End Function
    ''' <summary>
    ''' Takes the same 0 to 6 numbering as GetDaySh and returns "" for other values.
    ''' </summary>
    Public Function GetDayShSt(ByVal _DayM As Integer) As String
        Select Case _DayM
            Case 1 : Return "دوشنبه"
            Case 2 : Return "سه شنبه"
            Case 3 : Return "چهار شنبه"
            Case 4 : Return "پنج شنبه"
            Case 5 : Return "جمعه"
            Case 6 : Return "شنبه"
            Case 0 : Return "یکشنبه"
            Case Else : Return ""
        End Select
    End Function
    Public Function RevDate(ByVal dateFrom As String) As String
        ' Uses fixed positions, so the input must be a yyyy/mm/dd string of at least 10
        ' characters. The result is dd/mm/yyyy.
        dateFrom = dateFrom.Substring(8, 2) & "/" & dateFrom.Substring(5, 2) & "/" & dateFrom.Substring(0, 4)
        Return dateFrom
    End Function
    ''' <summary>
    ''' Requires an exact match on the full manifest resource name, including its namespace prefix.
    ''' Returns Nothing when nothing matches.
    ''' </summary>
    Public Function FindStream(ByVal str As String) As System.IO.Stream
        Dim asm As Reflection.Assembly = Reflection.Assembly.GetExecutingAssembly()
        Dim strNames() As String = asm.GetManifestResourceNames()
        For Each s As String In strNames
            If s = str Then
                Return asm.GetManifestResourceStream(s)
            End If
        Next
        Return Nothing
    End Function



    Public Function GetResIcon(ByVal str As String) As System.Drawing.Icon
        Dim stream As System.IO.Stream = FindStream(str)
        If stream Is Nothing Then
            Return Nothing
        End If
        Return New System.Drawing.Icon(stream)
    End Function

    ''' <summary>
    ''' The setter saves a new Font built from the value and its style into the settings and passes
    ''' the value on to clsOpenEmp and clsOpenBar. It does not call Save. The getter returns the
    ''' stored font.
    ''' </summary>
    Public Property SetFont() As System.Drawing.Font
        Set(ByVal value As System.Drawing.Font)
            My.MySettings.Default.xFont = New System.Drawing.Font(value, value.Style)


            clsOpenEmp.SetFontEmp(value)
            clsOpenBar.SetFontBar(value)
        End Set
        Get
            Return My.MySettings.Default.xFont
        End Get
    End Property
    ''' <summary>
    ''' Turns text into a SQL literal. A string that is empty or only spaces gives NULL. Otherwise
    ''' it is quoted with single quotes doubled, so ab'c becomes 'ab''c'. Leading spaces are kept in
    ''' the literal.
    ''' </summary>
    Public Function IsNullText(ByVal str As String) As String
        If LTrim(str) = "" Then Return "NULL"
        Return "'" & str.Replace("'", "''") & "'"
    End Function
    ''' <summary>
    ''' Non-blank text is returned unchanged, so the caller must pass a valid numeric literal.
    ''' </summary>
    Public Function IsNullTextInt(ByVal str As String) As String
        If LTrim(str) = "" Then Return "NULL"
        Return str
    End Function
    Public Function IsNullTextMoney(ByVal str As String) As String
        If LTrim(str) = "" Then Return "NULL"
        Return Money2Int(str)
    End Function
    ''' <summary>
    ''' The controls are late-bound. If the text is empty, both are cleared. If the text differs
    ''' from the Tag, the command runs on DBYear, and the first row's ttl and code columns fill
    ''' them. When no row comes back, Item throws after the clear, so both stay empty. When the text
    ''' equals the Tag, nothing changes.
    ''' </summary>
    Public Sub LeaveCmb(ByVal command As String, ByVal cmbName As Object, ByVal ttlName As Object)
        If cmbName.Text = "" Then
            cmbName.Text = ""
            ttlName.Text = ""
        ElseIf cmbName.Text <> cmbName.Tag Then
            Dim cmd As New SqlCommand(command, DBYear)
            Dim DR As SqlDataReader = cmd.ExecuteReader
            Try
                ttlName.Text = "" : cmbName.Text = ""
                DR.Read()
                ttlName.Text = DR.Item("ttl")
                cmbName.Text = DR.Item("code")
            Catch ex As Exception
            End Try
            DR.Close()
        End If
    End Sub
    ''' <summary>
    ''' Loads the entire EMP table only to test whether it has any rows. Any error, such as a
    ''' missing table, returns False.
    ''' </summary>
    Public Function ExistEMP() As Boolean

        Try
            Dim Adp As New SqlDataAdapter("SELECT * FROM EMP", DBBase)
            Dim DT As New DataTable
            Adp.Fill(DT)
            If DT.Rows.Count > 0 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try


    End Function
    Public Sub SaveBackupPath(ByVal path As String)
        ' Updates Path on every Backup row. sysInfo.backupPath changes only if the update
        ' succeeds.
        Dim cmd As New SqlCommand("UPDATE BACKUP SET Path = @Path", DBBase)
        cmd.Parameters.AddWithValue("@Path", If(path, ""))
        Try
            cmd.ExecuteNonQuery()
            sysInfo.backupPath = path
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Returns "" on error, and ToString also turns a NULL Path into "". Close has its own Try
    ''' because myReader is Nothing when ExecuteReader failed.
    ''' </summary>
    Public Function LoadBackupPath() As String
        Dim myReader As SqlDataReader
        Dim cmd As New SqlCommand("SELECT Path FROM Backup", DBBase)
        Try
            myReader = cmd.ExecuteReader
            myReader.Read()
            Return myReader.Item(0).ToString
        Catch ex As Exception
            Return ""
        Finally
            Try
                myReader.Close()
            Catch ex As Exception
            End Try
        End Try
    End Function

    ''' <summary>
    ''' Replaces Arabic yeh and kaf with their Persian forms in the name columns of Moein, Kol,
    ''' Tafsil and Ghest. Values are quoted as N'' literals with single quotes doubled. All UPDATE
    ''' statements build up in one batch that runs with a single ExecuteNonQuery, so a failure there
    ''' throws to the caller. The success message appears whether or not any rows existed.
    ''' </summary>
    Public Function ConvertAr2Fa() As Boolean
        Dim Adapter As New SqlDataAdapter("SELECT Id, Fam FROM Moein", DBYear)
        Dim T As New DataTable
        Dim cmd As New SqlCommand("", DBYear)
        Adapter.Fill(T)
        For Each drw As DataRow In T.Rows
            cmd.CommandText += "update Moein set Fam = N'" & _
             drw("Fam").ToString.Replace("ي", "ی").Replace("ك", "ک").Replace("'", "''") & "' WHERE ID='" & drw("Id").ToString.Replace("'", "''") & "'" & vbCrLf
        Next
        Adapter.SelectCommand.CommandText = "SELECT Id, Fam FROM Kol"
        ' Clear removes only the rows, so the table from the previous select is reused for the
        ' next Fill.
        T.Clear()
        Adapter.Fill(T)
        For Each drw As DataRow In T.Rows
            cmd.CommandText += "update Kol set Fam = N'" & _
             drw("Fam").ToString.Replace("ي", "ی").Replace("ك", "ک").Replace("'", "''") & "' WHERE ID='" & drw("Id").ToString.Replace("'", "''") & "'" & vbCrLf
        Next
        Adapter.SelectCommand.CommandText = "SELECT Id, Fam FROM Tafsil"
        T.Clear()
        Adapter.Fill(T)
        For Each drw As DataRow In T.Rows
            cmd.CommandText += "update Tafsil set Fam = N'" & _
             drw("Fam").ToString.Replace("ي", "ی").Replace("ك", "ک").Replace("'", "''") & "' WHERE ID='" & drw("Id").ToString.Replace("'", "''") & "'" & vbCrLf
        Next
        Adapter.SelectCommand.CommandText = "SELECT Id, GhestN FROM Ghest"
        T.Clear()
        Adapter.Fill(T)
        For Each drw As DataRow In T.Rows
            cmd.CommandText += "update Ghest set GhestN = N'" & _
             drw("GhestN").ToString.Replace("ي", "ی").Replace("ك", "ک").Replace("'", "''") & "' WHERE ID='" & drw("Id").ToString.Replace("'", "''") & "'" & vbCrLf
        Next
        If cmd.CommandText <> "" Then cmd.ExecuteNonQuery()
        Class_Library.MessageBox.ShowMessage("تبدیل انجام شد.", Class_Library.MessageBox.MessageDlgType.Information)

    End Function

    ''' <summary>
    ''' Rounds to K_Float decimal places, which is 0 until KindVahed is set. Math.Round uses
    ''' banker's rounding, so 2.5 with 0 places gives 2.
    ''' </summary>
    Public Function SetMoneyNumeric(ByVal number As Double) As Double
        Return Math.Round(number, KindVahed.K_Float)
    End Function

    ''' <summary>
    ''' Of these flags, only U_ADD is read in this module, where it decides whether Max reserves the
    ''' new number.
    ''' </summary>
    Public Structure _Access
        Public U_ADD As Boolean
        Public U_Edit As Boolean
        Public U_Del As Boolean
        Public U_List As Boolean
        Public U_Add_DB As Boolean
        Public U_Del_DB As Boolean
        Public U_TimeE As String
        Public U_TimeF As String
        Public U_DateL As String
        Public U_HGD() As String
    End Structure
    Public Enum RegStatus
        None = 0
        Temporary = 1
        Server = 2
        Client = 3
    End Enum
    ''' <summary>
    ''' SetPrnMsg filters Guest users with the value 2 in place of 3.
    ''' </summary>
    Public Enum UserKind As Integer
        User = 0
        MasterUser = 1
        MasterManager = 2
        Guest = 3
    End Enum
    ''' <summary>
    ''' DBName goes into the reservation table names. CompanyID sets the print-settings ID range.
    ''' Y_Flag and Y_LastSanad drive IsClosedYear, and IsAdministrator bypasses
    ''' AccessToEditLastSanads.
    ''' </summary>
    Public Structure _Login
        Public UserName As String
        Public UserID As String
        Public Password As String
        Public MarkzCode As String
        Public MarkzName As String
        Public DaftarName As String
        Public DaftarCode As String
        Public CompanyName As String
        Public Economy As String
        Public sabt As String
        Public UserKind As UserKind
        Public DBName As String
        Public YearMali As String
        Public DateE As String
        Public DateF As String
        Public IsAdministrator As Boolean
        Public Y_FirstSanad As Integer
        Public Y_LastSanad As Integer
        Public CompanyID As Integer
        Public Y_Flag As Boolean
    End Structure
    Public Structure _sysInfo
        Public CompanyName As String
        ''' <summary>
        ''' The first 10 characters are compared as a date string in AccessToEditLastSanads, and the
        ''' whole value is formatted by DateTime.
        ''' </summary>
        Public today As String
        Public inMonth As Int16
        Public startPeriod As String
        Public endPeriod As String
        Public dataPath As String
        Public backupPath As String
        Public Registration As RegStatus
    End Structure
    Public Structure _KindVahed
        Public K_RGHM As Integer
        Public K_Vahed As Integer
        ''' <summary>
        ''' Number of decimal places used by SetMoneyNumeric.
        ''' </summary>
        Public K_Float As Integer
        Public K_Forosh As Integer
        Public K_Auto As Boolean
    End Structure
    ''' <summary>
    ''' SetPrnMsg_default and SetPrnMsg fill these rows by result position, and rowAcc also supplies
    ''' the cmsFindCrd setting.
    ''' </summary>
    Public Structure _Prn_Msg
        Public accRepeatLine As Boolean
        Public rowAcc As DataRow
        Public rowStr As DataRow
        Public rowCbn As DataRow
        Public rowCbnKh As DataRow
        Public rowEMP As DataRow
    End Structure
    Public Structure _Barcode
        Public CodeStart As Int16
        Public CodeLen As Int16
        Public VznStart As Int16
        Public VznLen As Int16
        Public MabStart As Int16
        Public MabLen As Int16
    End Structure
End Module
End Namespace
