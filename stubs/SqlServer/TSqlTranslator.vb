' Stands in for SQL Server's T-SQL dialect: turns each statement the programs write into SQLite's
' (functions, string +, N'..', CONVERT/CAST, UPDATE ... FROM/JOIN, INSERT without a column list into a
' table with an identity column, CREATE TABLE and the ALTER TABLE forms of the updaters), and marks
' which values go to date columns so that they are stored as yyyy-MM-dd HH:mm:ss.
Imports System.Text
Imports Mono.Data.Sqlite

Namespace Global.System.Data.SqlClient

    ''' <summary>A token; Kind s=string, i=identifier/keyword, n=number, p=@parameter, o=operator, g=(group),
    ''' c=CASE ... END (its inner tokens as Kids).</summary>
    Friend Class Tok
        Friend Kind As Char
        Friend Text As String
        Friend Kids As List(Of Tok)

        Friend Sub New(kind As Char, text As String, Optional kids As List(Of Tok) = Nothing)
            Me.Kind = kind
            Me.Text = text
            Me.Kids = kids
        End Sub

        Friend Function IsWord(word As String) As Boolean
            Return Kind = "i"c AndAlso String.Equals(Text, word, StringComparison.OrdinalIgnoreCase)
        End Function

        Friend Function IsOp(op As String) As Boolean
            Return Kind = "o"c AndAlso Text = op
        End Function

        ''' <summary>An identifier without its brackets or quotes.</summary>
        Friend ReadOnly Property Bare As String
            Get
                If Kind = "i"c AndAlso (Text.StartsWith("[") OrElse Text.StartsWith("""")) Then Return Text.Substring(1, Text.Length - 2)
                Return Text
            End Get
        End Property
    End Class

    Friend Class SqlStatement
        Friend Sql As String
        Friend ReadOnly Params As New List(Of String)
        Friend ReadOnly Targets As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    End Class

    ''' <summary>The tables of one database file: columns in order with their declared types.</summary>
    Friend Class SchemaInfo
        Friend Version As Long
        Friend ReadOnly Tables As New Dictionary(Of String, List(Of String()))(StringComparer.OrdinalIgnoreCase)
        Friend ReadOnly Kinds As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    End Class

    Friend NotInheritable Class TSqlTranslator
        Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
            "SELECT", "FROM", "WHERE", "AND", "OR", "NOT", "LIKE", "IN", "IS", "BETWEEN", "AS", "WHEN", "THEN", "ELSE", "END",
            "ON", "SET", "VALUES", "ORDER", "GROUP", "BY", "HAVING", "ASC", "DESC", "JOIN", "INNER", "LEFT", "RIGHT", "OUTER",
            "CROSS", "FULL", "UNION", "ALL", "DISTINCT", "INTO", "UPDATE", "DELETE", "INSERT", "EXISTS", "ESCAPE", "COLLATE",
            "WITH", "TOP", "OVER", "PARTITION", "EXCEPT", "INTERSECT", "LIMIT", "CREATE", "ALTER", "DROP", "TABLE", "ADD",
            "COLUMN", "CONSTRAINT", "PRIMARY", "KEY", "FOREIGN", "REFERENCES", "DEFAULT", "CASCADE"}
        Private Shared ReadOnly Renames As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"ISNULL", "IFNULL"}, {"LEFT", "tsql_left"}, {"RIGHT", "tsql_right"}, {"LEN", "tsql_len"}, {"GETDATE", "tsql_getdate"},
            {"YEAR", "tsql_year"}, {"MONTH", "tsql_month"}, {"DAY", "tsql_day"}, {"ISNUMERIC", "tsql_isnumeric"},
            {"DATEADD", "tsql_dateadd"}, {"DATEDIFF", "tsql_datediff"}, {"DATEPART", "tsql_datepart"}}
        ' Words that SQLite reserves and T-SQL does not: here they are names (a column Limit).
        Private Shared ReadOnly SqliteOnly As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"LIMIT", "OFFSET", "GLOB", "REGEXP", "MATCH", "NOTNULL", "INDEXED", "RETURNING", "NOTHING"}
        Private Shared ReadOnly TextTypes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"VARCHAR", "NVARCHAR", "CHAR", "NCHAR", "TEXT", "NTEXT"}
        Private Shared ReadOnly Schemas As New Dictionary(Of String, SchemaInfo)

        Friend Shared Function MatchingParen(s As String, open As Integer) As Integer
            Dim depth = 0, i = open
            While i < s.Length
                Dim c = s(i)
                If c = "'"c Then
                    i = s.IndexOf("'"c, i + 1)
                    While i + 1 < s.Length AndAlso s(i + 1) = "'"c
                        i = s.IndexOf("'"c, i + 2)
                    End While
                    If i < 0 Then Exit While
                ElseIf c = "("c Then
                    depth += 1
                ElseIf c = ")"c Then
                    depth -= 1
                    If depth = 0 Then Return i
                End If
                i += 1
            End While
            Throw New SqlException("Incorrect syntax near '('.")
        End Function

        Friend Shared Function Tokenize(s As String) As List(Of Tok)
            Dim stack As New Stack(Of List(Of Tok)), cur As New List(Of Tok), i = 0
            While i < s.Length
                Dim c = s(i), nx = If(i + 1 < s.Length, s(i + 1), ControlChars.NullChar)
                If Char.IsWhiteSpace(c) Then
                    i += 1
                ElseIf c = "-"c AndAlso nx = "-"c Then
                    i = s.IndexOf(ControlChars.Lf, i) : If i < 0 Then i = s.Length
                ElseIf c = "/"c AndAlso nx = "*"c Then
                    i = s.IndexOf("*/", i + 2) : i = If(i < 0, s.Length, i + 2)
                ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                    Dim st = If(c = "'"c, i, i + 1), j = st + 1
                    While j < s.Length AndAlso Not (s(j) = "'"c AndAlso Not (j + 1 < s.Length AndAlso s(j + 1) = "'"c))
                        j += If(s(j) = "'"c, 2, 1)
                    End While
                    If j >= s.Length Then Throw New SqlException("Unclosed quotation mark after the character string '" & s.Substring(st + 1) & "'.")
                    cur.Add(New Tok("s"c, s.Substring(st, j - st + 1)))
                    i = j + 1
                ElseIf c = "["c OrElse c = """"c Then
                    Dim j = s.IndexOf(If(c = "["c, "]"c, c), i + 1)
                    While c = "["c AndAlso j >= 0 AndAlso j + 1 < s.Length AndAlso s(j + 1) = "]"c
                        j = s.IndexOf("]"c, j + 2)
                    End While
                    ' An unclosed [ or " identifier is taken to run to the end of the text and no
                    ' error is raised, where SQL Server reports a syntax error.
                    If j < 0 Then j = s.Length - 1
                    cur.Add(New Tok("i"c, s.Substring(i, j - i + 1)))
                    i = j + 1
                ElseIf c = "@"c OrElse Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                    Dim j = i + 1
                    While j < s.Length AndAlso (Char.IsLetterOrDigit(s(j)) OrElse s(j) = "_"c OrElse s(j) = "$"c OrElse s(j) = "#"c OrElse s(j) = "@"c)
                        j += 1
                    End While
                    cur.Add(New Tok(If(c = "@"c, "p"c, "i"c), s.Substring(i, j - i)))
                    i = j
                ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                    Dim j = i
                    While j < s.Length AndAlso (Char.IsDigit(s(j)) OrElse s(j) = "."c OrElse
                          ((s(j) = "e"c OrElse s(j) = "E"c) AndAlso j + 1 < s.Length AndAlso (Char.IsDigit(s(j + 1)) OrElse s(j + 1) = "-"c)))
                        j += If(s(j) = "e"c OrElse s(j) = "E"c, 2, 1)
                    End While
                    cur.Add(New Tok("n"c, s.Substring(i, j - i)))
                    i = j
                ElseIf c = "("c Then
                    stack.Push(cur) : cur = New List(Of Tok) : i += 1
                ElseIf c = ")"c Then
                    If stack.Count = 0 Then Throw New SqlException("Incorrect syntax near ')'.")
                    Dim kids = cur : cur = stack.Pop() : cur.Add(New Tok("g"c, "", kids)) : i += 1
                Else
                    Dim two = c & nx
                    If {"<=", ">=", "<>", "!=", "||", "!<", "!>"}.Contains(two) Then
                        cur.Add(New Tok("o"c, two)) : i += 2
                    Else
                        cur.Add(New Tok("o"c, c)) : i += 1
                    End If
                End If
            End While
            If stack.Count > 0 Then Throw New SqlException("Incorrect syntax near '('.")
            Return cur
        End Function

        Friend Shared Function Render(list As List(Of Tok)) As String
            Dim sb As New StringBuilder
            Dim prev As Tok = Nothing
            For Each t In list
                If prev IsNot Nothing AndAlso Not t.IsOp(".") AndAlso Not prev.IsOp(".") AndAlso Not (t.Kind = "g"c AndAlso prev.Kind = "i"c) Then sb.Append(" "c)
                If t.Kind = "g"c Then
                    sb.Append("(" & Render(t.Kids) & ")")
                ElseIf t.Kind = "c"c Then
                    sb.Append("CASE " & Render(t.Kids) & " END")
                ElseIf t.Kind = "i"c AndAlso SqliteOnly.Contains(t.Text) Then
                    sb.Append("[" & t.Text & "]")
                Else
                    sb.Append(t.Text)
                End If
                prev = t
            Next
            Return sb.ToString()
        End Function

        Friend Shared Function SplitTop(list As List(Of Tok)) As List(Of List(Of Tok))
            Dim parts As New List(Of List(Of Tok)) From {New List(Of Tok)}
            For Each t In list
                If t.IsOp(",") Then parts.Add(New List(Of Tok)) Else parts(parts.Count - 1).Add(t)
            Next
            Return parts
        End Function

        Friend Shared Function JoinTop(parts As IEnumerable(Of List(Of Tok))) As List(Of Tok)
            Dim list As New List(Of Tok)
            For Each p In parts
                If list.Count > 0 Then list.Add(New Tok("o"c, ","))
                list.AddRange(p)
            Next
            Return list
        End Function

        Private Shared Function Quote(s As String) As String
            Return "'" & s.Replace("'", "''") & "'"
        End Function

        Private Shared Function Call_(name As String, ParamArray args() As List(Of Tok)) As List(Of Tok)
            Return New List(Of Tok) From {New Tok("i"c, name), New Tok("g"c, "", JoinTop(args))}
        End Function

        Friend Shared Function KindOfType(type As String) As String
            type = If(type, "").ToUpperInvariant()
            If type.Contains("DATE") OrElse type.Contains("TIME") Then Return "date"
            If type.Contains("CHAR") OrElse type.Contains("TEXT") Then Return "text"
            If type.Contains("BIT") Then Return "bit"
            If type.Contains("INT") OrElse type.Contains("FLOAT") OrElse type.Contains("REAL") OrElse type.Contains("DEC") OrElse
               type.Contains("MONEY") OrElse type.Contains("NUMERIC") OrElse type.Contains("DOUBLE") Then Return "num"
            Return ""
        End Function

        Friend Shared Function SchemaOf(c As SqliteConnection) As SchemaInfo
            Dim ver = CLng(SqlServerEngine.Scalar(c, "PRAGMA schema_version"))
            Dim key = c.DataSource & "|" & c.ConnectionString
            SyncLock Schemas
                Dim s As SchemaInfo = Nothing
                If Schemas.TryGetValue(key, s) AndAlso s.Version = ver Then Return s
                s = New SchemaInfo With {.Version = ver}
                Using cmd As New SqliteCommand("SELECT m.name, p.name, p.type, p.pk, m.sql FROM sqlite_master m JOIN pragma_table_info(m.name) p WHERE m.type='table' ORDER BY m.name, p.cid", c)
                    Using r = cmd.ExecuteReader()
                        While r.Read()
                            Dim t = r.GetString(0), col = r.GetString(1), type = If(r.IsDBNull(2), "", r.GetString(2))
                            Dim auto = r.GetInt64(3) = 1 AndAlso type.ToUpperInvariant() = "INTEGER" AndAlso r.GetString(4).ToUpperInvariant().Contains("AUTOINCREMENT")
                            If Not s.Tables.ContainsKey(t) Then s.Tables(t) = New List(Of String())
                            s.Tables(t).Add({col, type, If(auto, "auto", "")})
                            Dim k = KindOfType(type), old As String = Nothing
                            s.Kinds(col) = If(s.Kinds.TryGetValue(col, old) AndAlso old <> k, "", k)
                        End While
                    End Using
                End Using
                Schemas(key) = s
                Return s
            End SyncLock
        End Function

        Friend Shared Function Translate(c As SqliteConnection, text As String) As List(Of SqlStatement)
            Dim toks = Tokenize(text)
            Dim result As New List(Of SqlStatement)
            If toks.Count = 0 Then Return result
            Rewrite(toks)
            Dim schema = SchemaOf(c)
            Dim st As New SqlStatement
            Dim handled As New HashSet(Of Tok)
            If toks(0).IsWord("INSERT") Then PrepareInsert(toks, schema, st, handled)
            Mark(toks, schema, st, handled)
            If toks(0).IsWord("UPDATE") Then UpdateFrom(toks)
            If toks(0).IsWord("CREATE") AndAlso toks.Count > 2 AndAlso toks(1).IsWord("TABLE") Then
                Dim g = toks.FindIndex(Function(t) t.Kind = "g"c)
                toks(g).Kids = JoinTop(SplitTop(toks(g).Kids).Select(Function(it) ColumnDef(it)))
            End If
            If toks(0).IsWord("DROP") AndAlso toks.Count > 3 AndAlso toks(1).IsWord("TABLE") Then
                For Each t In SplitTop(toks.GetRange(2, toks.Count - 2))
                    result.Add(New SqlStatement With {.Sql = "DROP TABLE " & Render(t)})
                Next
                Return result
            End If
            If toks(0).IsWord("ALTER") AndAlso toks.Count > 3 AndAlso toks(1).IsWord("TABLE") Then
                For Each q In AlterTable(c, toks)
                    result.Add(New SqlStatement With {.Sql = q})
                Next
                Return result
            End If
            ' Forms that get no rewrite here reach SQLite as written; SELECT TOP n is one of them,
            ' and SQLite rejects TOP, which SQL Server accepts.
            st.Sql = Render(toks)
            result.Add(st)
            Return result
        End Function

        ''' <summary>Function names, CONVERT/CAST, string +, inline FOREIGN KEY REFERENCES; inner groups first.</summary>
        Private Shared Sub Rewrite(list As List(Of Tok))
            Dim at = list.FindIndex(Function(t) t.IsWord("CASE"))
            While at >= 0
                Dim depth = 0, e = at
                For e = at To list.Count - 1
                    If list(e).IsWord("CASE") Then depth += 1
                    If list(e).IsWord("END") Then depth -= 1
                    If depth = 0 Then Exit For
                Next
                If e >= list.Count Then Throw New SqlException("Incorrect syntax near the keyword 'CASE'.")
                Dim inner = list.GetRange(at + 1, e - at - 1)
                list.RemoveRange(at, e - at + 1)
                list.Insert(at, New Tok("c"c, "", inner))
                at = list.FindIndex(at + 1, Function(t) t.IsWord("CASE"))
            End While
            For Each t In list
                If t.Kind = "g"c OrElse t.Kind = "c"c Then Rewrite(t.Kids)
            Next
            Dim i = 0
            While i < list.Count
                Dim t = list(i), nextGroup = i + 1 < list.Count AndAlso list(i + 1).Kind = "g"c
                If t.Kind = "i"c AndAlso nextGroup AndAlso Renames.ContainsKey(t.Text) Then
                    t.Text = Renames(t.Text)
                    Dim args = list(i + 1).Kids
                    If t.Text.StartsWith("tsql_date") AndAlso args.Count > 0 AndAlso args(0).Kind = "i"c Then args(0) = New Tok("s"c, Quote(args(0).Text))
                ElseIf (t.IsWord("CONVERT") OrElse t.IsWord("CAST")) AndAlso nextGroup Then
                    Dim kids = list(i + 1).Kids, expr As List(Of Tok), type As String
                    If t.IsWord("CONVERT") Then
                        Dim parts = SplitTop(kids)
                        type = parts(0)(0).Text : expr = parts(1)
                    Else
                        Dim a = kids.FindLastIndex(Function(k) k.IsWord("AS"))
                        type = kids(a + 1).Text : expr = kids.GetRange(0, a)
                    End If
                    ' Only the type's name is kept, so a length and CONVERT's third (style)
                    ' argument are dropped. CAST('abcdef' AS VARCHAR(3)) gives 'abcdef' here,
                    ' where SQL Server cuts it to 'abc'. A style number does not format the result
                    ' here as it does in SQL Server.
                    Dim repl = ConvertTo(type.ToUpperInvariant(), expr)
                    list.RemoveRange(i, 2) : list.InsertRange(i, repl)
                ElseIf t.IsWord("FOREIGN") AndAlso i + 2 < list.Count AndAlso list(i + 1).IsWord("KEY") AndAlso list(i + 2).IsWord("REFERENCES") Then
                    list.RemoveRange(i, 2)
                    Continue While
                End If
                i += 1
            End While
            Plus(list)
        End Sub

        Private Shared Function ConvertTo(type As String, expr As List(Of Tok)) As List(Of Tok)
            Dim cast = Function(t As String) New List(Of Tok) From {New Tok("i"c, "CAST"), New Tok("g"c, "", expr.Concat({New Tok("i"c, "AS"), New Tok("i"c, t)}).ToList())}
            If type = "DATE" Then Return Call_("tsql_date", expr)
            If type.Contains("DATETIME") Then Return Call_("tsql_datetime", expr)
            If type.Contains("CHAR") OrElse type.Contains("TEXT") Then Return cast("TEXT")
            ' BIT is cast as a plain integer, so CAST(5 AS BIT) gives 5 here, where SQL Server
            ' gives 1 for any nonzero value.
            If type.Contains("INT") OrElse type = "BIT" Then Return cast("INTEGER")
            ' Decimal and money types become REAL, a binary floating value, so no scale is
            ' applied. CAST(1.005 AS DECIMAL(5,2)) keeps 1.005 here, where SQL Server's exact
            ' decimal rounds it to 1.01.
            If type = "FLOAT" OrElse type = "REAL" OrElse type.StartsWith("DEC") OrElse type = "NUMERIC" OrElse type.Contains("MONEY") Then Return cast("REAL")
            Return cast(type)
        End Function

        Private Shared Function OperandStart(t As Tok) As Boolean
            If t.Kind = "i"c Then Return Not Keywords.Contains(t.Text)
            Return t.Kind <> "o"c OrElse t.IsOp("-") OrElse t.IsOp("+") OrElse t.IsOp("~")
        End Function

        Private Shared Function PrimaryEnd(l As List(Of Tok), p As Integer) As Integer
            While p < l.Count AndAlso (l(p).IsOp("-") OrElse l(p).IsOp("+") OrElse l(p).IsOp("~"))
                p += 1
            End While
            If p >= l.Count Then Return p
            If l(p).Kind = "o"c OrElse (l(p).Kind = "i"c AndAlso Keywords.Contains(l(p).Text)) Then Return p
            p += 1
            While p < l.Count
                If l(p).IsOp(".") AndAlso p + 1 < l.Count Then
                    p += 2
                ElseIf l(p).Kind = "g"c AndAlso l(p - 1).Kind = "i"c Then
                    p += 1
                ElseIf l(p).IsWord("OVER") AndAlso p + 1 < l.Count AndAlso l(p + 1).Kind = "g"c Then
                    p += 2
                Else
                    Exit While
                End If
            End While
            Return p
        End Function

        Private Shared Function TermEnd(l As List(Of Tok), p As Integer) As Integer
            p = PrimaryEnd(l, p)
            While p < l.Count AndAlso (l(p).IsOp("*") OrElse l(p).IsOp("/") OrElse l(p).IsOp("%"))
                p = PrimaryEnd(l, p + 1)
            End While
            Return p
        End Function

        ''' <summary>a + b becomes tsql_plus(a, b): SQL Server adds numbers and joins text with the same sign.</summary>
        Private Shared Sub Plus(l As List(Of Tok))
            Dim p = 0
            While p < l.Count
                If Not OperandStart(l(p)) Then p += 1 : Continue While
                Dim e = TermEnd(l, p)
                If e = p Then p += 1 : Continue While
                Dim acc = l.GetRange(p, e - p), q = e, plusSeen = False
                While q < l.Count AndAlso (l(q).IsOp("+") OrElse l(q).IsOp("-"))
                    Dim te = TermEnd(l, q + 1)
                    If te = q + 1 Then Exit While
                    Dim term = l.GetRange(q + 1, te - q - 1)
                    If l(q).IsOp("+") Then
                        acc = Call_("tsql_plus", acc, term) : plusSeen = True
                    Else
                        acc = acc.Concat({l(q)}).Concat(term).ToList()
                    End If
                    q = te
                End While
                If plusSeen Then
                    l.RemoveRange(p, q - p) : l.InsertRange(p, acc) : p += acc.Count
                Else
                    p = q
                End If
            End While
        End Sub

        ''' <summary>INSERT: values matched to their columns; no column list and one value fewer than the table
        ''' has columns means every column but the identity one.</summary>
        Private Shared Sub PrepareInsert(toks As List(Of Tok), schema As SchemaInfo, st As SqlStatement, handled As HashSet(Of Tok))
            Dim i = If(toks.Count > 1 AndAlso toks(1).IsWord("INTO"), 2, 1)
            If i >= toks.Count Then Return
            Dim cols As List(Of String) = Nothing, tcols As List(Of String()) = Nothing
            schema.Tables.TryGetValue(toks(i).Bare, tcols)
            i += 1
            If i < toks.Count AndAlso toks(i).Kind = "g"c Then
                cols = SplitTop(toks(i).Kids).Select(Function(p) p.Last().Bare).ToList()
                i += 1
            End If
            If tcols Is Nothing OrElse i >= toks.Count OrElse Not toks(i).IsWord("VALUES") OrElse i + 1 >= toks.Count OrElse toks(i + 1).Kind <> "g"c Then Return
            If cols Is Nothing Then
                Dim auto = tcols.FindIndex(Function(x) x(2) = "auto")
                ' A VALUES list that also fills the identity column is left as written, and SQLite
                ' stores the given id. SQL Server refuses an explicit identity value unless a
                ' column list is given and IDENTITY_INSERT is ON.
                If auto >= 0 AndAlso SplitTop(toks(i + 1).Kids).Count = tcols.Count - 1 Then
                    cols = tcols.Where(Function(x) x(2) = "").Select(Function(x) x(0)).ToList()
                    toks.Insert(i, New Tok("g"c, "", JoinTop(cols.Select(Function(n) New List(Of Tok) From {New Tok("i"c, "[" & n & "]")}))))
                    i += 1
                Else
                    cols = tcols.Select(Function(x) x(0)).ToList()
                End If
            End If
            For Each g In toks.Skip(i + 1).Where(Function(t) t.Kind = "g"c)
                Dim vals = SplitTop(g.Kids)
                For k = 0 To Math.Min(vals.Count, cols.Count) - 1
                    If vals(k).Count <> 1 OrElse (vals(k)(0).Kind <> "s"c AndAlso vals(k)(0).Kind <> "p"c) Then Continue For
                    Dim name = cols(k)
                    Dim col = tcols.FirstOrDefault(Function(x) x(0).Equals(name, StringComparison.OrdinalIgnoreCase))
                    If col Is Nothing Then Continue For
                    Apply(vals(k)(0), KindOfType(col(1)), st)
                    handled.Add(vals(k)(0))
                Next
            Next
        End Sub

        Private Shared Function IsCompare(t As Tok) As Boolean
            Return (t.Kind = "o"c AndAlso {"=", "<", ">", "<=", ">=", "<>", "!=", "!<", "!>"}.Contains(t.Text)) OrElse t.IsWord("LIKE")
        End Function

        ''' <summary>A value next to a column (col = v, v &lt; col, col LIKE v, col BETWEEN v AND v) takes that column's kind.</summary>
        Private Shared Sub Mark(l As List(Of Tok), schema As SchemaInfo, st As SqlStatement, handled As HashSet(Of Tok), Optional joined As Boolean = False)
            For i = 0 To l.Count - 1
                Dim t = l(i)
                If t.Kind = "g"c OrElse t.Kind = "c"c Then
                    ' Operands of a + (a LIKE pattern '%' + @x + '%') are text, not dates.
                    Mark(t.Kids, schema, st, handled, t.Kind = "g"c AndAlso i > 0 AndAlso l(i - 1).IsWord("tsql_plus"))
                    Continue For
                End If
                If t.Kind = "p"c AndAlso Not st.Params.Contains(t.Text) Then st.Params.Add(t.Text)
                ' bitcolumn = -1 (Val of a ticked box) is 1, as SQL Server's bit keeps it.
                If t.Kind = "o"c AndAlso t.Text = "-" AndAlso i >= 2 AndAlso i + 1 < l.Count AndAlso l(i + 1).Kind = "n"c AndAlso
                   l(i - 1).Kind = "o"c AndAlso l(i - 1).Text = "=" AndAlso l(i - 2).Kind = "i"c Then
                    Dim bit As String = Nothing
                    If schema.Kinds.TryGetValue(l(i - 2).Bare, bit) AndAlso bit = "bit" Then t.Text = ""
                End If
                If (t.Kind <> "s"c AndAlso t.Kind <> "p"c) OrElse handled.Contains(t) Then Continue For
                Dim col As Tok = Nothing
                Dim liked = (i >= 1 AndAlso l(i - 1).IsWord("LIKE")) OrElse (i + 1 < l.Count AndAlso l(i + 1).IsWord("LIKE"))
                If i >= 2 AndAlso IsCompare(l(i - 1)) Then
                    col = l(i - 2)
                    If col.IsWord("NOT") AndAlso i >= 3 Then col = l(i - 3)
                ElseIf i + 2 < l.Count AndAlso IsCompare(l(i + 1)) Then
                    col = l(i + 2)
                ElseIf i >= 2 AndAlso l(i - 1).IsWord("BETWEEN") Then
                    col = l(i - 2)
                ElseIf i >= 4 AndAlso l(i - 1).IsWord("AND") AndAlso l(i - 3).IsWord("BETWEEN") Then
                    col = l(i - 4)
                End If
                Dim kind As String = If(joined, "text", ""), known As String = Nothing
                If col IsNot Nothing AndAlso col.Kind = "i"c AndAlso schema.Kinds.TryGetValue(col.Bare, known) Then kind = If(liked AndAlso known = "date", "", known)
                Apply(t, kind, st)
            Next
        End Sub

        Private Shared Sub Apply(t As Tok, kind As String, st As SqlStatement)
            If t.Kind = "p"c Then
                If Not st.Params.Contains(t.Text) Then st.Params.Add(t.Text)
                Dim old As String = Nothing
                If kind <> "" AndAlso (Not st.Targets.TryGetValue(t.Text, old) OrElse kind = "date") Then st.Targets(t.Text) = kind
            ElseIf t.Kind = "s"c Then
                Dim v = t.Text.Substring(1, t.Text.Length - 2).Replace("''", "'")
                Dim stored = SqlServerEngine.ToStored(v, kind)
                If TypeOf stored Is String AndAlso CStr(stored) <> v Then t.Text = Quote(CStr(stored))
            End If
        End Sub

        ''' <summary>UPDATE t SET t.c = e FROM ... (joins, aliases) becomes an UPDATE of t's rows from a
        ''' subquery over the same FROM, keyed by rowid.</summary>
        Private Shared Sub UpdateFrom(toks As List(Of Tok))
            Dim setAt = toks.FindIndex(Function(t) t.IsWord("SET"))
            If setAt < 0 Then Return
            Dim fromAt = toks.FindIndex(setAt, Function(t) t.IsWord("FROM"))
            Dim whereAt = toks.FindIndex(setAt, Function(t) t.IsWord("WHERE"))
            Dim setEnd = If(fromAt >= 0, fromAt, If(whereAt >= 0, whereAt, toks.Count))
            Dim assigns = SplitTop(toks.GetRange(setAt + 1, setEnd - setAt - 1))
            For Each a In assigns
                If a.Count > 3 AndAlso a(1).IsOp(".") Then a.RemoveRange(0, 2)
            Next
            If fromAt < 0 Then
                toks.RemoveRange(setAt + 1, setEnd - setAt - 1)
                toks.InsertRange(setAt + 1, JoinTop(assigns))
                Return
            End If
            Dim target = toks(1).Bare, table = target, refName = target, inFrom = False
            Dim fromEnd = If(whereAt > fromAt, whereAt, toks.Count)
            Dim from = toks.GetRange(fromAt + 1, fromEnd - fromAt - 1)
            For j = 0 To from.Count - 1
                If from(j).Kind <> "i"c OrElse Not from(j).Bare.Equals(target, StringComparison.OrdinalIgnoreCase) Then Continue For
                inFrom = True
                If j > 0 AndAlso from(j - 1).IsWord("AS") Then
                    table = from(j - 2).Bare
                ElseIf j > 0 AndAlso from(j - 1).Kind = "i"c AndAlso Not Keywords.Contains(from(j - 1).Text) Then
                    table = from(j - 1).Bare
                ElseIf j + 1 < from.Count AndAlso from(j + 1).Kind = "i"c AndAlso Not Keywords.Contains(from(j + 1).Text) Then
                    refName = from(j + 1).Bare
                End If
                Exit For
            Next
            Dim upd As New StringBuilder("UPDATE [" & table & "] SET ")
            Dim inner As New StringBuilder("SELECT [" & refName & "].rowid AS __rid")
            For k = 0 To assigns.Count - 1
                upd.Append(If(k > 0, ", ", "") & Render(assigns(k).GetRange(0, 1)) & " = __u.__c" & k)
                inner.Append(", " & Render(assigns(k).GetRange(2, assigns(k).Count - 2)) & " AS __c" & k)
            Next
            inner.Append(" FROM " & If(inFrom, "", "[" & table & "], ") & Render(from))
            If whereAt > fromAt Then inner.Append(" WHERE " & Render(toks.GetRange(whereAt + 1, toks.Count - whereAt - 1)))
            upd.Append(" FROM (" & inner.ToString() & ") AS __u WHERE [" & table & "].rowid = __u.__rid")
            ' Re-tokenize the text so the statement renders as one piece; tokens already carry the marks.
            Dim rebuilt = Tokenize(upd.ToString())
            toks.Clear()
            toks.AddRange(rebuilt)
        End Sub

        ''' <summary>A column definition: IDENTITY becomes INTEGER PRIMARY KEY AUTOINCREMENT, text types compare
        ''' without regard to case, (MAX) goes.</summary>
        Private Shared Function ColumnDef(item As List(Of Tok)) As List(Of Tok)
            If item.Count < 2 OrElse item(0).Kind <> "i"c OrElse {"CONSTRAINT", "PRIMARY", "FOREIGN", "UNIQUE", "CHECK"}.Any(Function(w) item(0).IsWord(w)) Then Return item
            Dim def As New List(Of Tok)(item)
            def.RemoveAll(Function(t) t.IsWord("CLUSTERED") OrElse t.IsWord("NONCLUSTERED"))
            If def.Count > 2 AndAlso def(2).Kind = "g"c AndAlso def(2).Kids.Count = 1 AndAlso def(2).Kids(0).IsWord("MAX") Then def.RemoveAt(2)
            Dim id = def.FindIndex(Function(t) t.IsWord("IDENTITY"))
            If id >= 0 Then
                ' The seed and increment of IDENTITY(seed, increment) are dropped. AUTOINCREMENT
                ' then numbers from 1 in steps of 1, so IDENTITY(100, 5) does not start at 100 or
                ' step by 5 here as it does in SQL Server.
                def.RemoveRange(id, If(id + 1 < def.Count AndAlso def(id + 1).Kind = "g"c, 2, 1))
                Dim pk = def.FindIndex(Function(t) t.IsWord("PRIMARY"))
                If pk >= 0 Then def.RemoveRange(pk, 2)
                def.RemoveRange(1, If(def.Count > 2 AndAlso def(2).Kind = "g"c, 2, 1))
                def.InsertRange(1, Tokenize("INTEGER PRIMARY KEY AUTOINCREMENT"))
            ElseIf TextTypes.Contains(def(1).Text) AndAlso Not def.Any(Function(t) t.IsWord("COLLATE")) Then
                def.InsertRange(If(def.Count > 2 AndAlso def(2).Kind = "g"c, 3, 2), Tokenize("COLLATE NOCASE"))
            End If
            Return def
        End Function

        Private Shared Function AlterTable(c As SqliteConnection, toks As List(Of Tok)) As List(Of String)
            Dim table = toks(2).Bare, verb = toks(3).Text.ToUpperInvariant()
            Dim rest = toks.GetRange(4, toks.Count - 4)
            Dim done As New List(Of String)
            ' ALTER TABLE t DROP name (no COLUMN word) drops a constraint, as in T-SQL.
            If verb = "DROP" AndAlso rest.Count = 1 Then rest.Insert(0, New Tok("i"c, "CONSTRAINT"))
            If verb = "ADD" AndAlso rest.Count > 0 AndAlso (rest(0).IsWord("CONSTRAINT") OrElse rest(0).IsWord("PRIMARY") OrElse rest(0).IsWord("FOREIGN")) Then
                Rebuild(c, table, Sub(items)
                                      If rest.Any(Function(t) t.IsWord("PRIMARY")) Then
                                          Dim auto = items.FirstOrDefault(Function(it) it.Any(Function(t) t.IsWord("AUTOINCREMENT")))
                                          ' When the table's identity column is already its key,
                                          ' the added primary key is skipped without an error. SQL
                                          ' Server would add it on a table whose identity column
                                          ' is not the key, and would refuse it on one whose
                                          ' identity column is the key.
                                          If auto IsNot Nothing Then Return
                                          If items.Any(Function(it) it.Any(Function(t) t.IsWord("PRIMARY"))) Then Throw New SqlException("Table '" & table & "' already has a primary key defined on it.")
                                      End If
                                      items.Add(rest)
                                  End Sub)
            ElseIf verb = "ADD" Then
                For Each item In SplitTop(rest)
                    Dim def = ColumnDef(item)
                    If def.Any(Function(t) t.IsWord("AUTOINCREMENT")) Then
                        Rebuild(c, table, Sub(items)
                                              ' SQLite's identity is the primary key itself, so the table's other one goes.
                                              items.RemoveAll(Function(it) it.Count > 0 AndAlso (it(0).IsWord("PRIMARY") OrElse (it(0).IsWord("CONSTRAINT") AndAlso it.Count > 2 AndAlso it(2).IsWord("PRIMARY"))))
                                              For Each it In items
                                                  Dim pk = it.FindIndex(Function(t) t.IsWord("PRIMARY"))
                                                  If pk > 0 Then it.RemoveRange(pk, 2)
                                              Next
                                              items.Add(def)
                                          End Sub)
                    Else
                        done.Add("ALTER TABLE [" & table & "] ADD COLUMN " & Render(def))
                    End If
                Next
            ElseIf verb = "ALTER" AndAlso rest.Count > 1 Then
                If rest(0).IsWord("COLUMN") Then rest.RemoveAt(0)
                Dim def = ColumnDef(rest)
                Rebuild(c, table, Sub(items)
                                      Dim k = items.FindIndex(Function(it) it.Count > 0 AndAlso it(0).Bare.Equals(def(0).Bare, StringComparison.OrdinalIgnoreCase))
                                      If k < 0 Then Throw New SqlException("Invalid column name '" & def(0).Bare & "'.")
                                      Dim old = items(k), keep = old.FindIndex(Function(t) t.IsWord("PRIMARY") OrElse t.IsWord("REFERENCES") OrElse t.IsWord("CONSTRAINT") OrElse t.IsWord("UNIQUE"))
                                      items(k) = def.Concat(If(keep >= 0 AndAlso Not def.Any(Function(t) t.IsWord("AUTOINCREMENT")), old.Skip(keep), Enumerable.Empty(Of Tok))).ToList()
                                  End Sub)
            ElseIf verb = "DROP" AndAlso rest.Count > 1 AndAlso rest(0).IsWord("CONSTRAINT") Then
                Dim name = rest(1).Bare
                Rebuild(c, table, Sub(items)
                                      ' A name that matches no constraint leaves the items
                                      ' unchanged, unless it starts with PK_. The table is still
                                      ' rebuilt and no error is raised, where SQL Server reports
                                      ' that the name is not a constraint.
                                      Dim k = items.FindIndex(Function(it) it.Count > 1 AndAlso it(0).IsWord("CONSTRAINT") AndAlso it(1).Bare.Equals(name, StringComparison.OrdinalIgnoreCase))
                                      If k >= 0 Then items.RemoveAt(k) : Return
                                      For Each it In items
                                          Dim j = it.FindIndex(Function(t) t.IsWord("CONSTRAINT"))
                                          If j > 0 AndAlso j + 1 < it.Count AndAlso it(j + 1).Bare.Equals(name, StringComparison.OrdinalIgnoreCase) Then
                                              Dim e = it.FindIndex(j + 1, Function(t) t.IsWord("CONSTRAINT"))
                                              it.RemoveRange(j, If(e < 0, it.Count, e) - j)
                                              Return
                                          End If
                                      Next
                                      ' A primary key that SQL Server named itself (PK_T_1) is found by what it is.
                                      If name.StartsWith("PK_", StringComparison.OrdinalIgnoreCase) Then
                                          ' This removes whatever table-level primary key exists,
                                          ' whether or not its name matches. An identity column
                                          ' keeps its key, so that case is a no-op here, while SQL
                                          ' Server would drop the key named.
                                          items.RemoveAll(Function(it) it.Count > 0 AndAlso it(0).IsWord("PRIMARY"))
                                          For Each it In items
                                              Dim pk = it.FindIndex(Function(t) t.IsWord("PRIMARY"))
                                              If pk > 0 AndAlso Not it.Any(Function(t) t.IsWord("AUTOINCREMENT")) Then it.RemoveRange(pk, 2)
                                          Next
                                      End If
                                  End Sub)
            ElseIf verb = "DROP" AndAlso rest.Count > 1 AndAlso rest(0).IsWord("COLUMN") Then
                For Each col In SplitTop(rest.GetRange(1, rest.Count - 1))
                    done.Add("ALTER TABLE [" & table & "] DROP COLUMN " & Render(col))
                Next
            Else
                done.Add("ALTER TABLE [" & table & "] " & verb & " " & Render(rest))
            End If
            Return done
        End Function

        ''' <summary>SQLite cannot change a column or constraint in place: the table is made anew with the
        ''' changed definition and its rows copied over.</summary>
        Private Shared Sub Rebuild(c As SqliteConnection, table As String, change As Action(Of List(Of List(Of Tok))))
            Dim row As Object() = Nothing
            Using cmd As New SqliteCommand("SELECT name, sql FROM sqlite_master WHERE type='table' AND name=@p0 COLLATE NOCASE", c)
                cmd.Parameters.Add(New SqliteParameter("@p0", table))
                Using r = cmd.ExecuteReader()
                    If r.Read() Then row = {r.GetString(0), r.GetString(1)}
                End Using
            End Using
            If row Is Nothing Then Throw New SqlException("Cannot find the object """ & table & """ because it does not exist or you do not have permissions.")
            Dim toks = Tokenize(CStr(row(1)))
            Dim g = toks.FindIndex(Function(t) t.Kind = "g"c)
            Dim items = SplitTop(toks(g).Kids)
            Dim colsOf = Function(list As List(Of List(Of Tok))) list.Where(Function(it) it.Count > 0 AndAlso Not {"CONSTRAINT", "PRIMARY", "FOREIGN", "UNIQUE", "CHECK"}.Any(Function(w) it(0).IsWord(w))).Select(Function(it) it(0).Bare).ToList()
            Dim oldCols = colsOf(items)
            change(items)
            Dim common = colsOf(items).Where(Function(n) oldCols.Contains(n, StringComparer.OrdinalIgnoreCase)).Select(Function(n) "[" & n & "]")
            toks(g).Kids = JoinTop(items)
            toks(g - 1) = New Tok("i"c, "[__standin_new]")
            Dim indexes As New List(Of String)
            Using cmd As New SqliteCommand("SELECT sql FROM sqlite_master WHERE type='index' AND tbl_name=@p0 AND sql IS NOT NULL", c)
                cmd.Parameters.Add(New SqliteParameter("@p0", row(0)))
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        indexes.Add(r.GetString(0))
                    End While
                End Using
            End Using
            Dim cols = String.Join(", ", common)
            SqlServerEngine.Exec(c, "PRAGMA foreign_keys=OFF")
            ' Inside an open transaction foreign keys stay on, so the DROP first deletes the rows and with them the
            ' child rows of ON DELETE CASCADE keys: those are kept aside and put back once the table has its name again.
            Dim keep As New List(Of String), back As New List(Of String)
            Using cmd As New SqliteCommand("SELECT m.name, f.[from], f.[to] FROM sqlite_master m, pragma_foreign_key_list(m.name) f WHERE (SELECT foreign_keys FROM pragma_foreign_keys) AND m.type='table' AND f.[table]=@p0 COLLATE NOCASE AND f.on_delete='CASCADE'", c)
                cmd.Parameters.Add(New SqliteParameter("@p0", row(0)))
                Using r = cmd.ExecuteReader()
                    While r.Read()
                        keep.Add("CREATE TEMP TABLE [__standin_keep" & keep.Count & "] AS SELECT * FROM [" & r.GetString(0) & "] WHERE EXISTS (SELECT 1 FROM [" & CStr(row(0)) & "] p WHERE p.[" & r.GetString(2) & "]=[" & r.GetString(0) & "].[" & r.GetString(1) & "]); ")
                        back.Add("INSERT INTO [" & r.GetString(0) & "] SELECT * FROM [__standin_keep" & back.Count & "]; DROP TABLE [__standin_keep" & back.Count & "]; ")
                    End While
                End Using
            End Using
            ' A savepoint, not BEGIN, so that the rebuild also runs inside the caller's transaction, as SQL Server's does.
            Try
                SqlServerEngine.Exec(c, "SAVEPOINT standin_rebuild; " & Render(toks) & "; INSERT INTO [__standin_new](" & cols & ") SELECT " & cols & " FROM [" & CStr(row(0)) & "]; " & String.Concat(keep) & "DROP TABLE [" & CStr(row(0)) & "]; ALTER TABLE [__standin_new] RENAME TO [" & CStr(row(0)) & "]; " & String.Join("; ", indexes) & If(indexes.Count > 0, "; ", "") & String.Concat(back) & "RELEASE standin_rebuild")
            Catch
                SqlServerEngine.Exec(c, "ROLLBACK TO standin_rebuild; RELEASE standin_rebuild")
                Throw
            Finally
                SqlServerEngine.Exec(c, "PRAGMA foreign_keys=ON")
            End Try
        End Sub
    End Class

End Namespace
