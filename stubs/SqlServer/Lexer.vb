' Stand-in for Microsoft SQL Server: the T-SQL tokenizer.
Imports System.Collections.Generic
Imports System.Text

Namespace SqlServer

    Friend Enum TokKind
        Word        ' identifier or keyword
        QIdent      ' [name] or "name"
        Str         ' 'text' (IsN for N'text')
        Num
        Bin         ' 0x...
        Var         ' @name / @@name
        Op          ' operators
        LParen
        RParen
        Comma
        Dot
        Semi
    End Enum

    Friend Class Token
        Public Kind As TokKind
        Public Text As String     ' as written
        Public Value As String    ' name without brackets, string contents, variable name
        Public IsN As Boolean
        Public Pos As Integer
        Public Line As Integer

        Public Function IsWord(w As String) As Boolean
            Return Kind = TokKind.Word AndAlso String.Equals(Value, w, StringComparison.OrdinalIgnoreCase)
        End Function

        Public Function IsOp(o As String) As Boolean
            Return Kind = TokKind.Op AndAlso Text = o
        End Function

        Public ReadOnly Property IsName As Boolean
            Get
                ' Only words in the Keywords set count as keywords. Reserved words left out of it,
                ' such as MERGE, CURSOR or FETCH, therefore pass as names here, whereas SQL Server
                ' rejects them unquoted.
                Return Kind = TokKind.QIdent OrElse (Kind = TokKind.Word AndAlso Not Lexer.IsKeyword(Value))
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Friend Module Lexer

        ' Words that are never names (T-SQL reserved words and the few others the translator relies on).
        Private ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "ADD", "ALL", "ALTER", "AND", "ANY", "AS", "ASC", "BEGIN", "BETWEEN", "BREAK", "BY",
            "CASCADE", "CASE", "CHECK", "CLUSTERED", "COLLATE", "COMMIT", "CONSTRAINT", "CONTINUE", "CREATE",
            "CROSS", "CURRENT_TIMESTAMP", "DATABASE", "DECLARE", "DEFAULT", "DELETE", "DESC", "DISK", "DISTINCT",
            "DROP", "ELSE", "END", "ESCAPE", "EXCEPT", "EXEC", "EXECUTE", "EXISTS", "FOREIGN", "FROM", "FULL",
            "FUNCTION", "GOTO", "GROUP", "HAVING", "IDENTITY", "IF", "IN", "INDEX", "INNER", "INSERT", "INTERSECT",
            "INTO", "IS", "JOIN", "KEY", "LEFT", "LIKE", "NOCHECK", "NONCLUSTERED", "NOT", "NULL", "OF", "ON",
            "OR", "ORDER", "OUTER", "PERCENT", "PRIMARY", "PRINT", "PROC", "PROCEDURE", "RAISERROR", "REFERENCES",
            "RETURN", "RIGHT", "ROLLBACK", "SELECT", "SET", "TABLE", "THEN", "TIES", "TO", "TOP", "TRAN",
            "TRANSACTION", "TRUNCATE", "UNION", "UNIQUE", "UPDATE", "USE", "VALUES", "VIEW", "WHEN", "WHERE",
            "WHILE", "WITH", "THROW", "OUTPUT", "OUT", "NOLOCK", "SAVE"}

        Public Function IsKeyword(w As String) As Boolean
            Return Keywords.Contains(w)
        End Function

        Private Function IsWordChar(c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c OrElse c = "@"c OrElse
                c = ChrW(&H200C) OrElse c = ChrW(&H200D) OrElse Char.GetUnicodeCategory(c) = Globalization.UnicodeCategory.NonSpacingMark
        End Function

        Private Function IsWordStart(c As Char) As Boolean
            Return Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c
        End Function

        Public Function Tokenize(sql As String) As List(Of Token)
            Dim list As New List(Of Token)
            Dim i = 0, line = 1
            Dim n = sql.Length
            While i < n
                Dim c = sql(i)
                If c = vbLf Then line += 1 : i += 1 : Continue While
                If Char.IsWhiteSpace(c) OrElse c = ChrW(&HFEFF) Then i += 1 : Continue While
                If c = "-"c AndAlso i + 1 < n AndAlso sql(i + 1) = "-"c Then
                    While i < n AndAlso sql(i) <> vbLf : i += 1 : End While
                    Continue While
                End If
                If c = "/"c AndAlso i + 1 < n AndAlso sql(i + 1) = "*"c Then
                    Dim depth = 0
                    Do
                        If i + 1 < n AndAlso sql(i) = "/"c AndAlso sql(i + 1) = "*"c Then
                            depth += 1 : i += 2
                        ElseIf i + 1 < n AndAlso sql(i) = "*"c AndAlso sql(i + 1) = "/"c Then
                            depth -= 1 : i += 2
                        Else
                            If i < n AndAlso sql(i) = vbLf Then line += 1
                            i += 1
                        End If
                    Loop While depth > 0 AndAlso i < n
                    Continue While
                End If
                Dim t As New Token With {.Pos = i, .Line = line}
                Dim start = i
                If (c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso sql(i + 1) = "'"c Then
                    t.IsN = True
                    i += 1
                    c = "'"c
                End If
                If c = "'"c Then
                    Dim sb As New StringBuilder()
                    i += 1
                    While i < n
                        If sql(i) = "'"c Then
                            If i + 1 < n AndAlso sql(i + 1) = "'"c Then
                                sb.Append("'"c) : i += 2 : Continue While
                            End If
                            Exit While
                        End If
                        If sql(i) = vbLf Then line += 1
                        sb.Append(sql(i)) : i += 1
                    End While
                    If i >= n Then Throw New TSqlException(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.", t.Line)
                    i += 1
                    t.Kind = TokKind.Str : t.Value = sb.ToString()
                ElseIf c = "["c OrElse c = """"c Then
                    Dim close = If(c = "["c, "]"c, """"c)
                    Dim sb As New StringBuilder()
                    i += 1
                    While i < n
                        If sql(i) = close Then
                            If i + 1 < n AndAlso sql(i + 1) = close Then
                                sb.Append(close) : i += 2 : Continue While
                            End If
                            Exit While
                        End If
                        sb.Append(sql(i)) : i += 1
                    End While
                    If i >= n Then Throw New TSqlException(105, "Unclosed quotation mark after the character string '" & sb.ToString() & "'.", t.Line)
                    i += 1
                    t.Kind = TokKind.QIdent : t.Value = sb.ToString()
                ElseIf c = "@"c Then
                    i += 1
                    If i < n AndAlso sql(i) = "@"c Then i += 1
                    While i < n AndAlso IsWordChar(sql(i)) : i += 1 : End While
                    t.Kind = TokKind.Var : t.Value = sql.Substring(start, i - start)
                ElseIf c = "0"c AndAlso i + 1 < n AndAlso (sql(i + 1) = "x"c OrElse sql(i + 1) = "X"c) Then
                    i += 2
                    While i < n AndAlso Uri.IsHexDigit(sql(i)) : i += 1 : End While
                    t.Kind = TokKind.Bin : t.Value = sql.Substring(start + 2, i - start - 2)
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(sql(i + 1))) Then
                    While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                    If i < n AndAlso sql(i) = "."c Then
                        i += 1
                        While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                    End If
                    If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) AndAlso i + 1 < n AndAlso
                        (Char.IsDigit(sql(i + 1)) OrElse ((sql(i + 1) = "+"c OrElse sql(i + 1) = "-"c) AndAlso i + 2 < n AndAlso Char.IsDigit(sql(i + 2)))) Then
                        i += 2
                        While i < n AndAlso Char.IsDigit(sql(i)) : i += 1 : End While
                    End If
                    t.Kind = TokKind.Num : t.Value = sql.Substring(start, i - start)
                ElseIf IsWordStart(c) Then
                    While i < n AndAlso IsWordChar(sql(i)) : i += 1 : End While
                    t.Kind = TokKind.Word : t.Value = sql.Substring(start, i - start)
                Else
                    i += 1
                    Select Case c
                        Case "("c : t.Kind = TokKind.LParen
                        Case ")"c : t.Kind = TokKind.RParen
                        Case ","c : t.Kind = TokKind.Comma
                        Case "."c : t.Kind = TokKind.Dot
                        Case ";"c : t.Kind = TokKind.Semi
                        Case Else
                            t.Kind = TokKind.Op
                            If i < n Then
                                Dim two = c & sql(i)
                                ' Only these comparison pairs are joined into one token. Compound
                                ' assignments such as += or -= come out as two Op tokens here,
                                ' while SQL Server reads each as one operator.
                                If two = "<=" OrElse two = ">=" OrElse two = "<>" OrElse two = "!=" OrElse two = "!<" OrElse two = "!>" Then i += 1
                            End If
                    End Select
                    t.Value = sql.Substring(start, i - start)
                End If
                t.Text = sql.Substring(start, i - start)
                list.Add(t)
            End While
            Return list
        End Function

        ' Splits a script into batches on lines holding only GO.
        Public Function SplitBatches(script As String) As List(Of String)
            Dim result As New List(Of String)
            Dim sb As New StringBuilder()
            For Each raw In script.Replace(vbCrLf, vbLf).Split(ControlChars.Lf)
                ' A line such as GO 3 is kept as batch text in this stub, while sqlcmd and SSMS
                ' take the number after GO as a repeat count for the batch.
                If raw.Trim().Equals("GO", StringComparison.OrdinalIgnoreCase) Then
                    If sb.ToString().Trim() <> "" Then result.Add(sb.ToString())
                    sb.Clear()
                Else
                    sb.Append(raw).Append(vbLf)
                End If
            Next
            If sb.ToString().Trim() <> "" Then result.Add(sb.ToString())
            Return result
        End Function

    End Module

    ' An error with a SQL Server message number.
    Friend Class TSqlException
        Inherits Exception
        Public Number As Integer
        Public Severity As Integer = 16
        Public State As Integer = 1
        Public LineNo As Integer
        Public ProcName As String = ""
        ' statement-level errors let the batch go on; the others end it
        Public Property StatementOnly As Boolean

        Public Sub New(number As Integer, message As String, Optional lineNo As Integer = 0)
            MyBase.New(message)
            Me.Number = number
            Me.LineNo = lineNo
        End Sub
    End Class

End Namespace
