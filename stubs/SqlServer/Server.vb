' Stand-in for Microsoft SQL Server: the console program, its TCP listener on 127.0.0.1 and the client sessions.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading
Imports Mono.Data.Sqlite

Namespace SqlServer

    ''' <summary>
    ''' Runs the command line, which optionally rebuilds a data folder first: with --init it deletes
    ''' every *.db* file there, creates master and runs each script's batches, counting failed
    ''' batches and console errors into the exit code. With a port it then listens on loopback and
    ''' serves each accepted client on its own background thread with a fresh Session, disposing its
    ''' connection when the stream ends. Session.Serve reads one TDS message at a time, dispatches
    ''' by packet type and sends back what a TdsSink collected. TdsSink holds back each DONE token
    ''' until it knows whether more tokens follow, so it can set or clear the DONE_MORE bit.
    ''' ResultSet.Types picks each column's TDS type from the declared type or, failing that, from
    ''' the values.
    ''' </summary>
    Friend Module Program

        Function Main(args As String()) As Integer
            Dim port = 0
            Dim data As String = Nothing
            Dim initDir As String = Nothing
            Dim scripts As New List(Of String)
            Dim i = 0
            While i < args.Length
                Select Case args(i)
                    Case "--port" : port = Integer.Parse(args(i + 1)) : i += 2
                    Case "--data" : data = args(i + 1) : i += 2
                    Case "--init"
                        initDir = args(i + 1) : i += 2
                        While i < args.Length AndAlso Not args(i).StartsWith("--")
                            scripts.Add(args(i)) : i += 1
                        End While
                    Case Else
                        Console.Error.WriteLine("usage: SqlServer.exe --port N --data DIR | --init DIR SCRIPT...")
                        Return 2
                End Select
            End While
            SqlFunctions.RegisterAll()
            If initDir IsNot Nothing Then
                Dim rc = Init(initDir, scripts)
                If rc <> 0 OrElse port = 0 Then Return rc
                If data Is Nothing Then data = initDir
            End If
            If port = 0 OrElse data Is Nothing Then
                Console.Error.WriteLine("usage: SqlServer.exe --port N --data DIR | --init DIR SCRIPT...")
                Return 2
            End If
            Session.DataDir = Path.GetFullPath(data)
            Directory.CreateDirectory(Session.DataDir)
            If Session.DbFile("master") Is Nothing Then Session.CreateDatabase("master")
            Dim listener As New TcpListener(IPAddress.Loopback, port)
            listener.Start()
            Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & port & ", data in " & Session.DataDir)
            While True
                Dim client = listener.AcceptTcpClient()
                Dim t As New Thread(Sub() Serve(client)) With {.IsBackground = True}
                t.Start()
            End While
            Return 0
        End Function

        ' a fresh data folder from T-SQL scripts
        Private Function Init(dir As String, scripts As List(Of String)) As Integer
            Session.DataDir = Path.GetFullPath(dir)
            Directory.CreateDirectory(Session.DataDir)
            For Each f In Directory.GetFiles(Session.DataDir, "*.db*")
                File.Delete(f)
            Next
            Session.CreateDatabase("master")
            Dim s As New Session With {.Sink = New ConsoleSink}
            Session.Current = s
            s.OpenDb("master")
            Dim failed = 0
            For Each script In scripts
                Dim text = File.ReadAllText(script, Encoding.UTF8)
                Dim n = 0
                For Each batch In Lexer.SplitBatches(text)
                    n += 1
                    Try
                        s.RunBatch(batch, New Frame)
                    Catch ex As TSqlException
                        Console.Error.WriteLine(script & ", batch " & n & ", line " & ex.LineNo & ": Msg " & ex.Number & ": " & ex.Message)
                        failed += 1
                    End Try
                Next
            Next
            If s.TranCount > 0 Then s.CommitTran()
            s.Conn.Dispose()
            Return If(failed > 0 OrElse DirectCast(s.Sink, ConsoleSink).Errors > 0, 1, 0)
        End Function

        Private Sub Serve(client As TcpClient)
            Using client
                Dim s As New Session
                Try
                    s.Serve(client.GetStream())
                Catch ex As IOException
                Catch ex As Exception
                    Console.Error.WriteLine("session ended: " & ex.ToString())
                Finally
                    If s.Conn IsNot Nothing Then s.Conn.Dispose()
                End Try
            End Using
        End Sub

    End Module

    ' rows of one result set
    Friend Class ResultSet
        Public Names As New List(Of String)
        Public Decl As New List(Of String)
        Public Rows As New List(Of Object())

        ' the TDS type of each column: the declared table column type, else what the values are
        Public Function Types() As List(Of TdsType)
            Dim r As New List(Of TdsType)
            For k = 0 To Names.Count - 1
                Dim bn As String = Nothing, a, b As Integer
                SplitType(If(Decl(k), ""), bn, a, b)
                Dim col = k
                Dim vals = Rows.Select(Function(x) x(col)).Where(Function(v) Not IsNull(v)).ToList()
                Dim t As TdsType
                Select Case bn
                    Case "int", "integer" : t = TdsType.Int(4)
                    Case "bigint" : t = TdsType.Int(8)
                    Case "smallint" : t = TdsType.Int(2)
                    Case "tinyint" : t = TdsType.Int(1)
                    Case "bit" : t = TdsType.Bit
                    Case "float", "real", "double" : t = TdsType.Float
                    Case "money", "smallmoney" : t = TdsType.Money
                    Case "decimal", "numeric" : t = TdsType.Dec(If(a > 0, a, 18), If(b >= 0, b, 0))
                    ' date, datetime2 and smalldatetime columns are all reported as TDS datetime
                    ' here, unlike SQL Server, which reports date and datetime2 columns as their
                    ' own types.
                    Case "datetime", "smalldatetime", "date", "datetime2" : t = TdsType.DateTime
                    Case "varbinary", "binary", "image", "blob" : t = TdsType.VarBinary(1)
                    Case "char", "varchar", "nchar", "nvarchar", "text", "ntext", "sysname", "uniqueidentifier", "xml" : t = TdsType.NVarChar(1)
                    Case Else
                        If vals.Count = 0 Then
                            t = If(Decl(k) = "" AndAlso Names(k) <> "", TdsType.NVarChar(1), TdsType.Int(4))
                        ElseIf vals.All(Function(v) TypeOf v Is Long) Then
                            t = TdsType.Int(4)
                        ElseIf vals.All(Function(v) TypeOf v Is Long OrElse TypeOf v Is Double) Then
                            t = TdsType.Float
                        ElseIf vals.All(Function(v) TypeOf v Is Byte()) Then
                            t = TdsType.VarBinary(1)
                        ElseIf vals.All(Function(v) TypeOf v Is String AndAlso IsDateText(CStr(v))) Then
                            t = TdsType.DateTime ' datetimes are kept as text in this one form
                        Else
                            t = TdsType.NVarChar(1)
                        End If
                End Select
                If t.Type = TyIntN AndAlso t.Length < 8 AndAlso vals.Any(Function(v) TypeOf v Is Long AndAlso (CLng(v) > Integer.MaxValue OrElse CLng(v) < Integer.MinValue)) Then t = TdsType.Int(8)
                If t.Type = TyIntN AndAlso t.Length < 4 AndAlso vals.Any(Function(v) TypeOf v Is Long AndAlso (CLng(v) > Short.MaxValue OrElse CLng(v) < 0)) Then t = TdsType.Int(4)
                ' Every text column is reported as nvarchar(4000), or nvarchar(max) once a value
                ' passes 4000 characters, whatever length the table declares; SQL Server reports
                ' the declared length instead, and varbinary below gets the same 8000-or-max
                ' treatment.
                If t.Type = TyNVarChar Then
                    Dim maxLen = If(vals.Count = 0, 1, vals.Max(Function(v) If(ToStr(v), "").Length))
                    t = TdsType.NVarChar(If(maxLen > 4000, maxLen, 4000))
                ElseIf t.Type = TyBigVarBin Then
                    Dim maxLen = If(vals.Count = 0, 1, vals.Max(Function(v) If(TypeOf v Is Byte(), CType(v, Byte()).Length, 8)))
                    t = TdsType.VarBinary(If(maxLen > 8000, maxLen, 8000))
                End If
                r.Add(t)
            Next
            Return r
        End Function
    End Class

    Friend Module DateText
        Public Function IsDateText(s As String) As Boolean
            Return s.Length = 23 AndAlso s(4) = "-"c AndAlso s(7) = "-"c AndAlso s(10) = " "c AndAlso s(13) = ":"c AndAlso s(16) = ":"c AndAlso s(19) = "."c AndAlso
                Char.IsDigit(s(0)) AndAlso Char.IsDigit(s(22))
        End Function
    End Module

    ' where a session's results go
    Friend MustInherit Class ResultSink
        Public MustOverride Sub ResultSet(rs As ResultSet)
        Public MustOverride Sub StatementDone(inProc As Boolean, curCmd As Integer, count As Long, hasCount As Boolean, isError As Boolean)
        Public MustOverride Sub [Error](ex As TSqlException)
        Public MustOverride Sub Info(ex As TSqlException)
        Public Overridable Sub DatabaseChanged(newDb As String, oldDb As String)
        End Sub
        Public Overridable Sub TranBegan(id As Long)
        End Sub
        Public Overridable Sub TranEnded(id As Long, committed As Boolean)
        End Sub
        Public Overridable Sub ProcDone(returnValue As Integer)
        End Sub
    End Class

    ' keeps result sets (INSERT ... EXEC, functions)
    Friend Class CaptureSink
        Inherits ResultSink
        Public Sets As New List(Of ResultSet)
        Public Overrides Sub ResultSet(rs As ResultSet)
            Sets.Add(rs)
        End Sub
        Public Overrides Sub StatementDone(inProc As Boolean, curCmd As Integer, count As Long, hasCount As Boolean, isError As Boolean)
        End Sub
        Public Overrides Sub [Error](ex As TSqlException)
            Throw ex
        End Sub
        Public Overrides Sub Info(ex As TSqlException)
        End Sub
    End Class

    ' --init: messages to the console
    Friend Class ConsoleSink
        Inherits ResultSink
        Public Errors As Integer
        Public Overrides Sub ResultSet(rs As ResultSet)
        End Sub
        Public Overrides Sub StatementDone(inProc As Boolean, curCmd As Integer, count As Long, hasCount As Boolean, isError As Boolean)
        End Sub
        Public Overrides Sub [Error](ex As TSqlException)
            Errors += 1
            Console.Error.WriteLine("Msg " & ex.Number & ", line " & ex.LineNo & ": " & ex.Message)
        End Sub
        Public Overrides Sub Info(ex As TSqlException)
            Console.WriteLine(ex.Message)
        End Sub
    End Class

    ' TDS tokens of one response
    Friend Class TdsSink
        Inherits ResultSink
        Public ReadOnly W As New TdsWriter
        Private _pending As Boolean
        Private _pToken As Byte, _pStatus As Integer, _pCmd As Integer, _pCount As Long

        Private Sub FlushPending(more As Boolean)
            If Not _pending Then Return
            W.Done(_pToken, _pStatus Or If(more, DoneMore, 0), _pCmd, _pCount)
            _pending = False
        End Sub

        Private Sub BeforeToken()
            FlushPending(True)
        End Sub

        Public Overrides Sub ResultSet(rs As ResultSet)
            BeforeToken()
            Dim types = rs.Types()
            W.ColMetadata(rs.Names, types)
            For Each row In rs.Rows
                W.U8(TokRow)
                For k = 0 To types.Count - 1
                    W.Value(types(k), row(k))
                Next
            Next
        End Sub

        Public Overrides Sub StatementDone(inProc As Boolean, curCmd As Integer, count As Long, hasCount As Boolean, isError As Boolean)
            FlushPending(True)
            _pending = True
            _pToken = If(inProc, TokDoneInProc, TokDone)
            _pStatus = If(hasCount, DoneCount, 0) Or If(isError, DoneError, 0)
            _pCmd = curCmd
            _pCount = If(hasCount, count, 0)
        End Sub

        Public Overrides Sub [Error](ex As TSqlException)
            BeforeToken()
            W.Message(True, ex.Number, ex.State, ex.Severity, ex.Message, ex.ProcName, Math.Max(ex.LineNo, 1))
            If ex.Number = 547 OrElse ex.Number = 2627 OrElse ex.Number = 2601 OrElse ex.Number = 515 Then
                W.Message(False, 3621, 0, 0, "The statement has been terminated.", ex.ProcName, Math.Max(ex.LineNo, 1))
            End If
        End Sub

        Public Overrides Sub Info(ex As TSqlException)
            BeforeToken()
            W.Message(False, ex.Number, ex.State, 0, ex.Message, ex.ProcName, Math.Max(ex.LineNo, 1))
        End Sub

        Public Overrides Sub DatabaseChanged(newDb As String, oldDb As String)
            BeforeToken()
            W.EnvChange(1, newDb, oldDb)
            W.Message(False, 5701, 1, 0, "Changed database context to '" & newDb & "'.", "", 1)
        End Sub

        Public Overrides Sub TranBegan(id As Long)
            BeforeToken()
            W.EnvChangeBytes(8, BitConverter.GetBytes(id), New Byte() {})
        End Sub

        Public Overrides Sub TranEnded(id As Long, committed As Boolean)
            BeforeToken()
            W.EnvChangeBytes(If(committed, 9, 10), New Byte() {}, BitConverter.GetBytes(id))
        End Sub

        Public Overrides Sub ProcDone(returnValue As Integer)
            BeforeToken()
            W.U8(TokReturnStatus) : W.I32(returnValue)
            FlushPending(True)
            _pending = True
            _pToken = TokDoneProc : _pStatus = 0 : _pCmd = CmdExec : _pCount = 0
        End Sub

        Public Sub ReturnStatus(v As Integer)
            BeforeToken()
            W.U8(TokReturnStatus) : W.I32(v)
        End Sub

        Public Sub ReturnValue(ordinal As Integer, name As String, t As TdsType, v As Object)
            BeforeToken()
            W.U8(TokReturnValue)
            W.U16(ordinal)
            W.BVarChar(name)
            W.U8(1)
            W.I32(0) : W.U16(1)
            W.TypeInfo(t)
            W.Value(t, v)
        End Sub

        ' ends the response with a final DONE/DONEPROC
        Public Sub Finish(token As Byte, isError As Boolean)
            If _pending AndAlso token = TokDone AndAlso _pToken = TokDone Then
                If isError Then _pStatus = _pStatus Or DoneError
                FlushPending(False)
                Return
            End If
            FlushPending(True)
            W.Done(token, If(isError, DoneError, 0), 0, 0)
        End Sub
    End Class

    Partial Friend Class Session

        Private _channel As TdsChannel

        ' the request loop of one client connection
        Public Sub Serve(stream As NetworkStream)
            Current = Me
            _channel = New TdsChannel(stream)
            Do
                Dim type As Byte, status As Byte
                Dim msg = _channel.ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                Dim ts As New TdsSink
                Sink = ts
                Select Case type
                    Case PktPrelogin
                        ' The client's PRELOGIN payload is never read; every client gets the same
                        ' fixed reply.
                        _channel.Send(PktReply, PreloginResponse())
                        Continue Do
                    Case PktLogin7
                        Login(msg, ts)
                    Case PktBatch, PktRpc, PktTransMgr
                        If (status And &H18) <> 0 Then ResetConnection()
                        Request(type, msg, ts)
                    Case PktAttention
                        ts.W.Done(TokDone, DoneAttn, 0, 0)
                    Case Else
                        Exit Do
                End Select
                _channel.Send(PktReply, ts.W.ToArray())
            Loop
        End Sub

        Private Shared Function PreloginResponse() As Byte()
            Dim w As New TdsWriter
            Dim opts = New Byte()() {New Byte() {12, 0, 7, &HD0, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
            Dim ids = New Integer() {0, 1, 2, 3, 4}
            Dim offset = opts.Length * 5 + 1
            For k = 0 To opts.Length - 1
                w.U8(ids(k))
                w.U8(offset >> 8) : w.U8(offset And &HFF)
                w.U8(opts(k).Length >> 8) : w.U8(opts(k).Length And &HFF)
                offset += opts(k).Length
            Next
            w.U8(&HFF)
            For Each o In opts : w.Bytes(o) : Next
            Return w.ToArray()
        End Function

        ''' <summary>
        ''' Only the packet size and the database name are read from LOGIN7, so the user name and
        ''' password are ignored and every login succeeds if the database opens, unlike SQL Server,
        ''' which checks the credentials.
        ''' </summary>
        Private Sub Login(msg As Byte(), sink As TdsSink)
            Dim r As New TdsReader(msg)
            Dim field = Function(off As Integer) As String
                            r.Pos = off
                            Dim ib = r.U16(), cch = r.U16()
                            r.Pos = ib
                            Return r.UStr(cch)
                        End Function
            r.Pos = 8
            Dim packetSize = r.I32()
            Dim db = field(68)
            If db = "" Then db = "master"
            Try
                OpenDb(db)
            Catch ex As TSqlException
                sink.W.Message(True, 4060, 1, 11, "Cannot open database """ & db & """ requested by the login. The login failed.", "", 1)
                sink.W.Done(TokDone, DoneError, 0, 0)
                Return
            End Try
            LoginDb = CurrentDb
            sink.W.EnvChange(1, CurrentDb, "master")
            sink.W.Message(False, 5701, 2, 0, "Changed database context to '" & CurrentDb & "'.", "", 1)
            sink.W.EnvChangeBytes(7, Collation, New Byte() {})
            sink.W.LoginAck()
            If packetSize < 512 OrElse packetSize > 32767 Then packetSize = 8000
            sink.W.EnvChange(4, packetSize.ToString(), "4096")
            sink.W.Done(TokDone, 0, 0, 0)
            _channel.PacketSize = packetSize
        End Sub

        ' sp_reset_connection: a pooled connection starts over
        Private Sub ResetConnection()
            If TranCount > 0 Then
                Try
                    Raw("ROLLBACK")
                Catch
                End Try
                TranCount = 0
            End If
            NoCount = False : XactAbort = False
            If Not String.Equals(CurrentDb, LoginDb, StringComparison.OrdinalIgnoreCase) Then
                OpenDb(LoginDb)
            Else
                For Each t In New List(Of String)(TempTables())
                    Raw("DROP TABLE temp." & Translator.Q(t))
                Next
            End If
        End Sub

        Private Function TempTables() As List(Of String)
            Dim r As New List(Of String)
            Using cmd = Conn.CreateCommand()
                cmd.CommandText = "SELECT name FROM temp.sqlite_master WHERE type = 'table' AND name NOT LIKE 'sqlite!_%' ESCAPE '!'"
                Using rd = cmd.ExecuteReader()
                    While rd.Read() : r.Add(rd.GetString(0)) : End While
                End Using
            End Using
            Return r
        End Function

        Private Sub Request(type As Byte, msg As Byte(), sink As TdsSink)
            Dim r As New TdsReader(msg)
            r.SkipAllHeaders()
            Dim finalToken = If(type = PktRpc, TokDoneProc, TokDone)
            Dim failed = False
            Try
                Select Case type
                    Case PktBatch
                        Dim text = Encoding.Unicode.GetString(msg, r.Pos, msg.Length - r.Pos)
                        RunBatch(text, New Frame)
                    Case PktRpc
                        Rpc(r, sink)
                    Case PktTransMgr
                        TransactionRequest(r)
                End Select
            Catch ex As TSqlException
                sink.Error(ex)
                failed = True
            Catch ex As SqliteException
                sink.Error(MapError(ex, "SELECT"))
                failed = True
            Catch ex As Exception
                Console.Error.WriteLine(ex.ToString())
                sink.Error(New TSqlException(50001, "Internal error of the SQL Server stand-in: " & ex.Message))
                failed = True
            End Try
            sink.Finish(finalToken, failed)
        End Sub

        Private Sub TransactionRequest(r As TdsReader)
            Dim req = r.U16()
            Select Case req
                Case 5 ' begin
                    BeginTran()
                Case 7 ' commit
                    CommitTran()
                    If Not r.AtEnd Then
                        r.BVarChar()
                        If Not r.AtEnd AndAlso (r.U8() And 1) <> 0 Then BeginTran()
                    End If
                Case 8 ' rollback
                    If TranCount > 0 Then RollbackAll()
                    If Not r.AtEnd Then
                        r.BVarChar()
                        If Not r.AtEnd AndAlso (r.U8() And 1) <> 0 Then BeginTran()
                    End If
                ' A save request is accepted and does nothing in this stub, unlike SQL Server,
                ' which sets a savepoint.
                Case 9 ' save
                Case Else
            End Select
        End Sub

        Private Class RpcParam
            Public Name As String
            Public IsOutput As Boolean
            Public Type As TdsType
            Public Value As Object
        End Class

        Private Sub Rpc(r As TdsReader, sink As TdsSink)
            While Not r.AtEnd
                Dim nameLen = r.U16()
                Dim procName As String
                If nameLen = &HFFFF Then
                    Dim id = r.U16()
                    ' Only procedure id 10 is turned into its name; any other id, such as SQL
                    ' Server's sp_prepare or sp_execute, becomes a name like sp_id11.
                    procName = If(id = 10, "sp_executesql", "sp_id" & id)
                Else
                    procName = r.UStr(nameLen)
                End If
                r.U16() ' option flags
                Dim ps As New List(Of RpcParam)
                While Not r.AtEnd
                    Dim b = r.Data(r.Pos)
                    If b = &HFF OrElse b = &H80 OrElse b = &HFE Then r.Pos += 1 : Exit While
                    Dim p As New RpcParam With {.Name = r.BVarChar()}
                    p.IsOutput = (r.U8() And 1) <> 0
                    p.Type = r.ReadTypeInfo()
                    p.Value = r.ReadValue(p.Type)
                    ps.Add(p)
                End While
                Dim args = ps.Select(Function(p) New CallArg With {.Name = p.Name, .Value = p.Value, .IsOutput = p.IsOutput, .Type = p.Type}).ToList()
                Dim parts = SplitProcName(procName)
                Dim ret = CallProcedure(parts, args, 1)
                sink.ReturnStatus(ret)
                For k = 0 To args.Count - 1
                    If args(k).IsOutput Then sink.ReturnValue(k, ps(k).Name, ps(k).Type, args(k).Value)
                Next
                If Not r.AtEnd Then sink.StatementDone(False, CmdExec, 0, False, False)
            End While
        End Sub

        ' a [db.][schema.]name; a text that is no such name stays whole (and is not found)
        Private Shared Function SplitProcName(n As String) As List(Of String)
            Dim parts As New List(Of String)
            Dim cur As String = Nothing
            Try
                For Each t In Lexer.Tokenize(n)
                    If t.Kind = TokKind.Dot Then
                        parts.Add(If(cur, "")) : cur = Nothing
                    ElseIf (t.Kind = TokKind.Word OrElse t.Kind = TokKind.QIdent) AndAlso cur Is Nothing Then
                        cur = t.Value
                    Else
                        Return New List(Of String) From {n}
                    End If
                Next
            Catch ex As TSqlException
                Return New List(Of String) From {n}
            End Try
            parts.Add(If(cur, ""))
            Return parts
        End Function

        ' OBJECT_ID(name [, type])
        Public Function ObjectId(name As String, type As String) As Object
            Dim parts = SplitProcName(name)
            Dim obj = parts(parts.Count - 1)
            Dim db = If(parts.Count >= 3, parts(parts.Count - 3), "")
            Dim found As Boolean
            If obj.StartsWith("#") Then
                found = CLng(Scalar("SELECT count(*) FROM temp.sqlite_master WHERE type='table' AND name = @a0 COLLATE NOCASE", obj)) > 0
            Else
                If db <> "" AndAlso DbFile(db) Is Nothing Then Return Nothing
                Dim prefix = DbPrefix(db)
                Dim kind = CStr(Scalar("SELECT type FROM " & prefix & "__objects WHERE name = @a0", obj))
                If kind Is Nothing AndAlso CLng(Scalar("SELECT count(*) FROM " & prefix & "sqlite_master WHERE type='table' AND name = @a0 COLLATE NOCASE", obj)) > 0 Then kind = "U"
                If kind IsNot Nothing AndAlso type IsNot Nothing AndAlso Not kind.Equals(type.Trim(), StringComparison.OrdinalIgnoreCase) Then kind = Nothing
                found = kind IsNot Nothing
            End If
            If Not found Then Return Nothing
            ' The id comes from a hash of the lowercased name rather than from a catalog as in SQL
            ' Server, so two different names can get the same id.
            Return CLng(Math.Abs(obj.ToLowerInvariant().GetHashCode()) Mod 2000000000 + 1000)
        End Function

    End Class

End Namespace
