' Stand-in for Microsoft SQL Server: splits T-SQL batches into statements (control flow, DML, DDL).
Imports System.Collections.Generic
Imports System.Linq

Namespace SqlServer

    Friend MustInherit Class Stmt
        Public Line As Integer
    End Class

    ' SELECT / INSERT / UPDATE / DELETE
    Friend Class SqlStmt : Inherits Stmt
        Public Kind As String
        Public Toks As List(Of Token)
    End Class

    Friend Class DeclItem
        Public Name As String
        Public TypeName As String
        Public Init As List(Of Token)
        Public TableDef As List(Of Token)
    End Class

    Friend Class DeclareStmt : Inherits Stmt
        Public Items As New List(Of DeclItem)
    End Class

    Friend Class SetStmt : Inherits Stmt
        Public VarName As String      ' Nothing for SET <option>
        Public Op As String = "="
        Public Expr As List(Of Token)
        Public OptionName As String
        Public OptionValue As String
    End Class

    Friend Class IfStmt : Inherits Stmt
        Public Cond As List(Of Token)
        Public ThenS As Stmt
        Public ElseS As Stmt
    End Class

    Friend Class WhileStmt : Inherits Stmt
        Public Cond As List(Of Token)
        Public Body As Stmt
    End Class

    Friend Class BlockStmt : Inherits Stmt
        Public Body As New List(Of Stmt)
    End Class

    Friend Class TryStmt : Inherits Stmt
        Public TryBody As BlockStmt
        Public CatchBody As BlockStmt
    End Class

    Friend Class ReturnStmt : Inherits Stmt
        Public Expr As List(Of Token)
    End Class

    Friend Class RaiseStmt : Inherits Stmt
        Public Args As New List(Of List(Of Token))
        Public IsThrow As Boolean
    End Class

    Friend Class ExecArg
        Public Name As String
        Public Expr As List(Of Token)
        Public IsOutput As Boolean
        Public IsDefault As Boolean
    End Class

    Friend Class ExecStmt : Inherits Stmt
        Public RetVar As String
        Public ProcParts As List(Of String)
        Public ProcVar As String
        Public Dynamic As List(Of Token)
        Public Args As New List(Of ExecArg)
    End Class

    Friend Class PrintStmt : Inherits Stmt
        Public Expr As List(Of Token)
    End Class

    Friend Class TranStmt : Inherits Stmt
        Public Kind As String   ' BEGIN, COMMIT, ROLLBACK, SAVE
    End Class

    Friend Class LoopCtlStmt : Inherits Stmt
        Public IsBreak As Boolean
    End Class

    Friend Class CreateStmt : Inherits Stmt
        Public ObjType As String   ' TABLE VIEW PROCEDURE FUNCTION INDEX DATABASE TRIGGER
        Public IsAlter As Boolean
        Public Toks As List(Of Token)
        Public Text As String
    End Class

    Friend Class DropStmt : Inherits Stmt
        Public ObjType As String
        Public Names As New List(Of List(Of String))
        Public IfExists As Boolean
    End Class

    Friend Class UseStmt : Inherits Stmt
        Public DbName As String
    End Class

    Friend Class BackupStmt : Inherits Stmt
        Public Db As List(Of Token)
        Public File As List(Of Token)
    End Class

    Friend Class NopStmt : Inherits Stmt
    End Class

    Friend Class Parser
        Private ReadOnly _t As List(Of Token)
        Private ReadOnly _text As String
        Private _p As Integer

        Private Shared ReadOnly StartWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "INSERT", "UPDATE", "DELETE", "DECLARE", "SET", "IF", "ELSE", "WHILE", "BEGIN", "END", "RETURN",
            "RAISERROR", "THROW", "EXEC", "EXECUTE", "PRINT", "CREATE", "DROP", "ALTER", "USE", "BACKUP", "TRUNCATE",
            "COMMIT", "ROLLBACK", "SAVE", "BREAK", "CONTINUE", "GOTO", "GRANT", "DENY", "REVOKE", "WAITFOR", "MERGE"}

        Public Sub New(text As String)
            _text = text
            _t = Lexer.Tokenize(text)
        End Sub

        Public Sub New(toks As List(Of Token), text As String)
            _text = text
            _t = toks
        End Sub

        Public Shared Function ParseBatch(text As String) As List(Of Stmt)
            Dim p As New Parser(text)
            Return p.ParseAll()
        End Function

        Public Function ParseAll() As List(Of Stmt)
            Dim list As New List(Of Stmt)
            Dim first = True
            While _p < _t.Count
                ' a procedure name alone at the start of a batch runs it
                If first AndAlso _t(_p).IsName AndAlso Not StartWords.Contains(_t(_p).Value) AndAlso _t(_p).Kind = TokKind.Word Then
                    list.Add(ParseExec(False))
                    first = False
                    Continue While
                End If
                first = False
                Dim s = ParseStatement()
                If s IsNot Nothing Then list.Add(s)
            End While
            Return list
        End Function

        ' ---------------------------------------------------------------- helpers

        Private ReadOnly Property Cur As Token
            Get
                Return If(_p < _t.Count, _t(_p), Nothing)
            End Get
        End Property

        Private Function PeekWord(w As String, Optional ahead As Integer = 0) As Boolean
            Return _p + ahead < _t.Count AndAlso _t(_p + ahead).IsWord(w)
        End Function

        Private Function Err() As TSqlException
            Return Translator.SyntaxError(Cur)
        End Function

        Private Sub Expect(w As String)
            If Not PeekWord(w) Then Throw Err()
            _p += 1
        End Sub

        Private Function IsStart(t As Token) As Boolean
            If t.Kind <> TokKind.Word OrElse Not StartWords.Contains(t.Value) Then Return False
            If t.IsWord("BACKUP") Then
                ' BACKUP is a statement only before DATABASE/LOG (a table may be called Backup)
                Dim k = _t.IndexOf(t)
                Return k >= 0 AndAlso k + 1 < _t.Count AndAlso (_t(k + 1).IsWord("DATABASE") OrElse _t(k + 1).IsWord("LOG"))
            End If
            Return True
        End Function

        ' tokens of a DML statement
        Private Function CollectSql(kind As String) As List(Of Token)
            Dim r As New List(Of Token)
            r.Add(_t(_p)) : _p += 1
            Dim depth = 0, caseDepth = 0
            Dim seenSet = False, insertBody = False
            While _p < _t.Count
                Dim t = _t(_p)
                If t.Kind = TokKind.LParen Then
                    depth += 1
                ElseIf t.Kind = TokKind.RParen Then
                    depth -= 1
                    If depth < 0 Then Throw Err()
                ElseIf depth = 0 Then
                    If t.Kind = TokKind.Semi Then _p += 1 : Exit While
                    If t.IsWord("VALUES") Then insertBody = True
                    If t.IsWord("CASE") Then
                        caseDepth += 1
                    ElseIf t.IsWord("END") Then
                        If caseDepth = 0 Then Exit While
                        caseDepth -= 1
                    ElseIf caseDepth = 0 AndAlso IsStart(t) Then
                        Dim prev = r(r.Count - 1)
                        If kind = "UPDATE" AndAlso t.IsWord("SET") AndAlso Not seenSet Then
                            seenSet = True
                        ElseIf kind = "INSERT" AndAlso (t.IsWord("SELECT") OrElse t.IsWord("EXEC") OrElse t.IsWord("EXECUTE")) AndAlso Not insertBody Then
                            insertBody = True
                        ElseIf t.IsWord("SELECT") AndAlso (prev.IsWord("UNION") OrElse prev.IsWord("ALL") OrElse prev.IsWord("EXCEPT") OrElse prev.IsWord("INTERSECT")) Then
                        ElseIf (t.IsWord("DELETE") OrElse t.IsWord("UPDATE")) AndAlso prev.IsWord("ON") Then
                        Else
                            Exit While
                        End If
                    End If
                End If
                r.Add(t) : _p += 1
            End While
            If depth > 0 Then Throw Translator.SyntaxError(Nothing)
            Return r
        End Function

        ' tokens of an expression/condition up to the next statement
        Private Function CollectExpr(Optional stopAtComma As Boolean = False) As List(Of Token)
            Dim r As New List(Of Token)
            Dim depth = 0, caseDepth = 0
            While _p < _t.Count
                Dim t = _t(_p)
                If t.Kind = TokKind.LParen Then
                    depth += 1
                ElseIf t.Kind = TokKind.RParen Then
                    depth -= 1
                    If depth < 0 Then Throw Err()
                ElseIf depth = 0 Then
                    If t.Kind = TokKind.Semi Then Exit While
                    If stopAtComma AndAlso t.Kind = TokKind.Comma Then Exit While
                    If t.IsWord("CASE") Then
                        caseDepth += 1
                    ElseIf t.IsWord("END") Then
                        If caseDepth = 0 Then Exit While
                        caseDepth -= 1
                    ElseIf caseDepth = 0 AndAlso IsStart(t) Then
                        Exit While
                    End If
                End If
                r.Add(t) : _p += 1
            End While
            If depth > 0 Then Throw Translator.SyntaxError(Nothing)
            Return r
        End Function

        ' [ ... ] the group at the cursor, without its parentheses
        Private Function CollectGroup() As List(Of Token)
            If Cur Is Nothing OrElse Cur.Kind <> TokKind.LParen Then Throw Err()
            Dim r As New List(Of Token)
            Dim depth = 0
            While _p < _t.Count
                Dim t = _t(_p)
                If t.Kind = TokKind.LParen Then depth += 1
                If t.Kind = TokKind.RParen Then depth -= 1
                _p += 1
                If depth = 0 Then Return r.Skip(1).ToList()
                r.Add(t)
            End While
            Throw Translator.SyntaxError(Nothing)
        End Function

        Private Function NameParts() As List(Of String)
            Dim parts As New List(Of String)
            Dim curName As String = Nothing
            Dim any = False
            While _p < _t.Count
                Dim t = _t(_p)
                If t.Kind = TokKind.Dot Then
                    parts.Add(If(curName, "")) : curName = Nothing : _p += 1 : any = True
                ElseIf curName Is Nothing AndAlso (t.Kind = TokKind.QIdent OrElse t.Kind = TokKind.Word) Then
                    curName = t.Value : _p += 1 : any = True
                Else
                    Exit While
                End If
            End While
            If Not any Then Throw Err()
            parts.Add(If(curName, ""))
            Return parts
        End Function

        Private Function TypeName() As String
            Dim t = Cur
            If t Is Nothing OrElse Not (t.Kind = TokKind.Word OrElse t.Kind = TokKind.QIdent) Then Throw Err()
            Dim s = t.Value.ToLowerInvariant()
            _p += 1
            If Cur IsNot Nothing AndAlso Cur.Kind = TokKind.Dot Then ' dbo.type
                _p += 1 : s = Cur.Value.ToLowerInvariant() : _p += 1
            End If
            If Cur IsNot Nothing AndAlso Cur.Kind = TokKind.LParen Then
                Dim g = CollectGroup()
                s &= "(" & String.Join("", g.Select(Function(x) x.Text)).ToLowerInvariant() & ")"
            End If
            Return s
        End Function

        ' ---------------------------------------------------------------- statements

        Public Function ParseStatement() As Stmt
            Dim t = Cur
            If t Is Nothing Then Return Nothing
            If t.Kind = TokKind.Semi Then _p += 1 : Return Nothing
            Dim line = t.Line
            Dim s = ParseStatementCore()
            If s IsNot Nothing Then s.Line = line
            Return s
        End Function

        Private Function ParseStatementCore() As Stmt
            Dim t = Cur
            If t.Kind <> TokKind.Word Then Throw Err()
            Select Case t.Value.ToUpperInvariant()
                Case "SELECT", "INSERT", "UPDATE", "DELETE"
                    Dim k = t.Value.ToUpperInvariant()
                    Return New SqlStmt With {.Kind = k, .Toks = CollectSql(k)}
                Case "TRUNCATE"
                    _p += 1 : Expect("TABLE")
                    Dim nameStart = _p
                    NameParts()
                    ' TRUNCATE TABLE is rewritten as a plain DELETE FROM on the same name here. In
                    ' SQL Server, TRUNCATE TABLE also resets an identity column to its seed and
                    ' fires no DELETE triggers.
                    Dim toks As New List(Of Token) From {New Token With {.Kind = TokKind.Word, .Text = "DELETE", .Value = "DELETE", .Line = t.Line}, New Token With {.Kind = TokKind.Word, .Text = "FROM", .Value = "FROM"}}
                    toks.AddRange(_t.GetRange(nameStart, _p - nameStart))
                    Return New SqlStmt With {.Kind = "DELETE", .Toks = toks}
                Case "DECLARE"
                    _p += 1
                    Return ParseDeclare()
                Case "SET"
                    _p += 1
                    Return ParseSet()
                Case "IF"
                    _p += 1
                    Dim s As New IfStmt With {.Cond = CollectExpr()}
                    s.ThenS = RequireStatement()
                    While Cur IsNot Nothing AndAlso Cur.Kind = TokKind.Semi : _p += 1 : End While
                    If PeekWord("ELSE") Then
                        _p += 1
                        s.ElseS = RequireStatement()
                    End If
                    Return s
                Case "WHILE"
                    _p += 1
                    Dim s As New WhileStmt With {.Cond = CollectExpr()}
                    s.Body = RequireStatement()
                    Return s
                Case "BEGIN"
                    _p += 1
                    If PeekWord("TRAN") OrElse PeekWord("TRANSACTION") OrElse PeekWord("DISTRIBUTED") Then
                        If PeekWord("DISTRIBUTED") Then _p += 1
                        _p += 1
                        SkipTranName()
                        Return New TranStmt With {.Kind = "BEGIN"}
                    End If
                    If PeekWord("TRY") Then
                        _p += 1
                        Dim tb = ParseBlockUntilEnd()
                        Expect("TRY")
                        Expect("BEGIN") : Expect("CATCH")
                        Dim cb = ParseBlockUntilEnd()
                        Expect("CATCH")
                        Return New TryStmt With {.TryBody = tb, .CatchBody = cb}
                    End If
                    Return ParseBlockUntilEnd()
                Case "RETURN"
                    _p += 1
                    Return New ReturnStmt With {.Expr = CollectExpr()}
                Case "RAISERROR"
                    _p += 1
                    Dim s As New RaiseStmt
                    If Cur IsNot Nothing AndAlso Cur.Kind = TokKind.LParen Then
                        Dim g = CollectGroup()
                        s.Args = SplitTopCommas(g)
                    Else
                        ' RAISERROR number 'text'
                        s.Args.Add(New List(Of Token) From {_t(_p + 1)})
                        s.Args.Add(New List(Of Token) From {New Token With {.Kind = TokKind.Num, .Text = "16", .Value = "16"}})
                        s.Args.Add(New List(Of Token) From {New Token With {.Kind = TokKind.Num, .Text = "1", .Value = "1"}})
                        _p += 2
                    End If
                    If PeekWord("WITH") Then
                        _p += 1
                        While Cur IsNot Nothing AndAlso (Cur.Kind = TokKind.Word AndAlso Not IsStart(Cur) OrElse Cur.Kind = TokKind.Comma)
                            _p += 1
                        End While
                    End If
                    Return s
                Case "THROW"
                    _p += 1
                    Dim s As New RaiseStmt With {.IsThrow = True}
                    Dim e = CollectExpr()
                    If e.Count > 0 Then s.Args = SplitTopCommas(e)
                    Return s
                Case "EXEC", "EXECUTE"
                    _p += 1
                    Return ParseExec(True)
                Case "PRINT"
                    _p += 1
                    Return New PrintStmt With {.Expr = CollectExpr()}
                Case "COMMIT", "ROLLBACK"
                    _p += 1
                    ' Any savepoint or transaction name after COMMIT or ROLLBACK is skipped.
                    ' ROLLBACK TRAN with a savepoint name therefore gives the same TranStmt as a
                    ' full rollback. SQL Server instead rolls back only to that savepoint and
                    ' leaves the transaction open.
                    If PeekWord("TRAN") OrElse PeekWord("TRANSACTION") OrElse PeekWord("WORK") Then _p += 1 : SkipTranName()
                    Return New TranStmt With {.Kind = t.Value.ToUpperInvariant()}
                Case "SAVE"
                    _p += 1
                    If PeekWord("TRAN") OrElse PeekWord("TRANSACTION") Then _p += 1
                    SkipTranName()
                    ' SAVE TRANSACTION records no savepoint in this stub, unlike SQL Server, where
                    ' it marks a point that a later ROLLBACK TRANSACTION with that name returns
                    ' to.
                    Return New NopStmt
                Case "BREAK", "CONTINUE"
                    _p += 1
                    Return New LoopCtlStmt With {.IsBreak = t.IsWord("BREAK")}
                Case "CREATE", "ALTER"
                    Return ParseCreate()
                Case "DROP"
                    _p += 1
                    Dim s As New DropStmt With {.ObjType = NormType(Cur.Value)}
                    _p += 1
                    If PeekWord("IF") AndAlso PeekWord("EXISTS", 1) Then s.IfExists = True : _p += 2
                    Do
                        s.Names.Add(NameParts())
                        If Cur IsNot Nothing AndAlso Cur.Kind = TokKind.Comma Then _p += 1 Else Exit Do
                    Loop
                    If s.ObjType = "INDEX" AndAlso PeekWord("ON") Then _p += 1 : NameParts()
                    Return s
                Case "USE"
                    _p += 1
                    Dim s As New UseStmt With {.DbName = Cur.Value}
                    _p += 1
                    Return s
                Case "BACKUP"
                    If Not IsStart(t) Then Throw Err()
                    _p += 1
                    ' BACKUP LOG passes IsStart but fails here with a syntax error, because only
                    ' DATABASE is expected. SQL Server accepts BACKUP LOG. Only the TO DISK = form
                    ' is taken, not the other backup targets SQL Server allows.
                    Expect("DATABASE")
                    Dim s As New BackupStmt
                    s.Db = New List(Of Token) From {Cur}
                    _p += 1
                    Expect("TO")
                    Expect("DISK")
                    If Cur Is Nothing OrElse Not Cur.IsOp("=") Then Throw Err()
                    _p += 1
                    s.File = New List(Of Token) From {Cur}
                    _p += 1
                    If PeekWord("WITH") Then
                        _p += 1
                        ' All WITH options of BACKUP are skipped and kept nowhere. Options such as
                        ' INIT or COMPRESSION, which change what SQL Server writes, have no effect
                        ' on the resulting BackupStmt.
                        While Cur IsNot Nothing AndAlso Not IsStart(Cur) AndAlso Cur.Kind <> TokKind.Semi : _p += 1 : End While
                    End If
                    Return s
                Case "GRANT", "DENY", "REVOKE"
                    While Cur IsNot Nothing AndAlso Not PeekWord("TO") : _p += 1 : End While
                    _p += 1
                    Do
                        NameParts()
                        If Cur IsNot Nothing AndAlso Cur.Kind = TokKind.Comma Then _p += 1 Else Exit Do
                    Loop
                    ' GRANT, DENY and REVOKE are consumed and become a NopStmt, so no permission
                    ' changes. In SQL Server these statements change the permissions of the named
                    ' principals.
                    Return New NopStmt
                Case "ELSE", "END"
                    Throw Err()
            End Select
            ' WAITFOR, MERGE and GOTO count as statement starts in IsStart, so they end a
            ' preceding expression. They have no case above, though, so they reach this throw as a
            ' syntax error, whereas SQL Server runs them as statements.
            Throw Err()
        End Function

        Private Sub SkipTranName()
            If Cur IsNot Nothing AndAlso ((Cur.Kind = TokKind.Word AndAlso Not IsStart(Cur) AndAlso Not Lexer.IsKeyword(Cur.Value)) OrElse Cur.Kind = TokKind.Var OrElse Cur.Kind = TokKind.QIdent) Then _p += 1
        End Sub

        Private Function RequireStatement() As Stmt
            While Cur IsNot Nothing AndAlso Cur.Kind = TokKind.Semi : _p += 1 : End While
            If Cur Is Nothing Then Throw Err()
            Return ParseStatement()
        End Function

        Private Function ParseBlockUntilEnd() As BlockStmt
            Dim b As New BlockStmt
            While True
                If Cur Is Nothing Then Throw Translator.SyntaxError(Nothing)
                If PeekWord("END") Then _p += 1 : Exit While
                Dim s = ParseStatement()
                If s IsNot Nothing Then b.Body.Add(s)
            End While
            Return b
        End Function

        Private Shared Function SplitTopCommas(toks As List(Of Token)) As List(Of List(Of Token))
            Dim r As New List(Of List(Of Token))
            Dim cur As New List(Of Token)
            Dim depth = 0
            For Each t In toks
                If t.Kind = TokKind.LParen Then depth += 1
                If t.Kind = TokKind.RParen Then depth -= 1
                If depth = 0 AndAlso t.Kind = TokKind.Comma Then
                    r.Add(cur) : cur = New List(Of Token)
                Else
                    cur.Add(t)
                End If
            Next
            r.Add(cur)
            Return r
        End Function

        Private Function ParseDeclare() As Stmt
            Dim s As New DeclareStmt
            Do
                If Cur Is Nothing OrElse Cur.Kind <> TokKind.Var Then Throw Err()
                Dim it As New DeclItem With {.Name = Cur.Value}
                _p += 1
                If PeekWord("AS") Then _p += 1
                If PeekWord("TABLE") Then
                    _p += 1
                    it.TypeName = "table"
                    it.TableDef = CollectGroup()
                Else
                    it.TypeName = TypeName()
                End If
                If Cur IsNot Nothing AndAlso Cur.IsOp("=") Then
                    _p += 1
                    it.Init = CollectExpr(True)
                End If
                s.Items.Add(it)
                If Cur IsNot Nothing AndAlso Cur.Kind = TokKind.Comma Then _p += 1 Else Exit Do
            Loop
            Return s
        End Function

        Private Function ParseSet() As Stmt
            Dim s As New SetStmt
            If Cur IsNot Nothing AndAlso Cur.Kind = TokKind.Var Then
                s.VarName = Cur.Value
                _p += 1
                If Cur IsNot Nothing AndAlso Cur.Kind = TokKind.Op AndAlso Cur.Text <> "=" AndAlso _p + 1 < _t.Count AndAlso _t(_p + 1).IsOp("=") Then
                    s.Op = Cur.Text & "="
                    _p += 2
                ElseIf Cur IsNot Nothing AndAlso Cur.IsOp("=") Then
                    _p += 1
                Else
                    Throw Err()
                End If
                s.Expr = CollectExpr()
                Return s
            End If
            ' SET <option> ...
            Dim words As New List(Of String)
            While Cur IsNot Nothing AndAlso Cur.Kind <> TokKind.Semi AndAlso Not (IsStart(Cur) AndAlso words.Count > 0)
                Dim w = Cur.Value
                _p += 1
                If w.Equals("ON", StringComparison.OrdinalIgnoreCase) OrElse w.Equals("OFF", StringComparison.OrdinalIgnoreCase) Then
                    s.OptionValue = w.ToUpperInvariant()
                    Exit While
                End If
                words.Add(w)
                If words.Count = 2 AndAlso Not words(0).Equals("TRANSACTION", StringComparison.OrdinalIgnoreCase) AndAlso Not words(0).Equals("IDENTITY_INSERT", StringComparison.OrdinalIgnoreCase) AndAlso Cur IsNot Nothing AndAlso Cur.Kind <> TokKind.Dot Then Exit While
            End While
            s.OptionName = If(words.Count > 0, words(0).ToUpperInvariant(), "")
            If s.OptionValue Is Nothing AndAlso words.Count > 1 Then s.OptionValue = words(1)
            Return s
        End Function

        Private Function ParseExec(explicitExec As Boolean) As Stmt
            Dim s As New ExecStmt
            If Cur Is Nothing Then Throw Err()
            If Cur.Kind = TokKind.LParen Then
                s.Dynamic = CollectGroup()
                Return s
            End If
            If Cur.Kind = TokKind.Var AndAlso _p + 1 < _t.Count AndAlso _t(_p + 1).IsOp("=") Then
                s.RetVar = Cur.Value
                _p += 2
            End If
            If Cur Is Nothing Then Throw Err()
            If Cur.Kind = TokKind.Var Then
                s.ProcVar = Cur.Value
                _p += 1
            Else
                s.ProcParts = NameParts()
            End If
            If Cur IsNot Nothing AndAlso Cur.Kind = TokKind.Semi Then Return s
            If Cur Is Nothing OrElse IsStart(Cur) Then Return s
            Dim all = CollectExpr()
            If all.Count = 0 Then Return s
            For Each a In SplitTopCommas(all)
                Dim ea As New ExecArg
                Dim toks = a
                If toks.Count >= 2 AndAlso toks(0).Kind = TokKind.Var AndAlso toks(1).IsOp("=") Then
                    ea.Name = toks(0).Value
                    toks = toks.Skip(2).ToList()
                End If
                If toks.Count > 0 AndAlso (toks(toks.Count - 1).IsWord("OUTPUT") OrElse toks(toks.Count - 1).IsWord("OUT")) Then
                    ea.IsOutput = True
                    toks = toks.Take(toks.Count - 1).ToList()
                End If
                If toks.Count = 1 AndAlso toks(0).IsWord("DEFAULT") Then ea.IsDefault = True
                If toks.Count = 0 Then Throw Err()
                ea.Expr = toks
                s.Args.Add(ea)
            Next
            Return s
        End Function

        Private Shared Function NormType(w As String) As String
            Dim u = w.ToUpperInvariant()
            If u = "PROC" Then Return "PROCEDURE"
            Return u
        End Function

        Private Function ParseCreate() As Stmt
            Dim startTok = Cur
            Dim isAlter = Cur.IsWord("ALTER")
            _p += 1
            If PeekWord("OR") AndAlso PeekWord("ALTER", 1) Then _p += 2
            Dim s As New CreateStmt With {.IsAlter = isAlter}
            ' CREATE [UNIQUE] [CLUSTERED|NONCLUSTERED] INDEX
            Dim q = _p
            While q < _t.Count AndAlso (_t(q).IsWord("UNIQUE") OrElse _t(q).IsWord("CLUSTERED") OrElse _t(q).IsWord("NONCLUSTERED"))
                q += 1
            End While
            If q >= _t.Count Then Throw Err()
            s.ObjType = NormType(_t(q).Value)
            Select Case s.ObjType
                Case "PROCEDURE", "FUNCTION", "VIEW", "TRIGGER"
                    ' the rest of the batch
                    s.Toks = _t.GetRange(_p - 1, _t.Count - _p + 1)
                    s.Text = _text.Substring(startTok.Pos)
                    _p = _t.Count
                Case "TABLE", "INDEX", "DATABASE"
                    _p -= 1
                    Dim startP = _p
                    _p += 1
                    Dim depth = 0
                    While _p < _t.Count
                        Dim t = _t(_p)
                        If t.Kind = TokKind.LParen Then depth += 1
                        If t.Kind = TokKind.RParen Then depth -= 1
                        If depth = 0 Then
                            If t.Kind = TokKind.Semi Then Exit While
                            If IsStart(t) AndAlso Not ((t.IsWord("DELETE") OrElse t.IsWord("UPDATE")) AndAlso _t(_p - 1).IsWord("ON")) AndAlso
                                Not (t.IsWord("SET") AndAlso (_t(_p - 1).IsWord("DELETE") OrElse _t(_p - 1).IsWord("UPDATE"))) Then Exit While
                        End If
                        _p += 1
                    End While
                    s.Toks = _t.GetRange(startP, _p - startP)
                    s.Text = _text.Substring(startTok.Pos, If(_p < _t.Count, _t(_p).Pos, _text.Length) - startTok.Pos)
                Case Else
                    ' Only procedures, functions, views, triggers, tables, indexes and databases
                    ' are accepted. CREATE or ALTER of any other object type, such as SCHEMA or
                    ' TYPE, is a syntax error here, although SQL Server supports them.
                    Throw Err()
            End Select
            Return s
        End Function

    End Class

End Namespace
