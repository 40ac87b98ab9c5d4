' Stand-in for Microsoft SQL Server: translates T-SQL statements and expressions into SQLite SQL.
Imports System.Collections.Generic
Imports System.Globalization
Imports System.Linq
Imports System.Text

Namespace SqlServer

    Friend Enum NodeKind
        Leaf
        Group   ' ( ... )
        Name    ' a.b.c
        Fn      ' name(...)
        CaseN   ' CASE ... END
        Raw     ' already translated text
    End Enum

    Friend Class Node
        Public Kind As NodeKind
        Public Tok As Token
        Public Children As List(Of Node)
        Public Parts As List(Of String)
        Public Args As Node
        Public RawText As String

        Public Function IsWord(w As String) As Boolean
            Return Kind = NodeKind.Leaf AndAlso Tok.IsWord(w)
        End Function

        Public Function IsOp(o As String) As Boolean
            Return Kind = NodeKind.Leaf AndAlso Tok.IsOp(o)
        End Function

        Public ReadOnly Property LastPart As String
            Get
                Return Parts(Parts.Count - 1)
            End Get
        End Property

        Public ReadOnly Property IsComma As Boolean
            Get
                Return Kind = NodeKind.Leaf AndAlso Tok.Kind = TokKind.Comma
            End Get
        End Property
    End Class

    ' What a translation needs from the running session.
    Friend Interface ITranslateHost
        ' SQL text standing for a variable (a bound parameter or an inlined expression)
        Function BindVar(name As String) As String
        ' schema prefix ("alias.") for another database, "" for the current one
        Function DbPrefix(db As String) As String
        ' "FN", "IF" (inline table function) or Nothing
        Function ObjectKind(db As String, name As String) As String
        ' the SELECT text of an inline table-valued function and its parameter names
        Function InlineFunction(db As String, name As String, ByRef params As List(Of String)) As List(Of Token)
        ReadOnly Property CurrentDb As String
    End Interface

    Friend Class Translator
        Private ReadOnly _host As ITranslateHost
        ' variables named at the start of select items (SELECT @x = ...)
        Public AssignVars As New List(Of String)
        ' a SELECT ... INTO target
        Public IntoTable As String
        ' substitutions of @params while expanding inline functions
        Private ReadOnly _subst As New List(Of Dictionary(Of String, String))

        Private Shared ReadOnly Hints As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "NOLOCK", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "READPAST", "TABLOCK", "TABLOCKX", "XLOCK", "NOWAIT",
            "READUNCOMMITTED", "READCOMMITTED", "PAGLOCK", "INDEX", "SERIALIZABLE", "REPEATABLEREAD"}

        Private Shared ReadOnly ClauseWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "FROM", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT", "INTO"}

        Public Sub New(host As ITranslateHost)
            _host = host
        End Sub

        ' ---------------------------------------------------------------- tree

        Public Shared Function BuildTree(toks As List(Of Token)) As List(Of Node)
            Dim i = 0
            Dim r = Build(toks, i, False, False)
            If i < toks.Count Then Throw SyntaxError(toks(i))
            Return r
        End Function

        Public Shared Function SyntaxError(t As Token) As TSqlException
            If t Is Nothing Then Return New TSqlException(102, "Incorrect syntax near the end of the statement.")
            Return New TSqlException(102, "Incorrect syntax near '" & t.Text & "'.", t.Line)
        End Function

        Private Shared Function Build(toks As List(Of Token), ByRef i As Integer, inParen As Boolean, inCase As Boolean) As List(Of Node)
            Dim list As New List(Of Node)
            While i < toks.Count
                Dim t = toks(i)
                If t.Kind = TokKind.RParen Then
                    If inParen Then Return list
                    Throw SyntaxError(t)
                End If
                If inCase AndAlso t.IsWord("END") Then Return list
                If t.Kind = TokKind.LParen Then
                    i += 1
                    Dim g As New Node With {.Kind = NodeKind.Group, .Tok = t, .Children = Build(toks, i, True, False)}
                    If i >= toks.Count Then Throw SyntaxError(Nothing)
                    i += 1
                    list.Add(g)
                    Continue While
                End If
                If t.IsWord("CASE") Then
                    i += 1
                    Dim c As New Node With {.Kind = NodeKind.CaseN, .Tok = t, .Children = Build(toks, i, False, True)}
                    If i >= toks.Count Then Throw SyntaxError(Nothing)
                    i += 1
                    list.Add(c)
                    Continue While
                End If
                Dim startsName = t.IsName OrElse (t.Kind = TokKind.Dot AndAlso i + 1 < toks.Count AndAlso (toks(i + 1).IsName OrElse toks(i + 1).Kind = TokKind.Dot))
                If startsName Then
                    Dim parts As New List(Of String)
                    Dim expectName = True
                    Dim cur As String = Nothing
                    Dim first = t
                    While i < toks.Count
                        Dim u = toks(i)
                        If u.Kind = TokKind.Dot Then
                            parts.Add(If(cur, "")) : cur = Nothing
                            expectName = True
                            i += 1
                        ElseIf expectName AndAlso u.IsName Then
                            cur = u.Value : expectName = False : i += 1
                        ElseIf expectName AndAlso u.IsOp("*") AndAlso parts.Count > 0 Then
                            cur = "*" : expectName = False : i += 1
                        Else
                            Exit While
                        End If
                    End While
                    parts.Add(If(cur, ""))
                    Dim nm As New Node With {.Kind = NodeKind.Name, .Tok = first, .Parts = parts}
                    If i < toks.Count AndAlso toks(i).Kind = TokKind.LParen Then
                        Dim lp = toks(i)
                        i += 1
                        Dim g As New Node With {.Kind = NodeKind.Group, .Tok = lp, .Children = Build(toks, i, True, False)}
                        If i >= toks.Count Then Throw SyntaxError(Nothing)
                        i += 1
                        nm.Kind = NodeKind.Fn : nm.Args = g
                    End If
                    list.Add(nm)
                    Continue While
                End If
                If (t.IsWord("LEFT") OrElse t.IsWord("RIGHT")) AndAlso i + 1 < toks.Count AndAlso toks(i + 1).Kind = TokKind.LParen Then
                    i += 2
                    Dim g As New Node With {.Kind = NodeKind.Group, .Tok = toks(i - 1), .Children = Build(toks, i, True, False)}
                    If i >= toks.Count Then Throw SyntaxError(Nothing)
                    i += 1
                    list.Add(New Node With {.Kind = NodeKind.Fn, .Tok = t, .Parts = New List(Of String) From {t.Value}, .Args = g})
                    Continue While
                End If
                list.Add(New Node With {.Kind = NodeKind.Leaf, .Tok = t})
                i += 1
            End While
            If inParen OrElse inCase Then Throw SyntaxError(Nothing)
            Return list
        End Function

        Public Shared Function SplitCommas(nodes As List(Of Node)) As List(Of List(Of Node))
            Dim r As New List(Of List(Of Node))
            Dim cur As New List(Of Node)
            For Each n In nodes
                If n.IsComma Then
                    r.Add(cur) : cur = New List(Of Node)
                Else
                    cur.Add(n)
                End If
            Next
            If cur.Count > 0 OrElse r.Count > 0 Then r.Add(cur)
            Return r
        End Function

        Public Shared Function Q(name As String) As String
            If name = "*" Then Return "*"
            ' backquotes: SQLite takes a "name" it cannot resolve for a string, SQL Server reports it (207)
            Return "`" & name.Replace("`", "``") & "`"
        End Function

        Public Shared Function Lit(s As String) As String
            Return "'" & s.Replace("'", "''") & "'"
        End Function

        Private Shared Function IsDbo(s As String) As Boolean
            Return s = "" OrElse s.Equals("dbo", StringComparison.OrdinalIgnoreCase)
        End Function

        ' ---------------------------------------------------------------- statements

        ' Translates one DML/SELECT statement (tokens from its first word) into SQLite SQL.
        Public Function Statement(toks As List(Of Token)) As String
            Dim nodes = BuildTree(toks)
            If nodes.Count = 0 Then Return ""
            Dim first = nodes(0)
            If first.IsWord("UPDATE") Then Return UpdateStmt(nodes)
            If first.IsWord("DELETE") Then Return DeleteStmt(nodes)
            If first.IsWord("INSERT") Then
                Dim rest = nodes.Skip(1).ToList()
                If rest.Count > 0 AndAlso rest(0).IsWord("INTO") Then rest.RemoveAt(0)
                ' the table name is not a function call, even when its column list follows it
                If rest.Count > 0 AndAlso rest(0).Kind = NodeKind.Fn Then Return "INSERT INTO " & NameText(rest(0).Parts) & " (" & Seq(rest(0).Args.Children) & ") " & Seq(rest.Skip(1).ToList())
                Return "INSERT INTO " & Seq(rest)
            End If
            If first.IsWord("SELECT") Then
                Dim intoAt = FindTop(nodes, "INTO", 0)
                If intoAt > 0 AndAlso intoAt + 1 < nodes.Count AndAlso nodes(intoAt + 1).Kind = NodeKind.Name Then
                    Dim target = nodes(intoAt + 1)
                    IntoTable = target.LastPart
                    nodes.RemoveRange(intoAt, 2)
                    Dim temp = IntoTable.StartsWith("#")
                    Return "CREATE " & If(temp, "TEMP ", "") & "TABLE " & NameText(target.Parts) & " AS " & Seq(nodes, True)
                End If
                Return Seq(nodes, True)
            End If
            Return Seq(nodes)
        End Function

        ' Translates an expression.
        Public Function Expr(toks As List(Of Token)) As String
            Return Seq(BuildTree(toks))
        End Function

        Private Shared Function FindTop(nodes As List(Of Node), word As String, start As Integer) As Integer
            For i = start To nodes.Count - 1
                If nodes(i).IsWord(word) Then Return i
            Next
            Return -1
        End Function

        Private Class FromItem
            Public Join As New List(Of Node)    ' , or [INNER|LEFT ...] JOIN
            Public Table As New List(Of Node)   ' name [AS] alias
            Public OnCond As New List(Of Node)
            Public ReadOnly Property TableName As String
                Get
                    Return If(Table.Count > 0 AndAlso Table(0).Kind = NodeKind.Name, Table(0).LastPart, "")
                End Get
            End Property
            Public ReadOnly Property AliasName As String
                Get
                    Dim last = Table(Table.Count - 1)
                    If Table.Count > 1 AndAlso last.Kind = NodeKind.Name Then Return last.LastPart
                    Return TableName
                End Get
            End Property
        End Class

        Private Shared ReadOnly JoinWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"INNER", "LEFT", "RIGHT", "FULL", "OUTER", "CROSS", "JOIN"}

        Private Shared Function ParseFrom(nodes As List(Of Node)) As List(Of FromItem)
            Dim items As New List(Of FromItem)
            Dim cur As New FromItem
            Dim inOn = False
            Dim i = 0
            While i < nodes.Count
                Dim n = nodes(i)
                Dim isJoinWord = n.Kind = NodeKind.Leaf AndAlso n.Tok.Kind = TokKind.Word AndAlso JoinWords.Contains(n.Tok.Value)
                If n.IsComma OrElse isJoinWord Then
                    If cur.Table.Count > 0 Then items.Add(cur) : cur = New FromItem
                    inOn = False
                    cur.Join.Add(n)
                ElseIf n.IsWord("ON") Then
                    inOn = True
                ElseIf inOn Then
                    cur.OnCond.Add(n)
                Else
                    cur.Table.Add(n)
                End If
                i += 1
            End While
            If cur.Table.Count > 0 Then items.Add(cur)
            Return items
        End Function

        Private Function FromText(items As List(Of FromItem)) As String
            Dim sb As New StringBuilder()
            For Each it In items
                If sb.Length > 0 Then sb.Append(" ").Append(If(it.Join.Count = 0, ",", Seq(it.Join))).Append(" ")
                sb.Append(Seq(it.Table))
                If it.OnCond.Count > 0 Then sb.Append(" ON ").Append(Seq(it.OnCond))
            Next
            Return sb.ToString()
        End Function

        ' UPDATE t SET ... [FROM ...] [WHERE ...]
        Private Function UpdateStmt(nodes As List(Of Node)) As String
            Dim setAt = FindTop(nodes, "SET", 1)
            If setAt < 0 Then Throw SyntaxError(nodes(0).Tok)
            Dim targetNodes = nodes.GetRange(1, setAt - 1)
            targetNodes = StripHints(targetNodes)
            If targetNodes.Count = 0 OrElse targetNodes(0).Kind <> NodeKind.Name Then Throw SyntaxError(nodes(0).Tok)
            Dim fromAt = FindTop(nodes, "FROM", setAt)
            Dim whereAt = FindTop(nodes, "WHERE", setAt)
            Dim setEnd = If(fromAt >= 0, fromAt, If(whereAt >= 0, whereAt, nodes.Count))
            Dim assigns = SplitCommas(nodes.GetRange(setAt + 1, setEnd - setAt - 1))
            Dim setText As New List(Of String)
            For Each a In assigns
                If a.Count >= 2 AndAlso a(0).Kind = NodeKind.Name AndAlso a(1).IsOp("=") Then
                    setText.Add(Q(a(0).LastPart) & " = " & Seq(a.GetRange(2, a.Count - 2)))
                Else
                    setText.Add(Seq(a))
                End If
            Next
            Dim whereNodes As List(Of Node) = If(whereAt >= 0, nodes.GetRange(whereAt + 1, nodes.Count - whereAt - 1), New List(Of Node))
            Dim target = targetNodes(0)
            Dim head = "UPDATE " & NameText(target.Parts)
            Dim conds As New List(Of String)
            Dim fromSql = ""
            If fromAt >= 0 Then
                Dim fromEnd = If(whereAt >= 0, whereAt, nodes.Count)
                Dim items = ParseFrom(nodes.GetRange(fromAt + 1, fromEnd - fromAt - 1))
                Dim tname = target.LastPart
                Dim idx = items.FindIndex(Function(x) String.Equals(x.AliasName, tname, StringComparison.OrdinalIgnoreCase))
                If idx < 0 Then idx = items.FindIndex(Function(x) String.Equals(x.TableName, tname, StringComparison.OrdinalIgnoreCase))
                If idx >= 0 Then
                    Dim it = items(idx)
                    head = "UPDATE " & NameText(it.Table(0).Parts) & " AS " & Q(it.AliasName)
                    If it.OnCond.Count > 0 Then conds.Add("(" & Seq(it.OnCond) & ")")
                    items.RemoveAt(idx)
                    If idx = 0 AndAlso items.Count > 0 Then
                        items(0).Join.Clear()
                        If items(0).OnCond.Count > 0 Then conds.Add("(" & Seq(items(0).OnCond) & ")") : items(0).OnCond.Clear()
                    End If
                End If
                If items.Count > 0 Then fromSql = " FROM " & FromText(items)
            End If
            If whereNodes.Count > 0 Then conds.Add("(" & Seq(whereNodes) & ")")
            Return head & " SET " & String.Join(", ", setText) & fromSql & If(conds.Count > 0, " WHERE " & String.Join(" AND ", conds), "")
        End Function

        ' DELETE [FROM] t [FROM ...] [WHERE ...]
        Private Function DeleteStmt(nodes As List(Of Node)) As String
            Dim i = 1
            If i < nodes.Count AndAlso nodes(i).IsWord("FROM") Then i += 1
            If i >= nodes.Count OrElse nodes(i).Kind <> NodeKind.Name Then Throw SyntaxError(nodes(0).Tok)
            Dim target = nodes(i)
            i += 1
            Dim rest = StripHints(nodes.GetRange(i, nodes.Count - i))
            Dim fromAt = FindTop(rest, "FROM", 0)
            If fromAt < 0 Then
                Return "DELETE FROM " & NameText(target.Parts) & " " & Seq(rest)
            End If
            Dim whereAt = FindTop(rest, "WHERE", fromAt)
            Dim fromEnd = If(whereAt >= 0, whereAt, rest.Count)
            Dim fromNodes = rest.GetRange(fromAt + 1, fromEnd - fromAt - 1)
            Dim items = ParseFrom(fromNodes)
            Dim tname = target.LastPart
            Dim it = items.FirstOrDefault(Function(x) String.Equals(x.AliasName, tname, StringComparison.OrdinalIgnoreCase))
            Dim realParts = If(it IsNot Nothing, it.Table(0).Parts, target.Parts)
            Dim aliasName = If(it IsNot Nothing, it.AliasName, tname)
            Dim sql = "DELETE FROM " & NameText(realParts) & " WHERE rowid IN (SELECT " & Q(aliasName) & ".rowid FROM " & Seq(fromNodes)
            If whereAt >= 0 Then sql &= " WHERE " & Seq(rest.GetRange(whereAt + 1, rest.Count - whereAt - 1))
            Return sql & ")"
        End Function

        ''' <summary>
        ''' Table hints such as NOLOCK, UPDLOCK or INDEX are dropped from the SQL and have no effect
        ''' in this stub, while SQL Server applies them to locking and index choice.
        ''' </summary>
        Private Shared Function StripHints(nodes As List(Of Node)) As List(Of Node)
            Dim r As New List(Of Node)
            Dim i = 0
            While i < nodes.Count
                Dim n = nodes(i)
                If n.IsWord("WITH") AndAlso i + 1 < nodes.Count AndAlso IsHintGroup(nodes(i + 1)) Then
                    i += 2 : Continue While
                End If
                If IsHintGroup(n) AndAlso i > 0 AndAlso nodes(i - 1).Kind = NodeKind.Name Then
                    i += 1 : Continue While
                End If
                r.Add(n)
                i += 1
            End While
            Return r
        End Function

        Private Shared Function IsHintGroup(n As Node) As Boolean
            If n.Kind <> NodeKind.Group OrElse n.Children.Count = 0 Then Return False
            Dim f = n.Children(0)
            If f.Kind = NodeKind.Leaf AndAlso f.Tok.Kind = TokKind.Word Then Return Hints.Contains(f.Tok.Value)
            If f.Kind = NodeKind.Name OrElse f.Kind = NodeKind.Fn Then Return Hints.Contains(f.LastPart)
            Return False
        End Function

        ' ---------------------------------------------------------------- sequences

        Public Function NameText(parts As List(Of String)) As String
            Dim p = parts
            Select Case p.Count
                Case 1
                    Return Q(p(0))
                Case 2
                    If IsDbo(p(0)) Then Return Q(p(1))
                    Return Q(p(0)) & "." & Q(p(1))
                Case 3
                    If IsDbo(p(1)) Then Return _host.DbPrefix(p(0)) & Q(p(2))
                    If IsDbo(p(0)) Then Return Q(p(1)) & "." & Q(p(2))
                    Return Q(p(0)) & "." & Q(p(1)) & "." & Q(p(2))
                Case Else
                    Return _host.DbPrefix(p(p.Count - 4)) & Q(p(p.Count - 2)) & "." & Q(p(p.Count - 1))
            End Select
        End Function

        ' db and object name of a multi-part function name
        Private Shared Sub SplitObjectName(parts As List(Of String), ByRef db As String, ByRef name As String)
            name = parts(parts.Count - 1)
            db = If(parts.Count >= 3, parts(parts.Count - 3), "")
        End Sub

        Private Function Seq(nodesIn As List(Of Node), Optional topSelect As Boolean = False) As String
            Dim nodes = StripHints(nodesIn)
            nodes = RewriteSelects(nodes)
            Dim sb As New StringBuilder()
            Dim i = 0
            While i < nodes.Count
                Dim text As String
                If IsOperandStart(nodes, i) Then
                    text = Run(nodes, i)
                Else
                    text = One(nodes, i)
                    i += 1
                End If
                If text <> "" Then
                    If sb.Length > 0 Then sb.Append(" ")
                    sb.Append(text)
                End If
            End While
            Return sb.ToString()
        End Function

        ' TOP n -> LIMIT n; select items: alias = expr, @var = expr, unnamed expressions
        Private Function RewriteSelects(nodes As List(Of Node)) As List(Of Node)
            Dim r = nodes
            Dim i = 0
            While i < r.Count
                If r(i).IsWord("SELECT") Then
                    Dim j = i + 1
                    If j < r.Count AndAlso (r(j).IsWord("DISTINCT") OrElse r(j).IsWord("ALL")) Then j += 1
                    Dim limit As String = Nothing
                    If j < r.Count AndAlso r(j).IsWord("TOP") Then
                        Dim k = j + 1
                        If k < r.Count Then
                            limit = If(r(k).Kind = NodeKind.Group, "(" & Seq(r(k).Children) & ")", One(r, k))
                            k += 1
                            ' PERCENT is skipped, so TOP 10 PERCENT becomes LIMIT 10 and returns
                            ' ten rows in this stub, unlike SQL Server, which returns that
                            ' percentage of the result rows.
                            If k < r.Count AndAlso r(k).IsWord("PERCENT") Then k += 1
                            ' WITH TIES is dropped, so rows that tie with the last returned row on
                            ' the ORDER BY values are not added, unlike SQL Server, which includes
                            ' them.
                            If k + 1 < r.Count AndAlso r(k).IsWord("WITH") AndAlso r(k + 1).IsWord("TIES") Then k += 2
                            r = New List(Of Node)(r)
                            r.RemoveRange(j, k - j)
                        End If
                    End If
                    ' end of this select
                    Dim e = j
                    While e < r.Count AndAlso Not (r(e).IsWord("UNION") OrElse r(e).IsWord("EXCEPT") OrElse r(e).IsWord("INTERSECT"))
                        e += 1
                    End While
                    If limit IsNot Nothing Then
                        If r Is nodes Then r = New List(Of Node)(r)
                        r.Insert(e, New Node With {.Kind = NodeKind.Raw, .RawText = "LIMIT " & limit})
                    End If
                    ' select list
                    Dim le = j
                    While le < r.Count AndAlso Not (r(le).Kind = NodeKind.Leaf AndAlso r(le).Tok.Kind = TokKind.Word AndAlso ClauseWords.Contains(r(le).Tok.Value)) AndAlso r(le).Kind <> NodeKind.Raw
                        le += 1
                    End While
                    Dim items = SplitCommas(r.GetRange(j, le - j))
                    Dim newList As New List(Of Node)
                    For Each item In items
                        If newList.Count > 0 Then newList.Add(New Node With {.Kind = NodeKind.Raw, .RawText = ","})
                        newList.AddRange(SelectItem(item))
                    Next
                    If r Is nodes Then r = New List(Of Node)(r)
                    r.RemoveRange(j, le - j)
                    r.InsertRange(j, newList)
                    i = j + newList.Count
                    Continue While
                End If
                i += 1
            End While
            Return r
        End Function

        Private Function SelectItem(item As List(Of Node)) As List(Of Node)
            If item.Count = 0 Then Return item
            ' @var = expr
            If item.Count >= 2 AndAlso item(0).Kind = NodeKind.Leaf AndAlso item(0).Tok.Kind = TokKind.Var AndAlso item(1).IsOp("=") Then
                AssignVars.Add(item(0).Tok.Value)
                Return SelectItem(item.GetRange(2, item.Count - 2))
            End If
            ' alias = expr
            If item.Count >= 3 AndAlso item(1).IsOp("=") AndAlso ((item(0).Kind = NodeKind.Name AndAlso item(0).Parts.Count = 1) OrElse
                (item(0).Kind = NodeKind.Leaf AndAlso item(0).Tok.Kind = TokKind.Str)) Then
                Dim aliasName = If(item(0).Kind = NodeKind.Name, item(0).LastPart, item(0).Tok.Value)
                Dim r = item.GetRange(2, item.Count - 2)
                r.Add(New Node With {.Kind = NodeKind.Raw, .RawText = "AS " & Q(aliasName)})
                Return r
            End If
            If item.Count = 1 AndAlso item(0).Kind = NodeKind.Name Then Return item
            If item.Count = 1 AndAlso item(0).IsOp("*") Then Return item
            ' aliased?
            If item.Count >= 2 Then
                Dim last = item(item.Count - 1)
                Dim prev = item(item.Count - 2)
                Dim lastIsAlias = (last.Kind = NodeKind.Name AndAlso last.Parts.Count = 1) OrElse (last.Kind = NodeKind.Leaf AndAlso last.Tok.Kind = TokKind.Str)
                If lastIsAlias AndAlso (prev.IsWord("AS") OrElse IsOperandEnd(prev)) Then
                    If last.Kind = NodeKind.Leaf Then
                        Dim r = item.GetRange(0, item.Count - 1)
                        If Not prev.IsWord("AS") Then r.Add(New Node With {.Kind = NodeKind.Raw, .RawText = "AS"})
                        r.Add(New Node With {.Kind = NodeKind.Raw, .RawText = Q(last.Tok.Value)})
                        Return r
                    End If
                    Return item
                End If
            End If
            Dim r2 As New List(Of Node)(item)
            r2.Add(New Node With {.Kind = NodeKind.Raw, .RawText = "AS ``"})
            Return r2
        End Function

        Private Shared Function IsOperandEnd(n As Node) As Boolean
            Select Case n.Kind
                Case NodeKind.Group, NodeKind.Name, NodeKind.Fn, NodeKind.CaseN
                    Return True
                Case NodeKind.Leaf
                    Select Case n.Tok.Kind
                        Case TokKind.Str, TokKind.Num, TokKind.Var, TokKind.Bin : Return True
                        Case TokKind.Word : Return n.Tok.IsWord("NULL")
                    End Select
            End Select
            Return False
        End Function

        Private Shared Function IsArith(n As Node) As Boolean
            If n.Kind <> NodeKind.Leaf OrElse n.Tok.Kind <> TokKind.Op Then Return False
            Dim t = n.Tok.Text
            Return t = "+" OrElse t = "-" OrElse t = "*" OrElse t = "/" OrElse t = "%"
        End Function

        Private Shared Function IsOperandStart(nodes As List(Of Node), i As Integer) As Boolean
            Dim n = nodes(i)
            If IsOperandEnd(n) Then Return True
            If (n.IsOp("-") OrElse n.IsOp("+") OrElse n.IsOp("~")) AndAlso i + 1 < nodes.Count Then
                Return i = 0 OrElse Not IsOperandEnd(nodes(i - 1))
            End If
            Return False
        End Function

        ' one operand with its unary signs; advances i
        Private Function Operand(nodes As List(Of Node), ByRef i As Integer, ByRef kind As Char) As String
            Dim prefix = ""
            While i < nodes.Count AndAlso (nodes(i).IsOp("-") OrElse nodes(i).IsOp("+") OrElse nodes(i).IsOp("~"))
                prefix &= nodes(i).Tok.Text
                i += 1
            End While
            If i >= nodes.Count Then Throw SyntaxError(Nothing)
            Dim n = nodes(i)
            kind = "?"c
            If n.Kind = NodeKind.Leaf Then
                If n.Tok.Kind = TokKind.Num Then kind = "n"c
                If n.Tok.Kind = TokKind.Str Then kind = "s"c
            End If
            Dim t = One(nodes, i)
            i += 1
            Return prefix & t
        End Function

        ' operand (op operand)* with T-SQL '+' (string concatenation or addition)
        Private Function Run(nodes As List(Of Node), ByRef i As Integer) As String
            Dim k As Char
            Dim acc = Operand(nodes, i, k)
            ' additive level: fold terms
            Dim terms As New List(Of String) : Dim kinds As New List(Of Char) : Dim ops As New List(Of String)
            terms.Add(acc) : kinds.Add(k)
            While i < nodes.Count AndAlso IsArith(nodes(i)) AndAlso i + 1 < nodes.Count
                Dim op = nodes(i).Tok.Text
                i += 1
                Dim rk As Char
                Dim rhs = Operand(nodes, i, rk)
                If op = "/" Then
                    terms(terms.Count - 1) = "t_div(" & terms(terms.Count - 1) & ", " & rhs & ")"
                    kinds(kinds.Count - 1) = "?"c
                ElseIf op = "*" OrElse op = "%" Then
                    terms(terms.Count - 1) = terms(terms.Count - 1) & " " & op & " " & rhs
                    kinds(kinds.Count - 1) = "?"c
                Else
                    ops.Add(op) : terms.Add(rhs) : kinds.Add(rk)
                End If
            End While
            Dim result = terms(0)
            Dim rkind = kinds(0)
            For t = 1 To terms.Count - 1
                If ops(t - 1) = "-" Then
                    result = result & " - " & terms(t) : rkind = "?"c
                ElseIf rkind = "n"c AndAlso kinds(t) = "n"c Then
                    result = result & " + " & terms(t)
                ElseIf rkind = "s"c AndAlso kinds(t) = "s"c Then
                    result = result & " || " & terms(t)
                Else
                    result = "t_add(" & result & ", " & terms(t) & ")" : rkind = "?"c
                End If
            Next
            Return result
        End Function

        ' one node (not an arithmetic run)
        Private Function One(nodes As List(Of Node), i As Integer) As String
            Dim n = nodes(i)
            Select Case n.Kind
                Case NodeKind.Raw
                    Return n.RawText
                Case NodeKind.Group
                    Return "(" & Seq(n.Children) & ")"
                Case NodeKind.CaseN
                    Return "CASE " & Seq(n.Children) & " END"
                Case NodeKind.Name
                    If n.Parts.Count = 1 AndAlso n.Parts(0).StartsWith("#") Then Return Q(n.Parts(0))
                    Return NameText(n.Parts)
                Case NodeKind.Fn
                    Return FnCall(n, nodes, i)
            End Select
            Dim t = n.Tok
            Select Case t.Kind
                Case TokKind.Str : Return Lit(t.Value)
                Case TokKind.Num : Return t.Value
                Case TokKind.Bin : Return "X'" & If(t.Value.Length Mod 2 = 1, "0", "") & t.Value & "'"
                Case TokKind.Var
                    Dim sv = SubstFor(t.Value)
                    If sv IsNot Nothing Then Return sv
                    Return _host.BindVar(t.Value)
                Case TokKind.Semi : Return ""
                Case TokKind.Comma : Return ","
                Case TokKind.Dot : Return "."
                Case TokKind.Op
                    If t.Text = "!<" Then Return ">="
                    If t.Text = "!>" Then Return "<="
                    Return t.Text
                Case TokKind.Word
                    If t.IsWord("CURRENT_TIMESTAMP") Then Return GetDateSql
                    Return t.Value.ToUpperInvariant()
                Case TokKind.QIdent
                    Return Q(t.Value)
            End Select
            Return t.Text
        End Function

        Public Const GetDateSql As String = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')"

        Private Function ArgList(n As Node) As List(Of String)
            Dim r As New List(Of String)
            If n.Args.Children.Count = 0 Then Return r
            For Each a In SplitCommas(n.Args.Children)
                r.Add(Seq(a))
            Next
            Return r
        End Function

        ' type written as a name or name(n[,m]) node
        Private Shared Function TypeText(nodes As List(Of Node)) As String
            If nodes.Count = 0 Then Throw SyntaxError(Nothing)
            Dim t = nodes(0)
            Dim s = If(t.Kind = NodeKind.Leaf, t.Tok.Value, t.LastPart).ToLowerInvariant()
            If t.Kind = NodeKind.Fn Then
                Dim a = String.Join(",", t.Args.Children.Where(Function(x) Not x.IsComma).Select(Function(x) If(x.Kind = NodeKind.Leaf, x.Tok.Value, x.LastPart)))
                s &= "(" & a.ToLowerInvariant() & ")"
            ElseIf nodes.Count > 1 AndAlso nodes(1).Kind = NodeKind.Group Then
                s &= "(" & String.Join(",", nodes(1).Children.Where(Function(x) Not x.IsComma).Select(Function(x) If(x.Kind = NodeKind.Leaf, x.Tok.Value, x.LastPart))).ToLowerInvariant() & ")"
            End If
            Return s
        End Function

        Private Function FnCall(n As Node, nodes As List(Of Node), i As Integer) As String
            Dim fname = n.LastPart
            If n.Parts.Count > 1 Then
                Dim db As String = Nothing, name As String = Nothing
                SplitObjectName(n.Parts, db, name)
                Dim kind = _host.ObjectKind(db, name)
                If kind = "IF" Then
                    Dim pnames As List(Of String) = Nothing
                    Dim body = _host.InlineFunction(db, name, pnames)
                    Dim args = ArgList(n)
                    Dim map As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
                    For k = 0 To pnames.Count - 1
                        map(pnames(k)) = "(" & If(k < args.Count, args(k), "NULL") & ")"
                    Next
                    _subst.Add(map)
                    Dim inner As String
                    Try
                        inner = New Translator(_host).WithSubst(_subst).Statement(body)
                    Finally
                        _subst.RemoveAt(_subst.Count - 1)
                    End Try
                    Dim hasAlias = i + 1 < nodes.Count AndAlso (nodes(i + 1).IsWord("AS") OrElse (nodes(i + 1).Kind = NodeKind.Name AndAlso nodes(i + 1).Parts.Count = 1))
                    Return "(" & inner & ")" & If(hasAlias, "", " AS " & Q(name))
                End If
                Dim sb As New StringBuilder("t_udf(" & Lit(If(db <> "", db & ".", "") & name))
                For Each a In ArgList(n)
                    sb.Append(", ").Append(a)
                Next
                Return sb.Append(")").ToString()
            End If
            Dim up = fname.ToUpperInvariant()
            Select Case up
                Case "CAST"
                    Dim ch = n.Args.Children
                    Dim asAt = ch.FindLastIndex(Function(x) x.IsWord("AS"))
                    If asAt < 0 Then Throw SyntaxError(n.Tok)
                    Dim ty = TypeText(ch.GetRange(asAt + 1, ch.Count - asAt - 1))
                    Return "t_cast(" & Seq(ch.GetRange(0, asAt)) & ", " & Lit(ty) & ")"
                Case "CONVERT"
                    Dim parts = SplitCommas(n.Args.Children)
                    If parts.Count < 2 Then Throw SyntaxError(n.Tok)
                    Dim ty = TypeText(parts(0))
                    Return "t_convert(" & Seq(parts(1)) & ", " & Lit(ty) & ", " & If(parts.Count > 2, Seq(parts(2)), "NULL") & ")"
                Case "DATEADD", "DATEDIFF", "DATEPART", "DATENAME"
                    Dim parts = SplitCommas(n.Args.Children)
                    Dim part = If(parts(0)(0).Kind = NodeKind.Leaf, parts(0)(0).Tok.Value, parts(0)(0).LastPart)
                    Dim rest = parts.Skip(1).Select(Function(p) Seq(p))
                    Return "t_" & up.ToLowerInvariant() & "(" & Lit(part.ToLowerInvariant()) & ", " & String.Join(", ", rest) & ")"
                ' SYSDATETIME gives the same millisecond-precision local time text as GETDATE
                ' here, unlike SQL Server, where SYSDATETIME returns a datetime2 with finer
                ' precision than GETDATE's datetime.
                Case "GETDATE", "SYSDATETIME"
                    Return GetDateSql
                Case "GETUTCDATE"
                    Return "strftime('%Y-%m-%d %H:%M:%f','now')"
                Case "ISNULL"
                    Return "ifnull(" & String.Join(", ", ArgList(n)) & ")"
                Case "LEN", "LEFT", "RIGHT", "SUBSTRING", "CHARINDEX", "ROUND", "STR", "SPACE", "REPLICATE", "REVERSE",
                     "ISNUMERIC", "YEAR", "MONTH", "DAY", "NEWID", "CONCAT", "OBJECT_ID", "FLOOR", "CEILING", "POWER",
                     "SQUARE", "SIGN", "ISDATE", "DB_ID"
                    Return "t_" & up.ToLowerInvariant() & "(" & String.Join(", ", ArgList(n)) & ")"
                Case "DB_NAME"
                    ' DB_NAME ignores any database id argument here and always gives the current
                    ' database name, unlike SQL Server, where DB_NAME(id) returns the name of the
                    ' database with that id.
                    Return Lit(_host.CurrentDb)
                Case "SCOPE_IDENTITY", "ERROR_MESSAGE", "ERROR_NUMBER", "ERROR_SEVERITY", "ERROR_STATE", "ERROR_LINE", "ERROR_PROCEDURE", "IDENT_CURRENT"
                    ' IDENT_CURRENT's table-name argument is dropped here, and the value comes
                    ' from a single session variable, unlike SQL Server, which returns the last
                    ' identity value generated for the named table in any session.
                    Return _host.BindVar("@@" & up)
                Case "COUNT_BIG"
                    Return "count(" & Seq(n.Args.Children) & ")"
                Case "SUSER_SNAME", "USER_NAME", "SUSER_NAME", "HOST_NAME", "APP_NAME"
                    ' These login and host functions always give the fixed string 'sa' in this
                    ' stub and ignore any argument, unlike SQL Server, which returns the actual
                    ' login, user, host or application name of the session.
                    Return "'sa'"
            End Select
            Return fname & "(" & Seq(n.Args.Children) & ")"
        End Function

        Private Function WithSubst(s As List(Of Dictionary(Of String, String))) As Translator
            _subst.AddRange(s)
            Return Me
        End Function

        ' inlined function arguments win over session variables
        Public Function SubstFor(name As String) As String
            For k = _subst.Count - 1 To 0 Step -1
                Dim v As String = Nothing
                If _subst(k).TryGetValue(name, v) Then Return v
            Next
            Return Nothing
        End Function

    End Class

End Namespace
