' Stand-in for Microsoft SQL Server: CREATE/ALTER/DROP of tables, keys, views, procedures and functions.
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports Mono.Data.Sqlite

Namespace SqlServer

    Partial Friend Class Session

        Private Class ForeignKey
            Public Name As String
            Public Cols As New List(Of String)
            Public RefTable As String
            Public RefCols As New List(Of String)
            Public OnDelete As String = ""
            Public OnUpdate As String = ""
        End Class

        Private Class KeyDef
            Public Name As String
            Public Kind As String   ' PK, UQ
            Public Cols As New List(Of String)
        End Class

        Private Sub ExecCreate(s As CreateStmt, f As Frame)
            Select Case s.ObjType
                Case "TABLE"
                    If s.IsAlter Then AlterTable(s.Toks, f) Else CreateTable(s.Toks, f)
                Case "INDEX" : CreateIndex(s.Toks)
                Case "DATABASE"
                    Dim name = s.Toks(2).Value
                    CreateDatabase(name)
                Case "VIEW" : CreateView(s)
                Case "PROCEDURE", "FUNCTION"
                    Dim r = ParseRoutine(s.Text)
                    Dim name = r.Name
                    Dim def As String = Nothing
                    Dim existing = LookupObject("", name, def)
                    If existing IsNot Nothing AndAlso Not s.IsAlter AndAlso Not s.Toks(1).IsWord("OR") Then
                        Throw New TSqlException(2714, "There is already an object named '" & name & "' in the database.")
                    End If
                    Dim text = s.Text.TrimEnd()
                    Scalar("INSERT OR REPLACE INTO __objects(name, type, tbl, def) VALUES (@a0, @a1, NULL, @a2)", name, r.Kind, text)
                Case "TRIGGER"
                    ' CREATE TRIGGER always fails here with error 40000, whereas SQL Server
                    ' creates the trigger.
                    Throw New TSqlException(40000, "CREATE TRIGGER is not supported by this server.")
            End Select
        End Sub

        Private Sub CreateView(s As CreateStmt)
            Dim toks = s.Toks
            Dim i = 1
            If toks(i).IsWord("OR") Then i += 2
            i += 1 ' VIEW
            Dim parts As New List(Of String)
            While i < toks.Count AndAlso (toks(i).Kind = TokKind.Word OrElse toks(i).Kind = TokKind.QIdent OrElse toks(i).Kind = TokKind.Dot) AndAlso Not toks(i).IsWord("AS") AndAlso Not toks(i).IsWord("WITH")
                If toks(i).Kind <> TokKind.Dot Then parts.Add(toks(i).Value)
                i += 1
            End While
            Dim name = parts(parts.Count - 1)
            Dim colList = ""
            If toks(i).Kind = TokKind.LParen Then
                Dim cols As New List(Of String)
                i += 1
                While toks(i).Kind <> TokKind.RParen
                    If toks(i).Kind <> TokKind.Comma Then cols.Add(Translator.Q(toks(i).Value))
                    i += 1
                End While
                i += 1
                colList = "(" & String.Join(", ", cols) & ")"
            End If
            While Not toks(i).IsWord("AS") : i += 1 : End While
            i += 1
            Dim body = toks.Skip(i).ToList()
            While body.Count > 0 AndAlso body(body.Count - 1).Kind = TokKind.Semi : body.RemoveAt(body.Count - 1) : End While
            Dim h As New StmtHost(Me, New Frame)
            Dim sql = New Translator(h).Statement(body)
            If h.Params.Count > 0 Then Throw New TSqlException(4104, "Views cannot use variables.")
            If s.IsAlter OrElse s.Toks(1).IsWord("OR") Then Raw("DROP VIEW IF EXISTS " & Translator.Q(name))
            Try
                Raw("CREATE VIEW " & Translator.Q(name) & colList & " AS " & sql)
            Catch ex As SqliteException
                Throw MapError(ex, "CREATE")
            End Try
            ' as SQL Server, refuse a view whose tables or columns do not exist (yet)
            Try
                Raw("SELECT * FROM " & Translator.Q(name) & " LIMIT 0")
            Catch ex As SqliteException
                Raw("DROP VIEW " & Translator.Q(name))
                Throw MapError(ex, "CREATE")
            End Try
            Scalar("INSERT OR REPLACE INTO __objects(name, type, tbl, def) VALUES (@a0, 'V', NULL, @a1)", name, s.Text.TrimEnd())
        End Sub

        Private Sub ExecDrop(s As DropStmt)
            For Each parts In s.Names
                Dim name = parts(parts.Count - 1)
                Dim db = If(parts.Count >= 3, parts(parts.Count - 3), "")
                Dim prefix = DbPrefix(db)
                Dim def As String = Nothing
                Select Case s.ObjType
                    Case "TABLE"
                        Dim isTemp = name.StartsWith("#")
                        Dim exists = Scalar("SELECT count(*) FROM " & If(isTemp, "temp.", prefix) & "sqlite_master WHERE type='table' AND name = @a0 COLLATE NOCASE", name)
                        If CLng(exists) = 0 Then
                            If s.IfExists Then Continue For
                            Throw New TSqlException(3701, "Cannot drop the table '" & name & "', because it does not exist or you do not have permission.")
                        End If
                        Dim refBy = Scalar("SELECT name FROM " & prefix & "__objects WHERE type = 'F' AND def LIKE @a0 AND tbl <> @a1", name & "|%", name)
                        If refBy IsNot Nothing Then Throw New TSqlException(3726, "Could not drop object '" & name & "' because it is referenced by a FOREIGN KEY constraint.")
                        ' triggers of this table's foreign keys that sit on the referenced tables
                        Using cmd = Conn.CreateCommand()
                            cmd.CommandText = "SELECT name FROM " & prefix & "__objects WHERE type = 'F' AND tbl = @t"
                            cmd.Parameters.Add(New SqliteParameter("@t", name))
                            Dim fks As New List(Of String)
                            Using r = cmd.ExecuteReader()
                                While r.Read() : fks.Add(r.GetString(0)) : End While
                            End Using
                            For Each fk In fks
                                For Each suffix In {"_d", "_pu", "_dc"}
                                    Raw("DROP TRIGGER IF EXISTS " & prefix & Translator.Q("__fk_" & fk & suffix))
                                Next
                            Next
                        End Using
                        Raw("DROP TABLE " & If(isTemp, "temp.", prefix) & Translator.Q(name))
                        If Not isTemp Then Scalar("DELETE FROM " & prefix & "__objects WHERE tbl = @a0", name)
                        ForgetTable(name)
                    Case "VIEW"
                        If LookupObject(db, name, def) <> "V" Then
                            If s.IfExists Then Continue For
                            Throw New TSqlException(3701, "Cannot drop the view '" & name & "', because it does not exist or you do not have permission.")
                        End If
                        Raw("DROP VIEW IF EXISTS " & prefix & Translator.Q(name))
                        Scalar("DELETE FROM " & prefix & "__objects WHERE name = @a0", name)
                    Case "PROCEDURE", "FUNCTION"
                        Dim k = LookupObject(db, name, def)
                        If k Is Nothing OrElse (s.ObjType = "PROCEDURE") <> (k = "P") Then
                            If s.IfExists Then Continue For
                            Throw New TSqlException(3701, "Cannot drop the " & s.ObjType.ToLowerInvariant() & " '" & name & "', because it does not exist or you do not have permission.")
                        End If
                        Scalar("DELETE FROM " & prefix & "__objects WHERE name = @a0", name)
                    Case "INDEX"
                        Dim idx = If(parts.Count >= 2, parts(parts.Count - 2) & "." & name, name)
                        Raw("DROP INDEX IF EXISTS " & prefix & Translator.Q(idx))
                        Scalar("DELETE FROM " & prefix & "__objects WHERE name = @a0 AND type = 'UX'", name)
                    Case "DATABASE"
                        Dim file = DbFile(name)
                        If file Is Nothing Then
                            If s.IfExists Then Continue For
                            Throw New TSqlException(3701, "Cannot drop the database '" & name & "', because it does not exist or you do not have permission.")
                        End If
                        If name.Equals(CurrentDb, StringComparison.OrdinalIgnoreCase) Then Throw New TSqlException(3702, "Cannot drop database """ & name & """ because it is currently in use.")
                        If _attached.ContainsKey(name) Then Raw("DETACH DATABASE " & Translator.Q(_attached(name))) : _attached.Remove(name)
                        SqliteConnection.ClearAllPools()
                        IO.File.Delete(file)
                        For Each side In {"-wal", "-shm"}
                            If IO.File.Exists(file & side) Then IO.File.Delete(file & side)
                        Next
                    Case Else
                        Throw New TSqlException(102, "Incorrect syntax near '" & s.ObjType & "'.")
                End Select
            Next
        End Sub

        ' ---------------------------------------------------------------- tables

        Private Shared Function ColName(t As Token) As String
            Return t.Value
        End Function

        ' name list inside ( ... ) starting at i; i ends after the ')'
        Private Shared Function ColumnList(toks As List(Of Token), ByRef i As Integer) As List(Of String)
            Dim r As New List(Of String)
            If toks(i).Kind <> TokKind.LParen Then Throw Translator.SyntaxError(toks(i))
            i += 1
            While toks(i).Kind <> TokKind.RParen
                If toks(i).Kind = TokKind.Word AndAlso Not toks(i).IsWord("ASC") AndAlso Not toks(i).IsWord("DESC") OrElse toks(i).Kind = TokKind.QIdent Then r.Add(toks(i).Value)
                i += 1
            End While
            i += 1
            Return r
        End Function

        Private Shared Function SplitTop(toks As List(Of Token)) As List(Of List(Of Token))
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
            If cur.Count > 0 Then r.Add(cur)
            Return r
        End Function

        ' tokens of a parenthesised group starting at i (without the parentheses); i ends after it
        Private Shared Function Group(toks As List(Of Token), ByRef i As Integer) As List(Of Token)
            Dim depth = 0
            Dim r As New List(Of Token)
            Dim start = i
            While i < toks.Count
                If toks(i).Kind = TokKind.LParen Then depth += 1
                If toks(i).Kind = TokKind.RParen Then depth -= 1
                i += 1
                If depth = 0 Then Exit While
            End While
            Return toks.GetRange(start + 1, i - start - 2)
        End Function

        Private Shared ReadOnly ConstraintWords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "NULL", "NOT", "CONSTRAINT", "DEFAULT", "PRIMARY", "UNIQUE", "FOREIGN", "REFERENCES", "CHECK", "IDENTITY", "COLLATE", "ROWGUIDCOL", "SPARSE"}

        ' default expression tokens: one group, or tokens up to the next constraint word
        Private Shared Function DefaultExpr(toks As List(Of Token), ByRef i As Integer) As List(Of Token)
            Dim r As New List(Of Token)
            Dim depth = 0
            While i < toks.Count
                Dim t = toks(i)
                If depth = 0 AndAlso t.Kind = TokKind.Word AndAlso ConstraintWords.Contains(t.Value) AndAlso r.Count > 0 AndAlso Not (t.IsWord("NULL") AndAlso r.Count = 0) Then Exit While
                If t.Kind = TokKind.LParen Then depth += 1
                If t.Kind = TokKind.RParen Then depth -= 1
                r.Add(t)
                i += 1
                If depth = 0 AndAlso r.Count > 0 AndAlso Not (i < toks.Count AndAlso (toks(i).Kind = TokKind.LParen OrElse toks(i).Kind = TokKind.Op OrElse toks(i).Kind = TokKind.Dot OrElse (r(r.Count - 1).Kind = TokKind.Op))) Then Exit While
            End While
            Return r
        End Function

        Private Function ExprSql(toks As List(Of Token)) As String
            Dim h As New StmtHost(Me, New Frame)
            Return New Translator(h).Expr(toks)
        End Function

        Public Sub CreateTable(toks As List(Of Token), f As Frame)
            Dim i = 2
            Dim parts As New List(Of String)
            While toks(i).Kind <> TokKind.LParen
                If toks(i).Kind <> TokKind.Dot Then parts.Add(toks(i).Value)
                If toks(i).Kind = TokKind.Dot AndAlso (parts.Count = 0 OrElse toks(i - 1).Kind = TokKind.Dot) Then parts.Add("")
                i += 1
            End While
            Dim table = parts(parts.Count - 1)
            Dim db = If(parts.Count >= 3, parts(parts.Count - 3), "")
            Dim isTemp = table.StartsWith("#")
            Dim prefix = If(isTemp, "temp.", DbPrefix(db))
            Dim dbDisplay = DbName(db)
            Dim elements = SplitTop(Group(toks, i))
            Dim cols As New List(Of String)
            Dim keys As New List(Of KeyDef)
            Dim fks As New List(Of ForeignKey)
            Dim checks As New List(Of String)
            Dim identityCol As String = Nothing
            Dim identitySeed As Long = 1
            Dim colDefs As New List(Of String())    ' name, decl, rest
            For Each el In elements
                If el.Count = 0 Then Continue For
                Dim j = 0
                Dim cname As String = Nothing
                If el(0).IsWord("CONSTRAINT") Then cname = el(1).Value : j = 2
                If el(j).IsWord("PRIMARY") OrElse el(j).IsWord("UNIQUE") OrElse el(j).IsWord("FOREIGN") OrElse el(j).IsWord("CHECK") Then
                    TableConstraint(el, j, cname, table, keys, fks, checks)
                    Continue For
                End If
                ' column
                Dim col = el(0).Value
                j = 1
                If el.Count > 1 AndAlso el(1).IsWord("AS") Then
                    Dim e = el.Skip(2).TakeWhile(Function(t) Not t.IsWord("PERSISTED")).ToList()
                    ' PERSISTED is dropped and the computed column is always VIRTUAL, worked out
                    ' on each read, whereas SQL Server stores a persisted computed column's values
                    ' in the table.
                    colDefs.Add({col, "", "GENERATED ALWAYS AS (" & ExprSql(e) & ") VIRTUAL"})
                    Continue For
                End If
                Dim tn = el(j).Value.ToLowerInvariant()
                j += 1
                If j < el.Count AndAlso el(j).Kind = TokKind.Dot Then tn = el(j + 1).Value.ToLowerInvariant() : j += 2
                If j < el.Count AndAlso el(j).Kind = TokKind.LParen Then
                    Dim g = Group(el, j)
                    tn &= "(" & String.Join("", g.Select(Function(x) x.Text)).ToLowerInvariant() & ")"
                End If
                Dim rest As New StringBuilder()
                Dim isIdentity = False
                While j < el.Count
                    Dim t = el(j)
                    Dim ccname As String = Nothing
                    If t.IsWord("CONSTRAINT") Then ccname = el(j + 1).Value : j += 2 : t = el(j)
                    If t.IsWord("IDENTITY") Then
                        isIdentity = True
                        j += 1
                        If j < el.Count AndAlso el(j).Kind = TokKind.LParen Then
                            Dim g = Group(el, j)
                            Dim seed = ToNumber(g(0).Value)
                            ' Only the seed of IDENTITY(seed, increment) is read and the increment
                            ' is ignored. New values therefore always step by 1 through SQLite's
                            ' AUTOINCREMENT, unlike SQL Server, which steps by the given
                            ' increment.
                            If seed IsNot Nothing Then identitySeed = CLng(seed)
                        End If
                    ElseIf t.IsWord("NOT") AndAlso j + 1 < el.Count AndAlso el(j + 1).IsWord("NULL") Then
                        rest.Append(" NOT NULL") : j += 2
                    ElseIf t.IsWord("NOT") AndAlso j + 2 < el.Count AndAlso el(j + 1).IsWord("FOR") Then
                        j += 3
                    ElseIf t.IsWord("NULL") Then
                        j += 1
                    ElseIf t.IsWord("DEFAULT") Then
                        j += 1
                        Dim e = DefaultExpr(el, j)
                        rest.Append(" DEFAULT (" & ExprSql(e) & ")")
                    ElseIf t.IsWord("PRIMARY") OrElse t.IsWord("UNIQUE") Then
                        Dim k As New KeyDef With {.Name = If(ccname, If(t.IsWord("PRIMARY"), "PK__", "UQ__") & table & "__" & col), .Kind = If(t.IsWord("PRIMARY"), "PK", "UQ")}
                        k.Cols.Add(col)
                        keys.Add(k)
                        j += If(t.IsWord("PRIMARY"), 2, 1)
                        While j < el.Count AndAlso (el(j).IsWord("CLUSTERED") OrElse el(j).IsWord("NONCLUSTERED")) : j += 1 : End While
                    ElseIf t.IsWord("FOREIGN") OrElse t.IsWord("REFERENCES") Then
                        If t.IsWord("FOREIGN") Then j += 2
                        j += 1
                        Dim fk As New ForeignKey With {.Name = ccname}
                        fk.Cols.Add(col)
                        ReadReferences(el, j, fk)
                        fks.Add(fk)
                    ElseIf t.IsWord("CHECK") Then
                        j += 1
                        Dim g = Group(el, j)
                        checks.Add("CONSTRAINT " & Translator.Q(If(ccname, "CK__" & table & "__" & col)) & " CHECK (" & ExprSql(g) & ")")
                    ElseIf t.IsWord("COLLATE") Then
                        ' A column-level COLLATE clause and its collation name are skipped, so the
                        ' named collation is never applied, unlike SQL Server, which gives the
                        ' column that collation.
                        j += 2
                    Else
                        j += 1
                    End If
                End While
                If isIdentity Then
                    identityCol = col
                    ' The identity column is always made INTEGER PRIMARY KEY AUTOINCREMENT,
                    ' whatever type was declared for it. SQL Server keeps the declared type, such
                    ' as bigint or decimal(p,0).
                    colDefs.Add({col, "INTEGER", "PRIMARY KEY AUTOINCREMENT" & rest.ToString()})
                Else
                    Dim bn As String = Nothing, a, b As Integer
                    SplitType(tn, bn, a, b)
                    If TypeClass(bn) = "s"c Then rest.Insert(0, " COLLATE NOCASE")
                    colDefs.Add({col, tn.Replace("(max)", ""), rest.ToString()})
                End If
            Next
            ' the identity column is SQLite's rowid; another primary key becomes a unique key
            Dim defs As New List(Of String)
            For Each c In colDefs
                defs.Add(Translator.Q(c(0)) & If(c(1) <> "", " " & c(1), "") & If(c(2) <> "", " " & c(2).Trim(), ""))
            Next
            Dim identityKey As KeyDef = Nothing
            For Each k In keys
                If identityCol IsNot Nothing AndAlso k.Kind = "PK" AndAlso k.Cols.Count = 1 AndAlso k.Cols(0).Equals(identityCol, StringComparison.OrdinalIgnoreCase) Then
                    identityKey = k
                    Continue For
                End If
                ' When the table has an identity column, any other PRIMARY KEY becomes a SQLite
                ' UNIQUE constraint. That constraint lets the key columns hold NULLs, which a SQL
                ' Server primary key never allows.
                defs.Add(If(k.Kind = "PK" AndAlso identityCol Is Nothing, "PRIMARY KEY", "UNIQUE") & " (" & String.Join(", ", k.Cols.Select(Function(c) Translator.Q(c))) & ")")
            Next
            defs.AddRange(checks)
            Dim sql = "CREATE " & If(isTemp, "TEMP ", "") & "TABLE " & If(isTemp, "", prefix) & Translator.Q(table) & " (" & String.Join(", ", defs) & ")"
            Try
                Raw(sql)
            Catch ex As SqliteException
                Throw MapError(ex, "CREATE")
            End Try
            ForgetTable(table)
            If identityCol IsNot Nothing AndAlso identitySeed <> 1 Then
                Raw("INSERT INTO " & prefix & "sqlite_sequence(name, seq) VALUES (" & Translator.Lit(table) & ", " & (identitySeed - 1) & ")")
            End If
            If isTemp Then Return
            If identityCol IsNot Nothing AndAlso identityKey Is Nothing AndAlso Not keys.Any(Function(k) k.Kind = "PK") Then
                identityKey = New KeyDef With {.Name = "PK__" & table, .Kind = "PK"}
                identityKey.Cols.Add(identityCol)
            End If
            If identityKey IsNot Nothing Then RegisterKey(prefix, table, identityKey)
            For Each k In keys
                If k IsNot identityKey Then RegisterKey(prefix, table, k)
            Next
            Dim n = 0
            For Each fk In fks
                n += 1
                If fk.Name Is Nothing Then fk.Name = "FK__" & table & "__" & fk.RefTable & "__" & n
                AddForeignKey(prefix, dbDisplay, table, fk)
            Next
        End Sub

        Private Sub RegisterKey(prefix As String, table As String, k As KeyDef)
            Scalar("INSERT OR REPLACE INTO " & prefix & "__objects(name, type, tbl, def) VALUES (@a0, @a1, @a2, @a3)", k.Name, k.Kind, table, String.Join(",", k.Cols))
        End Sub

        Private Sub TableConstraint(el As List(Of Token), j As Integer, cname As String, table As String, keys As List(Of KeyDef), fks As List(Of ForeignKey), checks As List(Of String))
            Dim t = el(j)
            If t.IsWord("PRIMARY") OrElse t.IsWord("UNIQUE") Then
                Dim k As New KeyDef With {.Kind = If(t.IsWord("PRIMARY"), "PK", "UQ")}
                j += If(t.IsWord("PRIMARY"), 2, 1)
                While el(j).IsWord("CLUSTERED") OrElse el(j).IsWord("NONCLUSTERED") : j += 1 : End While
                k.Cols = ColumnList(el, j)
                k.Name = If(cname, If(k.Kind = "PK", "PK__", "UQ__") & table & If(k.Kind = "UQ", "__" & String.Join("_", k.Cols), ""))
                keys.Add(k)
            ElseIf t.IsWord("FOREIGN") Then
                j += 2
                Dim fk As New ForeignKey With {.Name = cname}
                fk.Cols = ColumnList(el, j)
                If Not el(j).IsWord("REFERENCES") Then Throw Translator.SyntaxError(el(j))
                j += 1
                ReadReferences(el, j, fk)
                fks.Add(fk)
            ElseIf t.IsWord("CHECK") Then
                j += 1
                If el(j).IsWord("NOT") Then j += 3
                Dim g = Group(el, j)
                checks.Add("CONSTRAINT " & Translator.Q(If(cname, "CK__" & table & "__" & checks.Count + 1)) & " CHECK (" & ExprSql(g) & ")")
            End If
        End Sub

        Private Shared Sub ReadReferences(el As List(Of Token), ByRef j As Integer, fk As ForeignKey)
            Dim parts As New List(Of String)
            While j < el.Count AndAlso (el(j).Kind = TokKind.Word OrElse el(j).Kind = TokKind.QIdent OrElse el(j).Kind = TokKind.Dot) AndAlso Not el(j).IsWord("ON") AndAlso Not el(j).IsWord("NOT")
                If el(j).Kind <> TokKind.Dot Then parts.Add(el(j).Value)
                j += 1
            End While
            fk.RefTable = parts(parts.Count - 1)
            If j < el.Count AndAlso el(j).Kind = TokKind.LParen Then fk.RefCols = ColumnList(el, j)
            While j < el.Count
                If el(j).IsWord("ON") AndAlso j + 1 < el.Count Then
                    Dim isDelete = el(j + 1).IsWord("DELETE")
                    j += 2
                    Dim action = ""
                    While j < el.Count AndAlso Not el(j).IsWord("ON") AndAlso Not el(j).IsWord("NOT")
                        action &= el(j).Value.ToUpperInvariant() & " "
                        j += 1
                    End While
                    If isDelete Then fk.OnDelete = action.Trim() Else fk.OnUpdate = action.Trim()
                Else
                    j += 1
                End If
            End While
        End Sub

        ' foreign keys are kept by triggers, so that errors can name the constraint as SQL Server does
        Private Sub AddForeignKey(prefix As String, dbDisplay As String, table As String, fk As ForeignKey)
            Dim parentExists = Scalar("SELECT count(*) FROM " & prefix & "sqlite_master WHERE type='table' AND name = @a0 COLLATE NOCASE", fk.RefTable)
            If CLng(parentExists) = 0 Then Throw New TSqlException(1767, "Foreign key '" & fk.Name & "' references invalid table '" & fk.RefTable & "'.")
            If fk.RefCols.Count = 0 Then
                Dim pk = Scalar("SELECT def FROM " & prefix & "__objects WHERE tbl = @a0 AND type = 'PK'", fk.RefTable)
                If pk Is Nothing Then Throw New TSqlException(1773, "Foreign key '" & fk.Name & "' has implicit reference to object '" & fk.RefTable & "' which does not have a primary key defined on it.")
                fk.RefCols = CStr(pk).Split(","c).ToList()
            End If
            If fk.RefCols.Count <> fk.Cols.Count Then Throw New TSqlException(8139, "Number of referencing columns in foreign key differs from number of referenced columns, table '" & table & "'.")
            Dim q As Func(Of String, String) = AddressOf Translator.Q
            Dim childMatch = String.Join(" AND ", Enumerable.Range(0, fk.Cols.Count).Select(Function(k) q(fk.RefCols(k)) & " = NEW." & q(fk.Cols(k))))
            Dim notNull = String.Join(" AND ", fk.Cols.Select(Function(c) "NEW." & q(c) & " IS NOT NULL"))
            Dim parentMatch = String.Join(" AND ", Enumerable.Range(0, fk.Cols.Count).Select(Function(k) q(fk.Cols(k)) & " = OLD." & q(fk.RefCols(k))))
            Dim msgParent = "'__547|{0}|FOREIGN KEY|" & fk.Name & "|" & dbDisplay & "|dbo." & fk.RefTable & "|" & fk.RefCols(0) & "'"
            Dim msgChild = "'__547|{0}|REFERENCE|" & fk.Name & "|" & dbDisplay & "|dbo." & table & "|" & fk.Cols(0) & "'"
            Dim trg = Function(suffix As String) prefix & q("__fk_" & fk.Name & suffix)
            Dim cond = "WHEN " & notNull & " AND NOT EXISTS (SELECT 1 FROM " & q(fk.RefTable) & " WHERE " & childMatch & ")"
            Raw("CREATE TRIGGER " & trg("_i") & " BEFORE INSERT ON " & q(table) & " FOR EACH ROW " & cond & " BEGIN SELECT RAISE(ABORT, " & String.Format(msgParent, "INSERT") & "); END")
            Raw("CREATE TRIGGER " & trg("_u") & " BEFORE UPDATE OF " & String.Join(", ", fk.Cols.Select(Function(c) q(c))) & " ON " & q(table) & " FOR EACH ROW " & cond & " BEGIN SELECT RAISE(ABORT, " & String.Format(msgParent, "UPDATE") & "); END")
            Dim childRows = "EXISTS (SELECT 1 FROM " & q(table) & " WHERE " & parentMatch & ")"
            Select Case fk.OnDelete
                Case "CASCADE"
                    Raw("CREATE TRIGGER " & trg("_dc") & " AFTER DELETE ON " & q(fk.RefTable) & " FOR EACH ROW BEGIN DELETE FROM " & q(table) & " WHERE " & parentMatch & "; END")
                Case "SET NULL"
                    Raw("CREATE TRIGGER " & trg("_dc") & " AFTER DELETE ON " & q(fk.RefTable) & " FOR EACH ROW BEGIN UPDATE " & q(table) & " SET " & String.Join(", ", fk.Cols.Select(Function(c) q(c) & " = NULL")) & " WHERE " & parentMatch & "; END")
                ' ON DELETE SET DEFAULT lands here too, so the parent delete is refused while
                ' child rows exist. SQL Server would instead set the child columns to their
                ' defaults.
                Case Else
                    Raw("CREATE TRIGGER " & trg("_d") & " BEFORE DELETE ON " & q(fk.RefTable) & " FOR EACH ROW WHEN " & childRows & " BEGIN SELECT RAISE(ABORT, " & String.Format(msgChild, "DELETE") & "); END")
            End Select
            Dim changed = String.Join(" OR ", fk.RefCols.Select(Function(c) "OLD." & q(c) & " IS NOT NEW." & q(c)))
            If fk.OnUpdate = "CASCADE" Then
                Dim sets = String.Join(", ", Enumerable.Range(0, fk.Cols.Count).Select(Function(k) q(fk.Cols(k)) & " = NEW." & q(fk.RefCols(k))))
                Raw("CREATE TRIGGER " & trg("_pu") & " AFTER UPDATE OF " & String.Join(", ", fk.RefCols.Select(Function(c) q(c))) & " ON " & q(fk.RefTable) & " FOR EACH ROW WHEN " & changed & " BEGIN UPDATE " & q(table) & " SET " & sets & " WHERE " & parentMatch & "; END")
            Else
                Raw("CREATE TRIGGER " & trg("_pu") & " BEFORE UPDATE OF " & String.Join(", ", fk.RefCols.Select(Function(c) q(c))) & " ON " & q(fk.RefTable) & " FOR EACH ROW WHEN (" & changed & ") AND " & childRows & " BEGIN SELECT RAISE(ABORT, " & String.Format(msgChild, "UPDATE") & "); END")
            End If
            Scalar("INSERT OR REPLACE INTO " & prefix & "__objects(name, type, tbl, def) VALUES (@a0, 'F', @a1, @a2)", fk.Name, table, fk.RefTable & "|" & String.Join(",", fk.Cols) & "|" & String.Join(",", fk.RefCols))
        End Sub

        ' ALTER TABLE t ADD ... / DROP ... / [WITH CHECK] ADD CONSTRAINT ... / CHECK CONSTRAINT ...
        Private Sub AlterTable(toks As List(Of Token), f As Frame)
            Dim i = 2
            Dim parts As New List(Of String)
            While i < toks.Count AndAlso (toks(i).Kind = TokKind.Word OrElse toks(i).Kind = TokKind.QIdent OrElse toks(i).Kind = TokKind.Dot) AndAlso
                Not (toks(i).IsWord("ADD") OrElse toks(i).IsWord("DROP") OrElse toks(i).IsWord("WITH") OrElse toks(i).IsWord("CHECK") OrElse toks(i).IsWord("NOCHECK") OrElse toks(i).IsWord("ALTER"))
                If toks(i).Kind <> TokKind.Dot Then parts.Add(toks(i).Value)
                If toks(i).Kind = TokKind.Dot AndAlso toks(i - 1).Kind = TokKind.Dot Then parts.Add("")
                i += 1
            End While
            Dim table = parts(parts.Count - 1)
            Dim db = If(parts.Count >= 3, parts(parts.Count - 3), "")
            Dim prefix = DbPrefix(db)
            ' The WITH CHECK or WITH NOCHECK option is skipped, so neither changes what happens to
            ' existing rows.
            If toks(i).IsWord("WITH") Then i += 2
            ' CHECK and NOCHECK CONSTRAINT return without doing anything, so constraint checking
            ' stays as it was. SQL Server turns checking of the named constraints off or on.
            If toks(i).IsWord("CHECK") OrElse toks(i).IsWord("NOCHECK") Then Return ' enabling/disabling constraints
            ' ALTER COLUMN returns without any change, while SQL Server changes the column's type
            ' or nullability.
            If toks(i).IsWord("ALTER") Then Return ' column type changes keep the SQLite column
            If toks(i).IsWord("DROP") Then
                i += 1
                If toks(i).IsWord("CONSTRAINT") Then
                    i += 1
                    Dim cname = toks(i).Value
                    Dim def As String = Nothing
                    Dim kind = LookupObject(db, cname, def)
                    If kind = "F" Then
                        For Each suffix In {"_i", "_u", "_d", "_dc", "_pu"}
                            Raw("DROP TRIGGER IF EXISTS " & prefix & Translator.Q("__fk_" & cname & suffix))
                        Next
                    ElseIf kind IsNot Nothing Then
                        Raw("DROP INDEX IF EXISTS " & prefix & Translator.Q(table & "." & cname))
                        Raw("DROP TRIGGER IF EXISTS " & prefix & Translator.Q("__ck_" & cname & "_i"))
                        Raw("DROP TRIGGER IF EXISTS " & prefix & Translator.Q("__ck_" & cname & "_u"))
                        Raw("DROP TRIGGER IF EXISTS " & prefix & Translator.Q("__df_" & cname))
                    End If
                    Scalar("DELETE FROM " & prefix & "__objects WHERE name = @a0", cname)
                Else
                    If toks(i).IsWord("COLUMN") Then i += 1
                    Raw("ALTER TABLE " & prefix & Translator.Q(table) & " DROP COLUMN " & Translator.Q(toks(i).Value))
                End If
                Return
            End If
            If Not toks(i).IsWord("ADD") Then Throw Translator.SyntaxError(toks(i))
            i += 1
            For Each el In SplitTop(toks.Skip(i).ToList())
                Dim j = 0
                Dim cname As String = Nothing
                If el(0).IsWord("CONSTRAINT") Then cname = el(1).Value : j = 2
                Dim t = el(j)
                If t.IsWord("PRIMARY") OrElse t.IsWord("UNIQUE") OrElse t.IsWord("FOREIGN") OrElse t.IsWord("CHECK") Then
                    Dim keys As New List(Of KeyDef), fks As New List(Of ForeignKey), checks As New List(Of String)
                    TableConstraint(el, j, cname, table, keys, fks, checks)
                    For Each k In keys
                        ' A primary key added by ALTER becomes only a unique index here, so its
                        ' columns may still hold NULLs. SQL Server refuses a primary key on
                        ' nullable columns.
                        Raw("CREATE UNIQUE INDEX " & prefix & Translator.Q(table & "." & k.Name) & " ON " & Translator.Q(table) & " (" & String.Join(", ", k.Cols.Select(Function(c) Translator.Q(c))) & ")")
                        RegisterKey(prefix, table, k)
                    Next
                    For Each fk In fks
                        If fk.Name Is Nothing Then fk.Name = "FK__" & table & "__" & fk.RefTable
                        AddForeignKey(prefix, DbName(db), table, fk)
                    Next
                    ' An added CHECK constraint is kept only by triggers on rows inserted or
                    ' updated later, and existing rows are never tested. SQL Server's default WITH
                    ' CHECK refuses the constraint when current rows already break it.
                    If checks.Count > 0 Then
                        Dim g = el.SkipWhile(Function(x) x.Kind <> TokKind.LParen).ToList()
                        Dim gi = 0
                        Dim cond = ExprSql(Group(g, gi))
                        Dim nm = If(cname, "CK__" & table)
                        For Each ev In {"INSERT", "UPDATE"}
                            Raw("CREATE TRIGGER " & prefix & Translator.Q("__ck_" & nm & "_" & ev.Substring(0, 1).ToLowerInvariant()) & " AFTER " & ev & " ON " & Translator.Q(table) &
                                " FOR EACH ROW WHEN NOT (SELECT ifnull(" & cond & ", 1) FROM " & Translator.Q(table) & " WHERE rowid = NEW.rowid) BEGIN SELECT RAISE(ABORT, '__CHECK|" & nm & "|" & table & "'); END")
                        Next
                        Scalar("INSERT OR REPLACE INTO " & prefix & "__objects(name, type, tbl, def) VALUES (@a0, 'C', @a1, NULL)", nm, table)
                    End If
                ElseIf t.IsWord("DEFAULT") Then
                    ' ADD CONSTRAINT DF DEFAULT (expr) FOR col: filled in after inserts that leave the column NULL
                    j += 1
                    Dim e = DefaultExpr(el, j)
                    Dim col = el(j + 1).Value
                    Dim nm = If(cname, "DF__" & table & "__" & col)
                    ' The default is filled in after insert whenever the new value is NULL, so an
                    ' explicitly inserted NULL also gets the default. SQL Server applies a default
                    ' only when the column is left out or DEFAULT is given.
                    Raw("CREATE TRIGGER " & prefix & Translator.Q("__df_" & nm) & " AFTER INSERT ON " & Translator.Q(table) & " FOR EACH ROW WHEN NEW." & Translator.Q(col) & " IS NULL BEGIN UPDATE " & Translator.Q(table) & " SET " & Translator.Q(col) & " = (" & ExprSql(e) & ") WHERE rowid = NEW.rowid; END")
                    Scalar("INSERT OR REPLACE INTO " & prefix & "__objects(name, type, tbl, def) VALUES (@a0, 'D', @a1, @a2)", nm, table, col)
                Else
                    ' ADD column
                    Dim colSql = ColumnSql(el)
                    Raw("ALTER TABLE " & prefix & Translator.Q(table) & " ADD COLUMN " & colSql)
                End If
            Next
        End Sub

        Private Function ColumnSql(el As List(Of Token)) As String
            Dim col = el(0).Value
            Dim j = 1
            Dim tn = el(j).Value.ToLowerInvariant()
            j += 1
            If j < el.Count AndAlso el(j).Kind = TokKind.LParen Then
                Dim g = Group(el, j)
                tn &= "(" & String.Join("", g.Select(Function(x) x.Text)).ToLowerInvariant() & ")"
            End If
            Dim rest As New StringBuilder()
            Dim bn As String = Nothing, a, b As Integer
            SplitType(tn, bn, a, b)
            If TypeClass(bn) = "s"c Then rest.Append(" COLLATE NOCASE")
            While j < el.Count
                Dim t = el(j)
                If t.IsWord("CONSTRAINT") Then j += 2 : Continue While
                If t.IsWord("NOT") AndAlso j + 1 < el.Count AndAlso el(j + 1).IsWord("NULL") Then
                    rest.Append(" NOT NULL") : j += 2
                ElseIf t.IsWord("DEFAULT") Then
                    j += 1
                    rest.Append(" DEFAULT (" & ExprSql(DefaultExpr(el, j)) & ")")
                Else
                    j += 1
                End If
            End While
            Return Translator.Q(col) & " " & tn.Replace("(max)", "") & rest.ToString()
        End Function

        Private Sub CreateIndex(toks As List(Of Token))
            Dim i = 1
            Dim unique = False
            While Not toks(i).IsWord("INDEX")
                If toks(i).IsWord("UNIQUE") Then unique = True
                i += 1
            End While
            i += 1
            Dim name = toks(i).Value
            i += 2 ' name ON
            Dim parts As New List(Of String)
            While toks(i).Kind <> TokKind.LParen
                If toks(i).Kind <> TokKind.Dot Then parts.Add(toks(i).Value)
                i += 1
            End While
            Dim table = parts(parts.Count - 1)
            Dim db = If(parts.Count >= 3, parts(parts.Count - 3), "")
            Dim prefix = DbPrefix(db)
            ' ColumnList drops ASC and DESC, and nothing after the column list (INCLUDE, WHERE,
            ' WITH) is read. Every index here is therefore ascending and unfiltered, unlike SQL
            ' Server, which honours those clauses.
            Dim cols = ColumnList(toks, i)
            Try
                Raw("CREATE " & If(unique, "UNIQUE ", "") & "INDEX " & prefix & Translator.Q(table & "." & name) & " ON " & Translator.Q(table) & " (" & String.Join(", ", cols.Select(Function(c) Translator.Q(c))) & ")")
            Catch ex As SqliteException
                Throw MapError(ex, "CREATE")
            End Try
            If unique Then Scalar("INSERT OR REPLACE INTO " & prefix & "__objects(name, type, tbl, def) VALUES (@a0, 'UX', @a1, @a2)", name, table, String.Join(",", cols))
        End Sub

    End Class

End Namespace
