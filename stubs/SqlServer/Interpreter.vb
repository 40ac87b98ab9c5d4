' Stand-in for Microsoft SQL Server: runs T-SQL batches, procedures and functions over SQLite.
Imports System.Collections.Generic
Imports System.IO
Imports System.Linq
Imports System.Text
Imports Mono.Data.Sqlite

Namespace SqlServer

    Friend Class Variable
        Public TypeName As String
        Public Value As Object
    End Class

    Friend Class Frame
        Public Vars As New Dictionary(Of String, Variable)(StringComparer.OrdinalIgnoreCase)
        Public ProcName As String = ""
        Public Depth As Integer
        Public ReturnValue As Object
    End Class

    Friend Enum Flow
        Normal
        ReturnNow
        BreakLoop
        ContinueLoop
    End Enum

    Friend Class ParamDef
        Public Name As String
        Public TypeName As String
        Public DefaultToks As List(Of Token)
        Public IsOutput As Boolean
    End Class

    ' a stored procedure or function, parsed from its CREATE text
    Friend Class RoutineDef
        Public Name As String
        Public Kind As String          ' P, FN, IF
        Public Params As New List(Of ParamDef)
        Public ReturnType As String
        Public Body As List(Of Stmt)
        Public SelectToks As List(Of Token)
    End Class

    ' an argument of a procedure call
    Friend Class CallArg
        Public Name As String
        Public Value As Object
        Public IsOutput As Boolean
        Public IsDefault As Boolean
        Public Type As TdsType          ' as the client sent it (RPC)
        Public OutVar As String         ' caller variable receiving an OUTPUT value (EXEC)
    End Class

    ' host for one statement's translation: binds variables to SQLite parameters
    Friend Class StmtHost
        Implements ITranslateHost
        Private ReadOnly _s As Session
        Private ReadOnly _f As Frame
        Public ReadOnly Params As New List(Of SqliteParameter)

        Public Sub New(s As Session, f As Frame)
            _s = s : _f = f
        End Sub

        Public Function BindVar(name As String) As String Implements ITranslateHost.BindVar
            Dim tv As Variable = Nothing
            If _f.Vars.TryGetValue(name, tv) AndAlso tv.TypeName = "table" Then Return Translator.Q(CStr(tv.Value))
            Dim v = _s.VarValue(_f, name)
            Dim pn = "@p" & (Params.Count + 1).ToString()
            Params.Add(New SqliteParameter(pn, If(v, DBNull.Value)))
            Return pn
        End Function

        Public Function DbPrefix(db As String) As String Implements ITranslateHost.DbPrefix
            Return _s.DbPrefix(db)
        End Function

        Public Function ObjectKind(db As String, name As String) As String Implements ITranslateHost.ObjectKind
            Dim def As String = Nothing
            Return _s.LookupObject(db, name, def)
        End Function

        Public Function InlineFunction(db As String, name As String, ByRef params As List(Of String)) As List(Of Token) Implements ITranslateHost.InlineFunction
            Dim r = _s.GetRoutine(db, name)
            params = r.Params.Select(Function(p) p.Name).ToList()
            Return r.SelectToks
        End Function

        Public ReadOnly Property CurrentDb As String Implements ITranslateHost.CurrentDb
            Get
                Return _s.CurrentDb
            End Get
        End Property
    End Class

    Partial Friend Class Session

        Public Shared DataDir As String
        <ThreadStatic> Public Shared Current As Session

        Public Conn As SqliteConnection
        Public CurrentDb As String
        Public LoginDb As String
        Public TranCount As Integer
        Public TranId As Long
        Public Sink As ResultSink
        Public NoCount As Boolean
        Public XactAbort As Boolean
        Public RowCount As Long
        Public LastError As Integer
        Public Identity As Object
        Public ErrNumber As Integer, ErrMessage As String, ErrSeverity As Integer, ErrState As Integer, ErrLine As Integer, ErrProc As String
        Private _tryDepth As Integer
        Private ReadOnly _attached As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Private Shared _nextTran As Long = 1
        Private Shared ReadOnly RoutineCache As New Dictionary(Of String, RoutineDef)

        ' ---------------------------------------------------------------- databases

        Public Shared Function DbFile(name As String) As String
            If Not Directory.Exists(DataDir) Then Return Nothing
            For Each f In Directory.GetFiles(DataDir, "*.db")
                If String.Equals(Path.GetFileNameWithoutExtension(f), name, StringComparison.OrdinalIgnoreCase) Then Return f
            Next
            Return Nothing
        End Function

        Public Shared Function CreateDatabase(name As String) As String
            If DbFile(name) IsNot Nothing Then Throw New TSqlException(1801, "Database '" & name & "' already exists. Choose a different database name.")
            Dim f = Path.Combine(DataDir, name & ".db")
            Using c As New SqliteConnection("Data Source=" & f & ";Version=3;")
                c.Open()
                Using cmd = c.CreateCommand()
                    cmd.CommandText = "PRAGMA journal_mode=WAL"
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = CatalogDdl
                    cmd.ExecuteNonQuery()
                End Using
            End Using
            Return f
        End Function

        Private Const CatalogDdl As String = "CREATE TABLE IF NOT EXISTS __objects (name TEXT NOT NULL COLLATE NOCASE PRIMARY KEY, type TEXT NOT NULL, tbl TEXT COLLATE NOCASE, def TEXT)"

        ' opens the session on a database (the SQLite "main" file); other databases are attached
        Public Sub OpenDb(name As String)
            Dim f = DbFile(name)
            If f Is Nothing Then Throw New TSqlException(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
            ' USE is refused while a transaction is open, with error 3902; SQL Server allows USE
            ' inside a transaction.
            If TranCount > 0 Then Throw New TSqlException(3902, "USE of another database inside a transaction is not supported by this server.")
            If Conn IsNot Nothing Then Conn.Dispose()
            _attached.Clear()
            Conn = New SqliteConnection("Data Source=" & f & ";Version=3;")
            Conn.Open()
            SqlFunctions.MarkDeterministic(Conn)
            CurrentDb = Path.GetFileNameWithoutExtension(f)
            ' Lock waits give up after ten seconds and then surface through MapError as error
            ' 1222; SQL Server's default LOCK_TIMEOUT of -1 waits without limit.
            Raw("PRAGMA busy_timeout=10000")
            Raw(CatalogDdl)
            For Each other In Directory.GetFiles(DataDir, "*.db")
                If _attached.Count >= 9 Then Exit For
                Dim n = Path.GetFileNameWithoutExtension(other)
                If Not n.Equals(CurrentDb, StringComparison.OrdinalIgnoreCase) Then Attach(n, other)
            Next
        End Sub

        Private Sub Attach(name As String, file As String)
            Dim aliasName = "db_" & name.ToLowerInvariant()
            Raw("ATTACH DATABASE " & Translator.Lit(file) & " AS " & Translator.Q(aliasName))
            _attached(name) = aliasName
        End Sub

        Public Function DbPrefix(db As String) As String
            If db = "" OrElse db.Equals(CurrentDb, StringComparison.OrdinalIgnoreCase) Then Return ""
            Dim a As String = Nothing
            If Not _attached.TryGetValue(db, a) Then
                Dim f = DbFile(db)
                If f Is Nothing Then Throw New TSqlException(911, "Database '" & db & "' does not exist. Make sure that the name is entered correctly.")
                Attach(Path.GetFileNameWithoutExtension(f), f)
                a = _attached(db)
            End If
            Return Translator.Q(a) & "."
        End Function

        Private Function DbName(db As String) As String
            If db = "" Then Return CurrentDb
            Dim f = DbFile(db)
            Return If(f Is Nothing, db, Path.GetFileNameWithoutExtension(f))
        End Function

        Public Sub Raw(sql As String)
            Using cmd = Conn.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Function Scalar(sql As String, ParamArray args As Object()) As Object
            Using cmd = Conn.CreateCommand()
                cmd.CommandText = sql
                For k = 0 To args.Length - 1
                    cmd.Parameters.Add(New SqliteParameter("@a" & k, If(args(k), DBNull.Value)))
                Next
                Dim r = cmd.ExecuteScalar()
                Return If(TypeOf r Is DBNull, Nothing, r)
            End Using
        End Function

        ' type (P, FN, IF, V, ...) and definition of a catalog object
        Public Function LookupObject(db As String, name As String, ByRef def As String) As String
            def = Nothing
            Dim prefix = DbPrefix(db)
            Using cmd = Conn.CreateCommand()
                cmd.CommandText = "SELECT type, def FROM " & prefix & "__objects WHERE name = @n"
                cmd.Parameters.Add(New SqliteParameter("@n", name))
                Using r = cmd.ExecuteReader()
                    If r.Read() Then
                        def = If(r.IsDBNull(1), Nothing, r.GetString(1))
                        Return r.GetString(0)
                    End If
                End Using
            End Using
            Return Nothing
        End Function

        Public Function GetRoutine(db As String, name As String) As RoutineDef
            Dim def As String = Nothing
            Dim kind = LookupObject(db, name, def)
            If kind Is Nothing OrElse def Is Nothing OrElse Not (kind = "P" OrElse kind = "FN" OrElse kind = "IF") Then Return Nothing
            Dim key = DbName(db).ToLowerInvariant() & "|" & def
            SyncLock RoutineCache
                Dim r As RoutineDef = Nothing
                If RoutineCache.TryGetValue(key, r) Then Return r
            End SyncLock
            Dim parsed = ParseRoutine(def)
            SyncLock RoutineCache
                RoutineCache(key) = parsed
            End SyncLock
            Return parsed
        End Function

        ' ---------------------------------------------------------------- batches

        ' runs a SQL batch at the top level
        Public Sub RunBatch(text As String, f As Frame)
            Dim stmts = Parser.ParseBatch(text)
            ExecList(stmts, f)
        End Sub

        Public Function ExecList(list As List(Of Stmt), f As Frame) As Flow
            For Each s In list
                Dim r = ExecOne(s, f)
                If r <> Flow.Normal Then Return r
            Next
            Return Flow.Normal
        End Function

        Private Shared Function IsStatementLevel(n As Integer) As Boolean
            Select Case n
                Case 2627, 2601, 547, 515, 50000, 8134, 220, 8115, 3621, 8152, 2628
                    Return True
            End Select
            Return False
        End Function

        Public Function ExecOne(s As Stmt, f As Frame) As Flow
            Try
                Dim r = ExecCore(s, f)
                If Not (TypeOf s Is IfStmt OrElse TypeOf s Is BlockStmt OrElse TypeOf s Is WhileStmt OrElse TypeOf s Is TryStmt) Then LastError = 0
                Return r
            Catch ex As TSqlException
                If ex.LineNo = 0 Then ex.LineNo = s.Line
                If ex.ProcName = "" Then ex.ProcName = f.ProcName
                LastError = ex.Number
                If ex.Severity <= 10 Then
                    Sink.Info(ex)
                    Return Flow.Normal
                End If
                If _tryDepth > 0 Then Throw
                If XactAbort AndAlso TranCount > 0 Then
                    RollbackAll()
                    Throw
                End If
                If IsStatementLevel(ex.Number) AndAlso ex.Severity > 10 Then
                    Sink.Error(ex)
                    Sink.StatementDone(f.Depth > 0, 0, 0, False, True)
                    Return Flow.Normal
                End If
                Throw
            End Try
        End Function

        Private Function ExecCore(s As Stmt, f As Frame) As Flow
            If TypeOf s Is SqlStmt Then ExecSql(DirectCast(s, SqlStmt), f) : Return Flow.Normal
            If TypeOf s Is SetStmt Then ExecSet(DirectCast(s, SetStmt), f) : Return Flow.Normal
            If TypeOf s Is DeclareStmt Then
                For Each it In DirectCast(s, DeclareStmt).Items
                    If it.TypeName = "table" Then
                        ' a table variable is a temporary table named after the variable
                        Dim tn = "#" & it.Name
                        Raw("DROP TABLE IF EXISTS temp." & Translator.Q(tn))
                        CreateTable(New List(Of Token) From {New Token With {.Kind = TokKind.Word, .Value = "CREATE", .Text = "CREATE"}, New Token With {.Kind = TokKind.Word, .Value = "TABLE", .Text = "TABLE"}, New Token With {.Kind = TokKind.QIdent, .Value = tn, .Text = tn}, New Token With {.Kind = TokKind.LParen, .Text = "("}}.Concat(it.TableDef).Concat({New Token With {.Kind = TokKind.RParen, .Text = ")"}}).ToList(), f)
                        f.Vars(it.Name) = New Variable With {.TypeName = "table", .Value = tn}
                    Else
                        f.Vars(it.Name) = New Variable With {.TypeName = it.TypeName}
                        If it.Init IsNot Nothing Then f.Vars(it.Name).Value = Coerce(Eval(it.Init, f), it.TypeName)
                    End If
                Next
                Return Flow.Normal
            End If
            If TypeOf s Is IfStmt Then
                Dim i = DirectCast(s, IfStmt)
                If Cond(i.Cond, f) Then Return ExecOne(i.ThenS, f)
                If i.ElseS IsNot Nothing Then Return ExecOne(i.ElseS, f)
                Return Flow.Normal
            End If
            If TypeOf s Is BlockStmt Then Return ExecList(DirectCast(s, BlockStmt).Body, f)
            If TypeOf s Is WhileStmt Then
                Dim w = DirectCast(s, WhileStmt)
                While Cond(w.Cond, f)
                    Dim r = ExecOne(w.Body, f)
                    If r = Flow.BreakLoop Then Exit While
                    If r = Flow.ReturnNow Then Return r
                End While
                Return Flow.Normal
            End If
            If TypeOf s Is LoopCtlStmt Then Return If(DirectCast(s, LoopCtlStmt).IsBreak, Flow.BreakLoop, Flow.ContinueLoop)
            If TypeOf s Is ReturnStmt Then
                Dim r = DirectCast(s, ReturnStmt)
                If r.Expr.Count > 0 Then f.ReturnValue = Eval(r.Expr, f)
                Return Flow.ReturnNow
            End If
            If TypeOf s Is TryStmt Then
                Dim t = DirectCast(s, TryStmt)
                Dim caught As TSqlException = Nothing
                Dim r As Flow = Flow.Normal
                _tryDepth += 1
                Try
                    r = ExecList(t.TryBody.Body, f)
                Catch ex As TSqlException
                    caught = ex
                Finally
                    _tryDepth -= 1
                End Try
                If caught Is Nothing Then Return r
                ErrNumber = caught.Number : ErrMessage = caught.Message : ErrSeverity = caught.Severity : ErrState = caught.State
                ErrLine = caught.LineNo : ErrProc = caught.ProcName
                Return ExecList(t.CatchBody.Body, f)
            End If
            If TypeOf s Is RaiseStmt Then Throw RaiseError(DirectCast(s, RaiseStmt), f)
            If TypeOf s Is PrintStmt Then
                Sink.Info(New TSqlException(0, ToStr(Eval(DirectCast(s, PrintStmt).Expr, f))) With {.Severity = 0})
                Return Flow.Normal
            End If
            If TypeOf s Is ExecStmt Then ExecExec(DirectCast(s, ExecStmt), f) : Return Flow.Normal
            If TypeOf s Is TranStmt Then
                Select Case DirectCast(s, TranStmt).Kind
                    Case "BEGIN" : BeginTran()
                    Case "COMMIT" : CommitTran()
                    ' Any transaction statement other than BEGIN or COMMIT rolls back the whole
                    ' transaction and sets the count to zero; in SQL Server, ROLLBACK to a
                    ' savepoint name keeps the transaction open.
                    Case Else : RollbackAll()
                End Select
                Return Flow.Normal
            End If
            If TypeOf s Is CreateStmt Then ExecCreate(DirectCast(s, CreateStmt), f) : Return Flow.Normal
            If TypeOf s Is DropStmt Then ExecDrop(DirectCast(s, DropStmt)) : Return Flow.Normal
            If TypeOf s Is UseStmt Then
                Dim old = CurrentDb
                OpenDb(DirectCast(s, UseStmt).DbName)
                Sink.DatabaseChanged(CurrentDb, old)
                Return Flow.Normal
            End If
            If TypeOf s Is BackupStmt Then ExecBackup(DirectCast(s, BackupStmt), f) : Return Flow.Normal
            If TypeOf s Is NopStmt Then Return Flow.Normal
            Throw New TSqlException(102, "Incorrect syntax.")
        End Function

        ' ---------------------------------------------------------------- variables and expressions

        Public Function VarValue(f As Frame, name As String) As Object
            If name.StartsWith("@@") Then
                Select Case name.ToUpperInvariant()
                    Case "@@ROWCOUNT" : Return RowCount
                    ' @@SCOPE_IDENTITY and @@IDENT_CURRENT return the same value as @@IDENTITY,
                    ' and that value is set only after an insert into a table with an
                    ' AUTOINCREMENT key; in SQL Server, SCOPE_IDENTITY() and IDENT_CURRENT(table)
                    ' are functions, and the second one answers per table.
                    Case "@@IDENTITY", "@@SCOPE_IDENTITY", "@@IDENT_CURRENT" : Return Identity
                    Case "@@ERROR" : Return CLng(LastError)
                    Case "@@TRANCOUNT" : Return CLng(TranCount)
                    ' @@FETCH_STATUS is always -1 here; SQL Server returns 0 after a successful
                    ' FETCH.
                    Case "@@FETCH_STATUS" : Return -1L
                    ' @@SPID, @@SERVERNAME and @@VERSION are fixed values; in SQL Server, @@SPID
                    ' is the id of the current session and differs between connections.
                    Case "@@SPID" : Return 51L
                    Case "@@SERVERNAME" : Return "SQLSTANDIN"
                    Case "@@VERSION" : Return "Microsoft SQL Server stand-in (SQLite " & Conn.ServerVersion & ")"
                    Case "@@ERROR_MESSAGE" : Return ErrMessage
                    Case "@@ERROR_NUMBER" : Return If(ErrMessage Is Nothing, Nothing, CObj(CLng(ErrNumber)))
                    Case "@@ERROR_SEVERITY" : Return If(ErrMessage Is Nothing, Nothing, CObj(CLng(ErrSeverity)))
                    Case "@@ERROR_STATE" : Return If(ErrMessage Is Nothing, Nothing, CObj(CLng(ErrState)))
                    Case "@@ERROR_LINE" : Return If(ErrMessage Is Nothing, Nothing, CObj(CLng(ErrLine)))
                    Case "@@ERROR_PROCEDURE" : Return ErrProc
                    Case "@@NESTLEVEL" : Return CLng(f.Depth)
                End Select
                ' Any other @@ name gives NULL; SQL Server rejects an unknown @@ name with error
                ' 137.
                Return Nothing
            End If
            Dim v As Variable = Nothing
            If Not f.Vars.TryGetValue(name, v) Then Throw New TSqlException(137, "Must declare the scalar variable """ & name & """.")
            Return v.Value
        End Function

        Private Sub SetVar(f As Frame, name As String, value As Object)
            Dim v As Variable = Nothing
            If Not f.Vars.TryGetValue(name, v) Then Throw New TSqlException(137, "Must declare the scalar variable """ & name & """.")
            v.Value = Coerce(value, v.TypeName)
        End Sub

        ' value of an expression
        Public Function Eval(toks As List(Of Token), f As Frame) As Object
            If toks.Count = 1 Then
                Dim t = toks(0)
                Select Case t.Kind
                    Case TokKind.Str : Return t.Value
                    Case TokKind.Num
                        Dim n = ToNumber(t.Value)
                        If n IsNot Nothing Then Return n
                    Case TokKind.Var : Return VarValue(f, t.Value)
                    Case TokKind.Word
                        If t.IsWord("NULL") Then Return Nothing
                End Select
            End If
            If toks.Count = 2 AndAlso toks(0).IsOp("-") AndAlso toks(1).Kind = TokKind.Num Then
                Dim n = ToNumber("-" & toks(1).Value)
                If n IsNot Nothing Then Return n
            End If
            Dim h As New StmtHost(Me, f)
            Dim sql = New Translator(h).Expr(toks)
            Return QueryScalar("SELECT " & sql, h.Params)
        End Function

        Public Function Cond(toks As List(Of Token), f As Frame) As Boolean
            Dim h As New StmtHost(Me, f)
            Dim sql = New Translator(h).Expr(toks)
            Dim r = QueryScalar("SELECT CASE WHEN " & sql & " THEN 1 ELSE 0 END", h.Params)
            Return r IsNot Nothing AndAlso CLng(r) = 1
        End Function

        Private Function QueryScalar(sql As String, ps As List(Of SqliteParameter)) As Object
            Using cmd = Conn.CreateCommand()
                cmd.CommandText = sql
                For Each p In ps : cmd.Parameters.Add(p) : Next
                Try
                    Using r = cmd.ExecuteReader()
                        If Not r.Read() Then Return Nothing
                        Return ReadValue(r, 0)
                    End Using
                Catch ex As SqliteException
                    Throw MapError(ex, "SELECT")
                End Try
            End Using
        End Function

        Private Sub ExecSet(s As SetStmt, f As Frame)
            If s.VarName Is Nothing Then
                Select Case s.OptionName
                    Case "NOCOUNT" : NoCount = s.OptionValue = "ON"
                    Case "XACT_ABORT" : XactAbort = s.OptionValue = "ON"
                End Select
                Return
            End If
            Dim v = Eval(s.Expr, f)
            If s.Op <> "=" Then
                Dim cur = VarValue(f, s.VarName)
                Dim opTok As New Token With {.Kind = TokKind.Op, .Text = s.Op.Substring(0, 1), .Value = s.Op.Substring(0, 1)}
                Dim toks As New List(Of Token) From {New Token With {.Kind = TokKind.Var, .Text = s.VarName, .Value = s.VarName}, opTok, New Token With {.Kind = TokKind.LParen, .Text = "("}}
                toks.AddRange(s.Expr)
                toks.Add(New Token With {.Kind = TokKind.RParen, .Text = ")"})
                v = Eval(toks, f)
            End If
            SetVar(f, s.VarName, v)
        End Sub

        Private Function RaiseError(s As RaiseStmt, f As Frame) As TSqlException
            If s.IsThrow Then
                If s.Args.Count = 0 Then
                    If ErrMessage Is Nothing Then Throw New TSqlException(10704, "To rethrow an error, a THROW statement must be used inside a CATCH block.")
                    Return New TSqlException(ErrNumber, ErrMessage) With {.Severity = ErrSeverity, .State = ErrState}
                End If
                Dim num = CInt(ToNumber(Eval(s.Args(0), f)))
                Return New TSqlException(num, ToStr(Eval(s.Args(1), f))) With {.State = CInt(ToNumber(Eval(s.Args(2), f))), .StatementOnly = True}
            End If
            Dim msgV = Eval(s.Args(0), f)
            Dim sev = If(s.Args.Count > 1, CInt(ToNumber(Eval(s.Args(1), f))), 16)
            Dim state = If(s.Args.Count > 2, CInt(ToNumber(Eval(s.Args(2), f))), 1)
            Dim number = 50000
            Dim text As String
            ' A numeric message id gets the text "Error n." here, where SQL Server would use the
            ' text registered for that id in sys.messages.
            If TypeOf msgV Is Long Then
                number = CInt(msgV)
                text = "Error " & number & "."
            Else
                Dim args = s.Args.Skip(3).Select(Function(a) Eval(a, f)).ToList()
                text = FormatMessage(ToStr(msgV), args)
            End If
            Return New TSqlException(number, text) With {.Severity = sev, .State = state}
        End Function

        Private Shared Function FormatMessage(fmt As String, args As List(Of Object)) As String
            Dim sb As New StringBuilder()
            Dim ai = 0
            Dim i = 0
            While i < fmt.Length
                Dim c = fmt(i)
                If c = "%"c AndAlso i + 1 < fmt.Length Then
                    If fmt(i + 1) = "%"c Then sb.Append("%"c) : i += 2 : Continue While
                    Dim j = i + 1
                    ' Flags, width and precision are skipped, and every argument goes through
                    ' ToStr whatever its type letter is; SQL Server's RAISERROR applies them, so
                    ' %5d pads to five characters and %x prints hexadecimal.
                    While j < fmt.Length AndAlso "-+ #0123456789.*lhI".IndexOf(fmt(j)) >= 0 : j += 1 : End While
                    If j < fmt.Length AndAlso "sdiuoxX".IndexOf(fmt(j)) >= 0 Then
                        Dim a = If(ai < args.Count, args(ai), Nothing)
                        ai += 1
                        sb.Append(If(IsNull(a), "(null)", ToStr(a)))
                        i = j + 1
                        Continue While
                    End If
                End If
                sb.Append(c)
                i += 1
            End While
            Return sb.ToString()
        End Function

        ' ---------------------------------------------------------------- DML and queries

        Private Sub ExecSql(s As SqlStmt, f As Frame)
            Dim h As New StmtHost(Me, f)
            Dim tr As New Translator(h)
            Dim toks = If(s.Kind = "INSERT", AddInsertColumns(s.Toks), s.Toks)
            Dim sql = tr.Statement(toks)
            If s.Kind = "INSERT" AndAlso s.Toks.Any(Function(t) t.IsWord("EXEC") OrElse t.IsWord("EXECUTE")) Then
                InsertExec(s, f)
                Return
            End If
            If s.Kind = "SELECT" AndAlso tr.IntoTable Is Nothing Then
                Dim rs = Query(sql, h.Params, "SELECT")
                RowCount = rs.Rows.Count
                If tr.AssignVars.Count > 0 Then
                    If rs.Rows.Count > 0 Then
                        Dim row = rs.Rows(rs.Rows.Count - 1)
                        For k = 0 To tr.AssignVars.Count - 1
                            SetVar(f, tr.AssignVars(k), row(k))
                        Next
                    End If
                    Return
                End If
                Sink.ResultSet(rs)
                Sink.StatementDone(f.Depth > 0, CmdSelect, rs.Rows.Count, True, False)
                Return
            End If
            Dim n As Integer
            Using cmd = Conn.CreateCommand()
                cmd.CommandText = sql
                For Each p In h.Params : cmd.Parameters.Add(p) : Next
                Try
                    n = cmd.ExecuteNonQuery()
                Catch ex As SqliteException
                    Throw MapError(ex, s.Kind)
                End Try
            End Using
            If tr.IntoTable IsNot Nothing Then n = CInt(Scalar("SELECT count(*) FROM " & Translator.Q(tr.IntoTable)))
            RowCount = n
            If s.Kind = "INSERT" AndAlso n > 0 AndAlso HasIdentity(s.Toks) Then Identity = Scalar("SELECT last_insert_rowid()")
            Dim cmdCode = If(s.Kind = "INSERT", CmdInsert, If(s.Kind = "UPDATE", CmdUpdate, If(s.Kind = "DELETE", CmdDelete, CmdSelect)))
            If Not NoCount Then Sink.StatementDone(f.Depth > 0, cmdCode, n, True, False)
        End Sub

        ' INSERT INTO t [(cols)] EXEC proc ...: the first result set of the procedure becomes the rows
        Private Sub InsertExec(s As SqlStmt, f As Frame)
            Dim execAt = s.Toks.FindIndex(Function(t) t.IsWord("EXEC") OrElse t.IsWord("EXECUTE"))
            Dim head = s.Toks.Take(execAt).ToList()
            Dim p As New Parser(String.Join(" ", s.Toks.Skip(execAt).Select(Function(t) t.Text)))
            Dim ex = DirectCast(p.ParseStatement(), ExecStmt)
            Dim saved = Sink
            Dim cap As New CaptureSink
            Sink = cap
            Try
                ExecExec(ex, f)
            Finally
                Sink = saved
            End Try
            Dim total = 0
            ' Only the procedure's first result set is inserted; SQL Server's INSERT ... EXEC
            ' inserts the rows of every result set the procedure returns.
            If cap.Sets.Count > 0 Then
                Dim h As New StmtHost(Me, f)
                Dim baseSql = New Translator(h).Statement(head)
                For Each row In cap.Sets(0).Rows
                    Using cmd = Conn.CreateCommand()
                        cmd.CommandText = baseSql & " VALUES (" & String.Join(",", Enumerable.Range(0, row.Length).Select(Function(k) "@v" & k)) & ")"
                        For k = 0 To row.Length - 1
                            cmd.Parameters.Add(New SqliteParameter("@v" & k, If(Normalize(row(k)), DBNull.Value)))
                        Next
                        Try
                            total += cmd.ExecuteNonQuery()
                        Catch e As SqliteException
                            Throw MapError(e, "INSERT")
                        End Try
                    End Using
                Next
            End If
            RowCount = total
            If Not NoCount Then Sink.StatementDone(f.Depth > 0, CmdInsert, total, True, False)
        End Sub

        Private ReadOnly _identityCache As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ' INSERT [INTO] name: the name's parts and the index after it
        Private Shared Function InsertTarget(toks As List(Of Token), ByRef after As Integer) As List(Of String)
            Dim i = 1
            If i < toks.Count AndAlso toks(i).IsWord("INTO") Then i += 1
            Dim parts As New List(Of String)
            Dim expectName = True
            While i < toks.Count
                Dim t = toks(i)
                If t.Kind = TokKind.Dot Then
                    If expectName Then parts.Add("")
                    expectName = True
                ElseIf expectName AndAlso (t.Kind = TokKind.QIdent OrElse t.Kind = TokKind.Var OrElse (t.Kind = TokKind.Word AndAlso Not Lexer.IsKeyword(t.Value))) Then
                    parts.Add(t.Value)
                    expectName = False
                Else
                    Exit While
                End If
                i += 1
            End While
            after = i
            Return parts
        End Function

        ' the identity column of a table (SQLite's AUTOINCREMENT rowid), Nothing when it has none
        Private Function IdentityColumn(parts As List(Of String)) As String
            If parts.Count = 0 OrElse parts(parts.Count - 1).StartsWith("@") Then Return Nothing
            Dim table = parts(parts.Count - 1)
            Dim db = If(parts.Count >= 3, parts(parts.Count - 3), "")
            Dim key = DbName(db) & "|" & table
            Dim r As String = Nothing
            If _identityCache.TryGetValue(key, r) Then Return r
            Dim schema = If(table.StartsWith("#"), "temp.", DbPrefix(db))
            Dim sqlText = Scalar("SELECT sql FROM " & schema & "sqlite_master WHERE type='table' AND name = @a0 COLLATE NOCASE", table)
            If sqlText IsNot Nothing AndAlso CStr(sqlText).IndexOf("AUTOINCREMENT", StringComparison.OrdinalIgnoreCase) >= 0 Then
                Using cmd = Conn.CreateCommand()
                    cmd.CommandText = "PRAGMA " & schema & "table_info(" & Translator.Q(table) & ")"
                    Using rd = cmd.ExecuteReader()
                        While rd.Read()
                            If System.Convert.ToInt64(rd("pk")) = 1 Then r = CStr(rd("name"))
                        End While
                    End Using
                End Using
            End If
            _identityCache(key) = r
            Return r
        End Function

        Private Function HasIdentity(toks As List(Of Token)) As Boolean
            Dim after As Integer
            Return IdentityColumn(InsertTarget(toks, after)) IsNot Nothing
        End Function

        ' INSERT INTO t VALUES/SELECT without a column list leaves out the identity column, as SQL Server does
        Private Function AddInsertColumns(toks As List(Of Token)) As List(Of Token)
            Dim after As Integer
            Dim parts = InsertTarget(toks, after)
            If after >= toks.Count OrElse Not (toks(after).IsWord("VALUES") OrElse toks(after).IsWord("SELECT")) Then Return toks
            Dim idCol = IdentityColumn(parts)
            If idCol Is Nothing Then Return toks
            Dim table = parts(parts.Count - 1)
            Dim db = If(parts.Count >= 3, parts(parts.Count - 3), "")
            Dim schema = If(table.StartsWith("#"), "temp.", DbPrefix(db))
            Dim cols As New List(Of Token)
            Using cmd = Conn.CreateCommand()
                cmd.CommandText = "PRAGMA " & schema & "table_info(" & Translator.Q(table) & ")"
                Using rd = cmd.ExecuteReader()
                    While rd.Read()
                        Dim n = CStr(rd("name"))
                        If n.Equals(idCol, StringComparison.OrdinalIgnoreCase) Then Continue While
                        If cols.Count > 0 Then cols.Add(New Token With {.Kind = TokKind.Comma, .Text = ","})
                        cols.Add(New Token With {.Kind = TokKind.QIdent, .Value = n, .Text = "[" & n & "]"})
                    End While
                End Using
            End Using
            Dim r = toks.Take(after).ToList()
            r.Add(New Token With {.Kind = TokKind.LParen, .Text = "("})
            r.AddRange(cols)
            r.Add(New Token With {.Kind = TokKind.RParen, .Text = ")"})
            r.AddRange(toks.Skip(after))
            Return r
        End Function

        Public Sub ForgetTable(name As String)
            _identityCache.Clear()
        End Sub

        ' reads a value without the provider's type guesses failing
        Public Shared Function ReadValue(r As SqliteDataReader, i As Integer) As Object
            If r.IsDBNull(i) Then Return Nothing
            Try
                Return Normalize(r.GetValue(i))
            Catch
                Try
                    Return r.GetString(i)
                Catch
                    Return Nothing
                End Try
            End Try
        End Function

        Public Function Query(sql As String, ps As List(Of SqliteParameter), verb As String) As ResultSet
            Dim rs As New ResultSet
            Using cmd = Conn.CreateCommand()
                cmd.CommandText = sql
                For Each p In ps : cmd.Parameters.Add(p) : Next
                Try
                    Using r = cmd.ExecuteReader()
                        For k = 0 To r.FieldCount - 1
                            rs.Names.Add(r.GetName(k))
                            Dim d As String = Nothing
                            Try
                                d = r.GetDataTypeName(k)
                            Catch
                            End Try
                            rs.Decl.Add(If(d, ""))
                        Next
                        While r.Read()
                            Dim row(r.FieldCount - 1) As Object
                            For k = 0 To r.FieldCount - 1
                                row(k) = ReadValue(r, k)
                            Next
                            rs.Rows.Add(row)
                        End While
                    End Using
                Catch ex As SqliteException
                    Throw MapError(ex, verb)
                End Try
            End Using
            Return rs
        End Function

        ' ---------------------------------------------------------------- errors

        Public Function MapError(ex As SqliteException, verb As String) As TSqlException
            If SqlFunctions.PendingError IsNot Nothing Then
                Dim pe = SqlFunctions.PendingError
                SqlFunctions.PendingError = Nothing
                Return pe
            End If
            Dim m = ex.Message
            Dim nl = m.IndexOf(vbLf)
            Dim detail = If(nl >= 0, m.Substring(nl + 1).Trim(), m).Trim()
            Dim k = detail.IndexOf("__547|")
            If k >= 0 Then
                ' raised by a foreign-key trigger: __547|VERB|KIND|name|db|table|column
                Dim p = detail.Substring(k).Split("|"c)
                Return New TSqlException(547, "The " & p(1) & " statement conflicted with the " & p(2) & " constraint """ & p(3) & """. The conflict occurred in database """ & p(4) & """, table """ & p(5) & """, column '" & p(6) & "'.")
            End If
            k = detail.IndexOf("__CHECK|")
            If k >= 0 Then
                Dim p = detail.Substring(k).Split("|"c)
                Return New TSqlException(547, "The " & verb & " statement conflicted with the CHECK constraint """ & p(1) & """. The conflict occurred in database """ & CurrentDb & """, table ""dbo." & p(2) & """.")
            End If
            If detail.StartsWith("UNIQUE constraint failed:") OrElse detail.StartsWith("PRIMARY KEY must be unique") Then
                Dim cols = detail.Substring(detail.IndexOf(":"c) + 1).Split(","c).Select(Function(x) x.Trim()).ToList()
                Dim table = If(cols.Count > 0 AndAlso cols(0).Contains("."), cols(0).Substring(0, cols(0).IndexOf("."c)), "")
                Dim colNames = String.Join(",", cols.Select(Function(x) x.Substring(x.IndexOf("."c) + 1))).ToLowerInvariant()
                Dim cname As String = Nothing, ckind As String = Nothing
                FindKey(table, colNames, cname, ckind)
                If ckind = "UX" Then
                    Return New TSqlException(2601, "Cannot insert duplicate key row in object 'dbo." & table & "' with unique index '" & cname & "'.")
                End If
                Return New TSqlException(2627, "Violation of " & If(ckind = "UQ", "UNIQUE KEY", "PRIMARY KEY") & " constraint '" & If(cname, "PK__" & table) & "'. Cannot insert duplicate key in object 'dbo." & table & "'.")
            End If
            If detail.StartsWith("NOT NULL constraint failed:") Then
                Dim c = detail.Substring(detail.IndexOf(":"c) + 1).Trim()
                Dim dot = c.IndexOf("."c)
                Return New TSqlException(515, "Cannot insert the value NULL into column '" & c.Substring(dot + 1) & "', table '" & CurrentDb & ".dbo." & c.Substring(0, Math.Max(dot, 0)) & "'; column does not allow nulls. " & verb & " fails.")
            End If
            If detail.StartsWith("CHECK constraint failed:") Then
                Return New TSqlException(547, "The " & verb & " statement conflicted with the CHECK constraint """ & detail.Substring(detail.IndexOf(":"c) + 1).Trim() & """. The conflict occurred in database """ & CurrentDb & """.")
            End If
            If detail.StartsWith("no such table:") Then
                Dim n = detail.Substring(detail.IndexOf(":"c) + 1).Trim()
                If n.StartsWith("db_") AndAlso n.Contains(".") Then n = n.Substring(n.IndexOf("."c) + 1)
                If n.StartsWith("main.") Then n = n.Substring(5)
                Return New TSqlException(208, "Invalid object name '" & n & "'.")
            End If
            If detail.StartsWith("no such column:") Then
                Dim n = detail.Substring(detail.IndexOf(":"c) + 1).Trim()
                Return New TSqlException(207, "Invalid column name '" & n.Substring(n.LastIndexOf("."c) + 1) & "'.")
            End If
            If detail.StartsWith("no such function:") Then
                Return New TSqlException(195, "'" & detail.Substring(detail.IndexOf(":"c) + 1).Trim() & "' is not a recognized built-in function name.")
            End If
            If detail.Contains("incomplete input") Then Return New TSqlException(102, "Incorrect syntax near the end of the statement.")
            If detail.Contains("syntax error") Then
                Dim q1 = detail.IndexOf(""""c)
                Dim q2 = If(q1 >= 0, detail.IndexOf(""""c, q1 + 1), -1)
                Dim near = If(q2 > q1, detail.Substring(q1 + 1, q2 - q1 - 1), "").Trim("`"c)
                Return New TSqlException(102, "Incorrect syntax near '" & near & "'.")
            End If
            If detail.Contains("already exists") Then
                Return New TSqlException(2714, "There is already an object named '" & ExtractQuoted(detail) & "' in the database.")
            End If
            If detail.Contains("has no column named") Then
                Return New TSqlException(207, "Invalid column name '" & detail.Substring(detail.LastIndexOf(" "c) + 1) & "'.")
            End If
            If detail.Contains("values for") AndAlso detail.Contains("columns") Then
                Return New TSqlException(213, "Column name or number of supplied values does not match table definition.")
            End If
            If detail.Contains("ambiguous column name") Then
                Return New TSqlException(209, "Ambiguous column name '" & detail.Substring(detail.IndexOf(":"c) + 1).Trim() & "'.")
            End If
            If detail.Contains("database is locked") OrElse detail.Contains("database table is locked") Then
                Return New TSqlException(1222, "Lock request time out period exceeded.")
            End If
            Return New TSqlException(50001, detail) With {.Severity = 16}
        End Function

        Private Shared Function ExtractQuoted(s As String) As String
            Dim p = s.Split(" "c)
            For Each w In p
                If w.Length > 0 AndAlso w <> "table" AndAlso w <> "index" AndAlso w <> "view" AndAlso w <> "trigger" Then Return w.Trim(""""c, "`"c)
            Next
            Return s
        End Function

        Private Sub FindKey(table As String, cols As String, ByRef name As String, ByRef kind As String)
            Try
                Using cmd = Conn.CreateCommand()
                    cmd.CommandText = "SELECT name, type, def FROM __objects WHERE tbl = @t AND type IN ('PK','UQ','UX')"
                    cmd.Parameters.Add(New SqliteParameter("@t", table))
                    Using r = cmd.ExecuteReader()
                        While r.Read()
                            Dim d = r.GetString(2).ToLowerInvariant().Replace(" ", "")
                            If d = cols.Replace(" ", "") OrElse name Is Nothing Then
                                name = r.GetString(0) : kind = r.GetString(1)
                                If d = cols.Replace(" ", "") Then Return
                            End If
                        End While
                    End Using
                End Using
            Catch
            End Try
        End Sub

        ' ---------------------------------------------------------------- transactions

        Public Sub BeginTran()
            If TranCount = 0 Then
                Raw("BEGIN")
                TranId = Threading.Interlocked.Increment(_nextTran)
                Sink.TranBegan(TranId)
            End If
            TranCount += 1
        End Sub

        Public Sub CommitTran()
            If TranCount = 0 Then Throw New TSqlException(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
            TranCount -= 1
            If TranCount = 0 Then
                Try
                    Raw("COMMIT")
                Catch ex As SqliteException
                    Throw MapError(ex, "COMMIT")
                End Try
                Sink.TranEnded(TranId, True)
            End If
        End Sub

        Public Sub RollbackAll()
            If TranCount = 0 Then Throw New TSqlException(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
            TranCount = 0
            Try
                Raw("ROLLBACK")
            Catch
            End Try
            Sink.TranEnded(TranId, False)
        End Sub

        ' ---------------------------------------------------------------- procedures

        Private Sub ExecExec(s As ExecStmt, f As Frame)
            If s.Dynamic IsNot Nothing Then
                Dim text = ToStr(Eval(s.Dynamic, f))
                Dim df As New Frame With {.Depth = f.Depth, .ProcName = f.ProcName}
                ExecList(Parser.ParseBatch(text), df)
                Return
            End If
            Dim parts = s.ProcParts
            If s.ProcVar IsNot Nothing Then parts = ToStr(VarValue(f, s.ProcVar)).Split("."c).Select(Function(x) x.Trim("["c, "]"c)).ToList()
            Dim args As New List(Of CallArg)
            For Each a In s.Args
                Dim ca As New CallArg With {.Name = a.Name, .IsOutput = a.IsOutput, .IsDefault = a.IsDefault}
                If Not a.IsDefault Then
                    ca.Value = Eval(a.Expr, f)
                    If a.IsOutput AndAlso a.Expr.Count = 1 AndAlso a.Expr(0).Kind = TokKind.Var Then ca.OutVar = a.Expr(0).Value
                End If
                args.Add(ca)
            Next
            Dim ret = CallProcedure(parts, args, f.Depth + 1)
            For Each a In args
                If a.OutVar IsNot Nothing Then SetVar(f, a.OutVar, a.Value)
            Next
            If s.RetVar IsNot Nothing Then SetVar(f, s.RetVar, ret)
            If f.Depth = 0 Then Sink.ProcDone(ret)
        End Sub

        ' runs a procedure; OUTPUT arguments get their values back in args; returns the RETURN value
        Public Function CallProcedure(parts As List(Of String), args As List(Of CallArg), depth As Integer) As Integer
            Dim name = parts(parts.Count - 1)
            Dim db = If(parts.Count >= 3, parts(parts.Count - 3), "")
            If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then Return ExecuteSql(args, depth)
            Dim r = GetRoutine(db, name)
            If r Is Nothing OrElse r.Kind <> "P" Then Throw New TSqlException(2812, "Could not find stored procedure '" & String.Join(".", parts.Where(Function(x) x <> "")) & "'.")
            Dim pf As New Frame With {.ProcName = r.Name, .Depth = depth}
            Dim bound As New Dictionary(Of ParamDef, CallArg)
            Dim pos = 0
            For Each a In args
                Dim pd As ParamDef
                If a.Name IsNot Nothing AndAlso a.Name <> "" Then
                    Dim an = If(a.Name.StartsWith("@"), a.Name, "@" & a.Name)
                    pd = r.Params.FirstOrDefault(Function(x) x.Name.Equals(an, StringComparison.OrdinalIgnoreCase))
                    If pd Is Nothing Then Throw New TSqlException(8145, an & " is not a parameter for procedure " & r.Name & ".")
                Else
                    If pos >= r.Params.Count Then Throw New TSqlException(8144, "Procedure or function " & r.Name & " has too many arguments specified.")
                    pd = r.Params(pos)
                    pos += 1
                End If
                bound(pd) = a
            Next
            For Each pd In r.Params
                Dim a As CallArg = Nothing
                Dim v As Object
                If bound.TryGetValue(pd, a) AndAlso Not a.IsDefault Then
                    v = a.Value
                ElseIf pd.DefaultToks IsNot Nothing Then
                    v = Eval(pd.DefaultToks, pf)
                Else
                    Throw New TSqlException(201, "Procedure or function '" & r.Name & "' expects parameter '" & pd.Name & "', which was not supplied.")
                End If
                pf.Vars(pd.Name) = New Variable With {.TypeName = pd.TypeName, .Value = Coerce(v, pd.TypeName)}
            Next
            Dim savedNoCount = NoCount
            Dim temps = TempTables()
            Try
                ExecList(r.Body, pf)
            Finally
                NoCount = savedNoCount
                ' #tables and table variables of the procedure end with it
                For Each t In TempTables()
                    If Not temps.Contains(t) Then Raw("DROP TABLE temp." & Translator.Q(t))
                Next
            End Try
            For Each kv In bound
                If kv.Key.IsOutput AndAlso kv.Value.IsOutput Then kv.Value.Value = pf.Vars(kv.Key.Name).Value
            Next
            Dim rv = ToNumber(pf.ReturnValue)
            Return If(rv Is Nothing, 0, CInt(rv))
        End Function

        ' sp_executesql @stmt, @params, @p1 = ..., ...
        Private Function ExecuteSql(args As List(Of CallArg), depth As Integer) As Integer
            If args.Count = 0 Then Throw New TSqlException(201, "Procedure or function 'sp_executesql' expects parameter '@statement', which was not supplied.")
            Dim text = ToStr(args(0).Value)
            Dim pf As New Frame With {.Depth = depth}
            Dim decls As New List(Of ParamDef)
            If args.Count > 1 AndAlso Not IsNull(args(1).Value) Then
                Dim d = ParseRoutine("CREATE PROCEDURE x " & ToStr(args(1).Value) & " AS RETURN")
                decls = d.Params
            End If
            For Each pd In decls
                pf.Vars(pd.Name) = New Variable With {.TypeName = pd.TypeName}
            Next
            Dim pos = 0
            For k = 2 To args.Count - 1
                Dim a = args(k)
                Dim pd As ParamDef
                If a.Name IsNot Nothing AndAlso a.Name <> "" Then
                    Dim an = If(a.Name.StartsWith("@"), a.Name, "@" & a.Name)
                    pd = decls.FirstOrDefault(Function(x) x.Name.Equals(an, StringComparison.OrdinalIgnoreCase))
                    If pd Is Nothing Then Throw New TSqlException(8145, an & " is not a parameter for procedure sp_executesql.")
                Else
                    If pos >= decls.Count Then Throw New TSqlException(8144, "Procedure or function sp_executesql has too many arguments specified.")
                    pd = decls(pos)
                    pos += 1
                End If
                pf.Vars(pd.Name).Value = Coerce(a.Value, pd.TypeName)
                a.Name = pd.Name
            Next
            ExecList(Parser.ParseBatch(text), pf)
            For k = 2 To args.Count - 1
                If args(k).IsOutput Then args(k).Value = pf.Vars(args(k).Name).Value
            Next
            Return 0
        End Function

        ' scalar user function called from SQL (t_udf)
        Public Function CallFunction(qualified As String, argValues As Object()) As Object
            Dim dot = qualified.LastIndexOf("."c)
            Dim db = If(dot > 0, qualified.Substring(0, dot), "")
            Dim name = qualified.Substring(dot + 1)
            Dim r = GetRoutine(db, name)
            If r Is Nothing OrElse r.Kind <> "FN" Then Throw New TSqlException(4121, "Cannot find either column ""dbo"" or the user-defined function or aggregate ""dbo." & name & """, or the name is ambiguous.")
            ' Too many arguments also give error 313 here; SQL Server reports too many arguments
            ' with error 8144.
            If argValues.Length <> r.Params.Count Then Throw New TSqlException(313, "An insufficient number of arguments were supplied for the procedure or function dbo." & name & ".")
            ' The nesting depth is fixed at 1 whatever the caller's level is; in SQL Server,
            ' calling a function raises @@NESTLEVEL by one from the caller's level.
            Dim pf As New Frame With {.ProcName = r.Name, .Depth = 1}
            For k = 0 To r.Params.Count - 1
                pf.Vars(r.Params(k).Name) = New Variable With {.TypeName = r.Params(k).TypeName, .Value = Coerce(argValues(k), r.Params(k).TypeName)}
            Next
            Dim saved = Sink
            Sink = New CaptureSink
            Try
                ExecList(r.Body, pf)
            Finally
                Sink = saved
            End Try
            Return Coerce(pf.ReturnValue, r.ReturnType)
        End Function

        ' ---------------------------------------------------------------- routine definitions

        Public Shared Function ParseRoutine(text As String) As RoutineDef
            Dim toks = Lexer.Tokenize(text)
            Dim i = 0
            Dim r As New RoutineDef
            ' CREATE|ALTER [OR ALTER] PROC|PROCEDURE|FUNCTION name
            i += 1
            If toks(i).IsWord("OR") Then i += 2
            Dim kindWord = toks(i).Value.ToUpperInvariant()
            i += 1
            Dim nameParts As New List(Of String)
            While i < toks.Count AndAlso (toks(i).Kind = TokKind.Word OrElse toks(i).Kind = TokKind.QIdent OrElse toks(i).Kind = TokKind.Dot)
                If toks(i).Kind <> TokKind.Dot Then nameParts.Add(toks(i).Value)
                i += 1
                If i < toks.Count AndAlso toks(i - 1).Kind <> TokKind.Dot AndAlso toks(i).Kind <> TokKind.Dot Then Exit While
            End While
            r.Name = nameParts(nameParts.Count - 1)
            If i < toks.Count AndAlso toks(i).Kind = TokKind.Semi Then i += 2 ' ;1
            Dim inParens = i < toks.Count AndAlso toks(i).Kind = TokKind.LParen
            If inParens Then i += 1
            ' parameters
            While i < toks.Count AndAlso toks(i).Kind = TokKind.Var
                Dim pd As New ParamDef With {.Name = toks(i).Value}
                i += 1
                If toks(i).IsWord("AS") Then i += 1
                Dim tn = toks(i).Value.ToLowerInvariant()
                i += 1
                If i < toks.Count AndAlso toks(i).Kind = TokKind.Dot Then tn = toks(i + 1).Value.ToLowerInvariant() : i += 2
                If i < toks.Count AndAlso toks(i).Kind = TokKind.LParen Then
                    Dim sb As New StringBuilder("(")
                    i += 1
                    While toks(i).Kind <> TokKind.RParen
                        sb.Append(toks(i).Text.ToLowerInvariant())
                        i += 1
                    End While
                    i += 1
                    tn &= sb.Append(")").ToString()
                End If
                pd.TypeName = tn
                If i < toks.Count AndAlso toks(i).IsWord("VARYING") Then i += 1
                If i < toks.Count AndAlso toks(i).IsOp("=") Then
                    i += 1
                    Dim d As New List(Of Token)
                    Dim depth = 0
                    While i < toks.Count
                        Dim t = toks(i)
                        If depth = 0 AndAlso (t.Kind = TokKind.Comma OrElse t.IsWord("OUTPUT") OrElse t.IsWord("OUT") OrElse t.IsWord("READONLY") OrElse t.IsWord("AS") OrElse t.IsWord("WITH") OrElse (t.Kind = TokKind.RParen AndAlso inParens)) Then Exit While
                        If t.Kind = TokKind.LParen Then depth += 1
                        If t.Kind = TokKind.RParen Then depth -= 1
                        d.Add(t)
                        i += 1
                    End While
                    pd.DefaultToks = d
                End If
                While i < toks.Count AndAlso (toks(i).IsWord("OUTPUT") OrElse toks(i).IsWord("OUT") OrElse toks(i).IsWord("READONLY"))
                    If Not toks(i).IsWord("READONLY") Then pd.IsOutput = True
                    i += 1
                End While
                r.Params.Add(pd)
                If i < toks.Count AndAlso toks(i).Kind = TokKind.Comma Then i += 1
            End While
            If inParens Then
                If toks(i).Kind <> TokKind.RParen Then Throw Translator.SyntaxError(toks(i))
                i += 1
            End If
            If kindWord = "FUNCTION" Then
                If Not toks(i).IsWord("RETURNS") Then Throw Translator.SyntaxError(toks(i))
                i += 1
                If toks(i).IsWord("TABLE") Then
                    r.Kind = "IF"
                    i += 1
                Else
                    r.Kind = "FN"
                    Dim tn = toks(i).Value.ToLowerInvariant()
                    i += 1
                    If i < toks.Count AndAlso toks(i).Kind = TokKind.LParen Then
                        Dim sb As New StringBuilder("(")
                        i += 1
                        While toks(i).Kind <> TokKind.RParen
                            sb.Append(toks(i).Text.ToLowerInvariant()) : i += 1
                        End While
                        i += 1
                        tn &= sb.Append(")").ToString()
                    End If
                    r.ReturnType = tn
                End If
            Else
                r.Kind = "P"
            End If
            ' WITH options, FOR REPLICATION, then AS
            While i < toks.Count AndAlso Not toks(i).IsWord("AS")
                i += 1
            End While
            i += 1
            Dim body = toks.Skip(i).ToList()
            If r.Kind = "IF" Then
                If body.Count > 0 AndAlso body(0).IsWord("RETURN") Then body.RemoveAt(0)
                If body.Count >= 2 AndAlso body(0).Kind = TokKind.LParen AndAlso body(body.Count - 1).Kind = TokKind.RParen Then
                    body = body.Skip(1).Take(body.Count - 2).ToList()
                End If
                While body.Count > 0 AndAlso body(body.Count - 1).Kind = TokKind.Semi : body.RemoveAt(body.Count - 1) : End While
                r.SelectToks = body
            Else
                r.Body = New Parser(body, text).ParseAll()
            End If
            Return r
        End Function

        ' ---------------------------------------------------------------- backup

        Private Sub ExecBackup(s As BackupStmt, f As Frame)
            Dim target = If(s.Db(0).Kind = TokKind.Var, ToStr(VarValue(f, s.Db(0).Value)), s.Db(0).Value)
            Dim file = If(s.File(0).Kind = TokKind.Var, ToStr(VarValue(f, s.File(0).Value)), s.File(0).Value)
            Dim prefix = DbPrefix(target)
            ' An existing backup file is deleted and replaced; by default (NOINIT), SQL Server
            ' appends a new backup set to an existing file.
            If System.IO.File.Exists(file) Then System.IO.File.Delete(file)
            Dim full = Path.GetFullPath(file)
            If Not Directory.Exists(Path.GetDirectoryName(full)) Then Throw New TSqlException(3201, "Cannot open backup device '" & file & "'. Operating system error 3(The system cannot find the path specified.).")
            Raw("VACUUM " & If(prefix = "", "main", prefix.TrimEnd("."c)) & " INTO " & Translator.Lit(full))
            ' The page count is the file size divided by 8192, and the elapsed time in the success
            ' message is a fixed figure, not a measured one.
            Dim pages = New FileInfo(file).Length \ 8192
            Sink.Info(New TSqlException(4035, "Processed " & pages & " pages for database '" & DbName(target) & "', file '" & DbName(target) & "' on file 1.") With {.Severity = 0})
            Sink.Info(New TSqlException(3014, "BACKUP DATABASE successfully processed " & pages & " pages in 0.010 seconds.") With {.Severity = 0})
        End Sub

    End Class

End Namespace
