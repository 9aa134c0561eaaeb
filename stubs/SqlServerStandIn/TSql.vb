' SqlServerStandIn: a stand-in for SQL Server used for development and tests, over PostgreSQL.
' TSql.vb: splits T-SQL text into statements and rewrites one statement into PostgreSQL:
' [X] -> "x", @name -> Npgsql placeholders, TOP -> LIMIT, CONVERT/CAST types, COUNT/SUM/AVG result types,
' LIKE -> ILIKE, NULL ordering, APPLY -> LATERAL, @@ROWCOUNT / SCOPE_IDENTITY() -> values; parses EXEC.
Option Strict On
Option Infer On

Friend Enum TK
    Space
    Comment
    Str
    Ident
    Word
    Var
    Num
    Op
    Raw     ' PostgreSQL text produced by the rewriting; later passes leave it alone
End Enum

Friend NotInheritable Class Tok
    Public Kind As TK
    Public Text As String

    Public Sub New(kind As TK, text As String)
        Me.Kind = kind : Me.Text = text
    End Sub

    Public Function IsWord(w As String) As Boolean
        Return Kind = TK.Word AndAlso String.Equals(Text, w, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function IsOp(s As String) As Boolean
        Return Kind = TK.Op AndAlso Text = s
    End Function

    Public Overrides Function ToString() As String
        Return Text
    End Function
End Class

''' <summary>Session values the rewriting substitutes (@@ROWCOUNT, SCOPE_IDENTITY()...).</summary>
Friend NotInheritable Class RewriteContext
    Public ScopeIdentity As Object
    Public RowCount As Long
    Public TranCount As Integer
    Public Spid As Integer
End Class

Friend NotInheritable Class Rewritten
    Public Sql As String
    ''' <summary>T-SQL variable names (lower case, with @); placeholder @spN stands for entry N-1.</summary>
    Public ReadOnly Params As New List(Of String)
    Public Verb As String = ""
    Public InsertTable As String
    Public ReadOnly InsertColumns As New List(Of String)
End Class

Friend NotInheritable Class ExecArg
    Public Name As String          ' lower case, without @; Nothing when positional
    Public Value As List(Of Tok)
    Public IsOutput As Boolean
    Public OutVar As String        ' the variable (lower case, with @) receiving an OUTPUT value
End Class

Friend NotInheritable Class ExecCall
    Public Schema As String = "dbo"
    Public Name As String
    Public ReturnVar As String
    Public ReadOnly Args As New List(Of ExecArg)
End Class

Friend Module TSql
    Private ReadOnly StatementStarts As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "SELECT", "INSERT", "UPDATE", "DELETE", "EXEC", "EXECUTE", "SET", "DECLARE", "BEGIN", "COMMIT", "ROLLBACK",
        "SAVE", "CREATE", "DROP", "ALTER", "TRUNCATE", "IF", "PRINT", "MERGE", "USE"}
    Private ReadOnly NoSplitAfter As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "UNION", "ALL", "EXCEPT", "INTERSECT", "(", ","}

    Public Function Q(name As String) As String
        Return """" & name.Replace("""", """""") & """"
    End Function

    Private Function R(text As String) As Tok
        Return New Tok(TK.Raw, text)
    End Function

    Private Function IsNameChar(c As Char) As Boolean
        Return Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "#"c OrElse c = "$"c OrElse c = "@"c
    End Function

    ' ---------------- tokenizer ----------------

    Public Function Tokenize(sql As String) As List(Of Tok)
        Dim res = New List(Of Tok)
        Dim i = 0, n = sql.Length
        While i < n
            Dim c = sql(i)
            Dim start = i
            Dim nx = If(i + 1 < n, sql(i + 1), ChrW(0))
            If Char.IsWhiteSpace(c) Then
                While i < n AndAlso Char.IsWhiteSpace(sql(i))
                    i += 1
                End While
                res.Add(New Tok(TK.Space, sql.Substring(start, i - start)))
            ElseIf c = "-"c AndAlso nx = "-"c Then
                While i < n AndAlso sql(i) <> ChrW(10)
                    i += 1
                End While
                res.Add(New Tok(TK.Comment, ""))
            ElseIf c = "/"c AndAlso nx = "*"c Then
                Dim depth = 0
                Do
                    If i + 1 < n AndAlso sql(i) = "/"c AndAlso sql(i + 1) = "*"c Then
                        depth += 1 : i += 2
                    ElseIf i + 1 < n AndAlso sql(i) = "*"c AndAlso sql(i + 1) = "/"c Then
                        depth -= 1 : i += 2
                    Else
                        i += 1
                    End If
                Loop While depth > 0 AndAlso i < n
                res.Add(New Tok(TK.Comment, ""))
            ElseIf c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso nx = "'"c) Then
                If c <> "'"c Then i += 1
                Dim q0 = i
                i += 1
                While i < n
                    If sql(i) = "'"c Then
                        If i + 1 < n AndAlso sql(i + 1) = "'"c Then
                            i += 2
                            Continue While
                        End If
                        i += 1
                        Exit While
                    End If
                    i += 1
                End While
                res.Add(New Tok(TK.Str, sql.Substring(q0, i - q0)))
            ElseIf c = "["c OrElse c = """"c Then
                Dim close = If(c = "["c, "]"c, """"c)
                Dim sb = New StringBuilder()
                i += 1
                While i < n
                    If sql(i) = close Then
                        If i + 1 < n AndAlso sql(i + 1) = close Then
                            sb.Append(close) : i += 2
                            Continue While
                        End If
                        i += 1
                        Exit While
                    End If
                    sb.Append(sql(i)) : i += 1
                End While
                res.Add(New Tok(TK.Ident, sb.ToString()))
            ElseIf c = "@"c Then
                i += 1
                While i < n AndAlso IsNameChar(sql(i))
                    i += 1
                End While
                res.Add(New Tok(TK.Var, sql.Substring(start, i - start)))
            ElseIf c = "0"c AndAlso (nx = "x"c OrElse nx = "X"c) Then
                i += 2
                While i < n AndAlso Uri.IsHexDigit(sql(i))
                    i += 1
                End While
                res.Add(New Tok(TK.Raw, "'\x" & sql.Substring(start + 2, i - start - 2) & "'::bytea"))
            ElseIf Char.IsDigit(c) OrElse (c = "."c AndAlso Char.IsDigit(nx)) Then
                While i < n AndAlso (Char.IsDigit(sql(i)) OrElse sql(i) = "."c)
                    i += 1
                End While
                If i < n AndAlso (sql(i) = "e"c OrElse sql(i) = "E"c) Then
                    Dim j = i + 1
                    If j < n AndAlso (sql(j) = "+"c OrElse sql(j) = "-"c) Then j += 1
                    If j < n AndAlso Char.IsDigit(sql(j)) Then
                        i = j
                        While i < n AndAlso Char.IsDigit(sql(i))
                            i += 1
                        End While
                    End If
                End If
                res.Add(New Tok(TK.Num, sql.Substring(start, i - start)))
            ElseIf Char.IsLetter(c) OrElse c = "_"c OrElse c = "#"c Then
                While i < n AndAlso IsNameChar(sql(i)) AndAlso sql(i) <> "@"c
                    i += 1
                End While
                res.Add(New Tok(TK.Word, sql.Substring(start, i - start)))
            Else
                Dim two = If(i + 1 < n, sql.Substring(i, 2), "")
                If two = "<>" OrElse two = "<=" OrElse two = ">=" OrElse two = "!=" OrElse two = "!<" OrElse two = "!>" OrElse two = "::" OrElse two = "||" Then
                    i += 2
                    res.Add(New Tok(TK.Op, two))
                Else
                    i += 1
                    res.Add(New Tok(TK.Op, c.ToString()))
                End If
            End If
        End While
        Return res
    End Function

    ''' <summary>Splits on ';' and before a keyword that starts a new statement at parenthesis depth 0
    ''' (T-SQL needs no separator); returns the significant tokens of each statement.</summary>
    Public Function SplitStatements(toks As List(Of Tok)) As List(Of List(Of Tok))
        Dim res = New List(Of List(Of Tok))
        Dim cur = New List(Of Tok)
        Dim depth = 0
        Dim mainVerb = False    ' a WITH statement has reached its SELECT/INSERT/UPDATE/DELETE
        For Each t In toks
            If t.Kind = TK.Space OrElse t.Kind = TK.Comment Then Continue For
            If depth = 0 AndAlso cur.Count > 0 AndAlso StartsStatement(t, cur, mainVerb) Then
                res.Add(cur) : cur = New List(Of Tok) : mainVerb = False
            End If
            If depth = 0 AndAlso t.IsOp(";") Then
                If cur.Count > 0 Then res.Add(cur) : cur = New List(Of Tok) : mainVerb = False
                Continue For
            End If
            ' SQL Server rejects GO as a syntax error, since only client tools such as sqlcmd
            ' treat it as a batch separator. Here a GO at the start of a statement is silently
            ' dropped.
            If depth = 0 AndAlso cur.Count = 0 AndAlso t.IsWord("GO") Then Continue For
            If depth = 0 AndAlso cur.Count > 0 AndAlso (t.IsWord("SELECT") OrElse t.IsWord("INSERT") OrElse t.IsWord("UPDATE") OrElse t.IsWord("DELETE")) Then mainVerb = True
            If t.IsOp("(") Then depth += 1
            If t.IsOp(")") AndAlso depth > 0 Then depth -= 1
            cur.Add(t)
        Next
        If cur.Count > 0 Then res.Add(cur)
        Return res
    End Function

    Private Function StartsStatement(t As Tok, cur As List(Of Tok), mainVerb As Boolean) As Boolean
        If t.Kind <> TK.Word OrElse Not StatementStarts.Contains(t.Text) Then Return False
        Dim prev = cur(cur.Count - 1)
        Dim first = cur(0)
        If NoSplitAfter.Contains(prev.Text) OrElse prev.IsWord("THEN") OrElse prev.IsWord("AS") Then Return False
        If first.IsWord("WITH") AndAlso Not mainVerb Then Return False
        If first.IsWord("CREATE") OrElse first.IsWord("ALTER") Then Return False
        Select Case t.Text.ToUpperInvariant()
            Case "SELECT" : Return Not (first.IsWord("INSERT") AndAlso Not cur.Exists(Function(x) x.IsWord("VALUES")))
            Case "UPDATE", "DELETE" : Return Not (prev.IsWord("FOR") OrElse prev.IsWord("ON"))
            Case "SET" : Return Not (first.IsWord("UPDATE") OrElse prev.IsWord("DELETE") OrElse prev.IsWord("UPDATE"))
        End Select
        Return True
    End Function

    ' ---------------- helpers ----------------

    Private Function MatchParen(t As List(Of Tok), open As Integer) As Integer
        Dim depth = 0
        For i = open To t.Count - 1
            If t(i).IsOp("(") Then depth += 1
            If t(i).IsOp(")") Then
                depth -= 1
                If depth = 0 Then Return i
            End If
        Next
        Throw New SqlError(102, "Incorrect syntax: unbalanced parentheses.")
    End Function

    ''' <summary>Index of the first token at depth 0 between from and stopAt (exclusive) that matches, or -1.</summary>
    Private Function FindTop(t As List(Of Tok), from As Integer, stopAt As Integer, pred As Func(Of Tok, Boolean), Optional lastOne As Boolean = False) As Integer
        Dim depth = 0, found = -1
        For i = from To stopAt - 1
            If depth = 0 AndAlso pred(t(i)) Then
                found = i
                If Not lastOne Then Return i
            End If
            If t(i).IsOp("(") Then depth += 1
            If t(i).IsOp(")") Then depth -= 1
        Next
        Return found
    End Function

    ''' <summary>SQL Server type name (tokens, e.g. NVarChar ( 50 )) to a PostgreSQL type.</summary>
    Public Function MapType(toks As List(Of Tok)) As String
        If toks.Count = 0 Then Throw New SqlError(102, "Incorrect syntax: missing type name.")
        If toks.Count = 1 AndAlso toks(0).Kind = TK.Raw AndAlso Not toks(0).Text.StartsWith("""", StringComparison.Ordinal) Then Return toks(0).Text
        Dim name = toks(0).Text.Trim(""""c).ToLowerInvariant()
        Dim args = ""
        If toks.Count > 2 AndAlso toks(1).IsOp("(") Then
            Dim sb = New StringBuilder()
            For k = 2 To toks.Count - 2
                sb.Append(toks(k).Text)
            Next
            args = sb.ToString().ToLowerInvariant()
        End If
        Dim n = 0
        Integer.TryParse(args, n)
        Select Case name
            Case "int", "integer" : Return "integer"
            Case "bigint" : Return "bigint"
            ' tinyint becomes smallint, so negative values and values above 255 are accepted,
            ' where SQL Server's tinyint only holds 0 to 255.
            Case "smallint", "tinyint" : Return "smallint"
            Case "bit" : Return "boolean"
            Case "money", "smallmoney" : Return "numeric(19,4)"
            Case "decimal", "numeric", "dec" : Return If(args = "", "numeric(18,0)", "numeric(" & args & ")")
            Case "float" : Return If(args <> "" AndAlso n <= 24, "real", "double precision")
            Case "real" : Return "real"
            ' SQL Server's datetime keeps time in 1/300 second steps (.000, .003, .007), while
            ' timestamp(3) keeps any millisecond, so stored values can differ from what SQL Server
            ' would store.
            Case "datetime" : Return "timestamp(3)"
            Case "smalldatetime" : Return "timestamp(0)"
            ' SQL Server allows datetime2(7) with 100 ns precision, and the default is 7.
            ' PostgreSQL stops at 6, so the seventh digit is lost.
            Case "datetime2" : Return "timestamp(" & If(args = "", 6, Math.Min(n, 6)).ToString(CultureInfo.InvariantCulture) & ")"
            Case "date" : Return "date"
            ' A precision given to time, such as time(3), is dropped here and PostgreSQL's default
            ' precision is used instead.
            Case "time" : Return "time"
            ' PostgreSQL's timestamptz does not keep the offset, unlike SQL Server's
            ' datetimeoffset, which stores it with the value.
            Case "datetimeoffset" : Return "timestamptz"
            ' A varchar or nvarchar with no length becomes unbounded here. SQL Server treats it as
            ' length 1 in a declaration and length 30 in CAST or CONVERT.
            Case "varchar", "nvarchar", "sysname" : Return If(args = "" OrElse args = "max", If(args = "", "varchar", "text"), "varchar(" & args & ")")
            Case "char", "nchar" : Return If(args = "", "char(1)", "char(" & args & ")")
            Case "text", "ntext", "xml", "sql_variant" : Return "text"
            Case "uniqueidentifier" : Return "uuid"
            Case "binary", "varbinary", "image", "rowversion", "timestamp" : Return "bytea"
        End Select
        Return name & If(args = "", "", "(" & args & ")")
    End Function

    Private Function DateUnit(u As String) As String
        Select Case u.ToLowerInvariant()
            Case "yy", "yyyy", "year" : Return "year"
            Case "qq", "q", "quarter" : Return "quarter"
            Case "mm", "m", "month" : Return "month"
            Case "dy", "y", "dayofyear" : Return "dayofyear"
            Case "dd", "d", "day" : Return "day"
            Case "wk", "ww", "week" : Return "week"
            Case "dw", "w", "weekday" : Return "weekday"
            Case "hh", "hour" : Return "hour"
            Case "mi", "n", "minute" : Return "minute"
            Case "ss", "s", "second" : Return "second"
            Case "ms", "millisecond" : Return "millisecond"
        End Select
        Return u.ToLowerInvariant()
    End Function

    ' ---------------- rewriting ----------------

    Public Function Rewrite(stmt As List(Of Tok), ctx As RewriteContext) As Rewritten
        Dim t = New List(Of Tok)(stmt.Count + 8)
        For Each x In stmt
            t.Add(New Tok(x.Kind, x.Text))
        Next
        Dim res = New Rewritten()
        If t.Count > 0 AndAlso t(0).Kind = TK.Word Then res.Verb = t(0).Text.ToUpperInvariant()
        Normalize(t, ctx)
        Functions(t, ctx)
        Top(t)
        Misc(t)
        NullOrdering(t)
        If res.Verb = "INSERT" Then InsertInfo(t, res)
        res.Sql = Join(t, res.Params)
        Return res
    End Function

    Private Sub Normalize(t As List(Of Tok), ctx As RewriteContext)
        For i = 0 To t.Count - 1
            Dim x = t(i)
            Select Case x.Kind
                Case TK.Ident
                    t(i) = R(Q(x.Text.ToLowerInvariant()))
                Case TK.Var
                    If x.Text.StartsWith("@@", StringComparison.Ordinal) Then
                        Select Case x.Text.Substring(2).ToUpperInvariant()
                            Case "ROWCOUNT" : t(i) = R(ctx.RowCount.ToString(CultureInfo.InvariantCulture))
                            ' Here @@IDENTITY gives the same value as SCOPE_IDENTITY(). In SQL
                            ' Server, @@IDENTITY also reports identity values inserted by triggers
                            ' and other scopes of the session.
                            Case "IDENTITY" : t(i) = R(IdentityLiteral(ctx))
                            Case "TRANCOUNT" : t(i) = R(ctx.TranCount.ToString(CultureInfo.InvariantCulture))
                            Case "SPID" : t(i) = R(ctx.Spid.ToString(CultureInfo.InvariantCulture))
                            ' Here @@ERROR is always 0 and @@DATEFIRST is always 7. SQL Server
                            ' reports the last statement's error number and the current SET
                            ' DATEFIRST setting.
                            Case "ERROR" : t(i) = R("0")
                            Case "DATEFIRST" : t(i) = R("7")
                            Case "VERSION" : t(i) = R("'Microsoft SQL Server 2012 (SqlServerStandIn over ' || version() || ')'")
                            ' Other global variables that SQL Server supplies, such as
                            ' @@FETCH_STATUS or @@SERVERNAME, are refused here with error 137.
                            Case Else : Throw New SqlError(137, "Unsupported global variable " & x.Text)
                        End Select
                    End If
            End Select
        Next
    End Sub

    Private Function IdentityLiteral(ctx As RewriteContext) As String
        If ctx.ScopeIdentity Is Nothing OrElse TypeOf ctx.ScopeIdentity Is DBNull Then Return "CAST(NULL AS numeric(38,0))"
        Return Convert.ToString(ctx.ScopeIdentity, CultureInfo.InvariantCulture)
    End Function

    Private Sub Functions(t As List(Of Tok), ctx As RewriteContext)
        Dim i = 0
        While i < t.Count
            Dim w = t(i)
            If w.Kind = TK.Word AndAlso i + 1 < t.Count AndAlso t(i + 1).IsOp("(") AndAlso Not (i > 0 AndAlso t(i - 1).IsOp(".")) Then
                Dim close = MatchParen(t, i + 1)
                Select Case w.Text.ToUpperInvariant()
                    Case "ISNULL" : t(i) = R("coalesce")
                    Case "COUNT_BIG" : t(i) = R("count")
                    Case "COUNT"
                        t(i) = R("count")
                        If Not (close + 1 < t.Count AndAlso t(close + 1).IsWord("OVER")) Then
                            t.InsertRange(close + 1, {R("AS"), R("integer"), R(")")})
                            t.InsertRange(i, {R("CAST"), R("(")})
                            i += 2
                        End If
                    Case "SUM" : t(i) = R("dbo.tsum")
                    Case "AVG" : t(i) = R("dbo.tavg")
                    Case "CONVERT"
                        Dim comma = FindTop(t, i + 2, close, Function(x) x.IsOp(","))
                        If comma > 0 Then
                            Dim typ = MapType(t.GetRange(i + 2, comma - i - 2))
                            Dim exprEnd = FindTop(t, comma + 1, close, Function(x) x.IsOp(","))
                            If exprEnd < 0 Then exprEnd = close
                            Dim repl = New List(Of Tok) From {R("CAST"), New Tok(TK.Op, "(")}
                            repl.AddRange(t.GetRange(comma + 1, exprEnd - comma - 1))
                            repl.AddRange({R("AS"), R(typ), New Tok(TK.Op, ")")})
                            t.RemoveRange(i, close - i + 1)
                            t.InsertRange(i, repl)
                        End If
                    Case "CAST"
                        Dim asPos = FindTop(t, i + 2, close, Function(x) x.IsWord("AS"), True)
                        If asPos > 0 Then
                            Dim typ = MapType(t.GetRange(asPos + 1, close - asPos - 1))
                            t.RemoveRange(asPos, close - asPos)
                            t.InsertRange(asPos, {R("AS"), R(typ)})
                        End If
                        t(i) = R("CAST")
                    Case "DATEADD", "DATEDIFF", "DATEPART", "DATENAME", "DATEDIFF_BIG"
                        If t(i + 2).Kind = TK.Word Then t(i + 2) = New Tok(TK.Str, "'" & DateUnit(t(i + 2).Text) & "'")
                        If w.Text.ToUpperInvariant() = "DATEDIFF_BIG" Then t(i) = R("datediff")
                    Case "SCOPE_IDENTITY"
                        t.RemoveRange(i, close - i + 1)
                        t.Insert(i, R(IdentityLiteral(ctx)))
                End Select
            End If
            i += 1
        End While
    End Sub

    Private Sub Top(t As List(Of Tok))
        For i = t.Count - 1 To 1 Step -1
            If Not (t(i).IsWord("TOP") AndAlso (t(i - 1).IsWord("SELECT") OrElse t(i - 1).IsWord("DISTINCT") OrElse t(i - 1).IsWord("ALL"))) Then Continue For
            If i + 1 >= t.Count Then Continue For
            Dim lastTok = If(t(i + 1).IsOp("("), MatchParen(t, i + 1), i + 1)
            Dim expr = t.GetRange(i + 1, lastTok - i)
            If lastTok + 1 < t.Count AndAlso (t(lastTok + 1).IsWord("PERCENT") OrElse t(lastTok + 1).IsWord("WITH")) Then
                Throw New SqlError(102, "TOP ... PERCENT / WITH TIES is not supported by the stand-in.")
            End If
            t.RemoveRange(i, lastTok - i + 1)
            Dim depth = 0, j = i
            While j < t.Count
                Dim x = t(j)
                If x.IsOp("(") Then
                    depth += 1
                ElseIf x.IsOp(")") Then
                    If depth = 0 Then Exit While
                    depth -= 1
                ElseIf depth = 0 AndAlso (x.IsWord("UNION") OrElse x.IsWord("EXCEPT") OrElse x.IsWord("INTERSECT")) Then
                    Exit While
                End If
                j += 1
            End While
            expr.Insert(0, R("LIMIT"))
            t.InsertRange(j, expr)
        Next
    End Sub

    Private Sub Misc(t As List(Of Tok))
        If t.Count > 1 AndAlso t(0).IsWord("DELETE") AndAlso Not t(1).IsWord("FROM") Then t.Insert(1, R("FROM"))
        If t.Count > 1 AndAlso t(0).IsWord("INSERT") AndAlso Not t(1).IsWord("INTO") Then t.Insert(1, R("INTO"))
        If t.Count > 1 AndAlso t(0).IsWord("TRUNCATE") Then t.Add(R("RESTART IDENTITY"))    ' SQL Server reseeds the identity
        Dim i = 0
        While i < t.Count
            Dim x = t(i)
            If x.IsWord("LIKE") Then
                ' Under ILIKE, matching ignores case as the announced CI collation would. However,
                ' PostgreSQL patterns only know % and _, so T-SQL's [abc] and [^abc] character
                ' classes are matched as literal text.
                t(i) = R("ILIKE")
            ElseIf x.IsOp("!<") Then
                t(i) = New Tok(TK.Op, ">=")
            ElseIf x.IsOp("!>") Then
                t(i) = New Tok(TK.Op, "<=")
            ElseIf x.IsWord("CROSS") AndAlso i + 1 < t.Count AndAlso t(i + 1).IsWord("APPLY") Then
                t(i) = R("CROSS JOIN LATERAL") : t.RemoveAt(i + 1)
            ElseIf x.IsWord("OUTER") AndAlso i + 1 < t.Count AndAlso t(i + 1).IsWord("APPLY") Then
                t(i) = R("LEFT JOIN LATERAL") : t.RemoveAt(i + 1)
                Dim j = i + 1
                While j < t.Count AndAlso Not t(j).IsOp("(")
                    j += 1
                End While
                If j < t.Count Then
                    j = MatchParen(t, j) + 1
                    If j < t.Count AndAlso t(j).IsWord("AS") Then j += 1
                    If j < t.Count AndAlso (t(j).Kind = TK.Raw OrElse (t(j).Kind = TK.Word AndAlso Not StatementStarts.Contains(t(j).Text) AndAlso
                        Not {"WHERE", "ORDER", "GROUP", "LEFT", "INNER", "CROSS", "OUTER", "JOIN", "ON", "HAVING", "UNION"}.Contains(t(j).Text.ToUpperInvariant()))) Then j += 1
                    t.Insert(j, R("ON TRUE"))
                End If
            ElseIf x.IsWord("WITH") AndAlso i + 2 < t.Count AndAlso t(i + 1).IsOp("(") AndAlso
                {"NOLOCK", "READUNCOMMITTED", "ROWLOCK", "UPDLOCK", "HOLDLOCK", "READPAST", "TABLOCK"}.Contains(t(i + 2).Text.ToUpperInvariant()) Then
                ' These table hints are removed and have no effect. For example, NOLOCK does not
                ' give SQL Server's dirty reads.
                t.RemoveRange(i, MatchParen(t, i + 1) - i + 1)
                Continue While
            End If
            i += 1
        End While
    End Sub

    ''' <summary>SQL Server sorts NULL first ascending and last descending; PostgreSQL the other way.</summary>
    Private Sub NullOrdering(t As List(Of Tok))
        Dim i = 0
        While i < t.Count - 1
            If t(i).IsWord("ORDER") AndAlso t(i + 1).IsWord("BY") Then
                Dim j = i + 2, depth = 0, itemStart = j
                Dim inserts = New List(Of KeyValuePair(Of Integer, String))
                Do
                    Dim atEnd = j >= t.Count
                    If Not atEnd AndAlso depth = 0 Then
                        Dim x = t(j)
                        atEnd = x.IsOp(")") OrElse x.IsOp(",") OrElse x.IsOp(";") OrElse (x.Kind = TK.Raw AndAlso x.Text = "LIMIT") OrElse
                            x.IsWord("OFFSET") OrElse x.IsWord("FETCH") OrElse x.IsWord("FOR") OrElse x.IsWord("UNION") OrElse
                            x.IsWord("EXCEPT") OrElse x.IsWord("INTERSECT") OrElse x.IsWord("LIMIT") OrElse x.IsWord("ROWS") OrElse x.IsWord("RANGE")
                    End If
                    If atEnd Then
                        If j > itemStart AndAlso Not t.GetRange(itemStart, j - itemStart).Exists(Function(y) y.IsWord("NULLS")) Then
                            inserts.Add(New KeyValuePair(Of Integer, String)(j, If(t(j - 1).IsWord("DESC"), "NULLS LAST", "NULLS FIRST")))
                        End If
                        If j < t.Count AndAlso t(j).IsOp(",") Then
                            j += 1 : itemStart = j
                            Continue Do
                        End If
                        Exit Do
                    End If
                    If t(j).IsOp("(") Then depth += 1
                    If t(j).IsOp(")") Then depth -= 1
                    j += 1
                Loop
                For k = inserts.Count - 1 To 0 Step -1
                    t.Insert(inserts(k).Key, R(inserts(k).Value))
                Next
                i += 2
            Else
                i += 1
            End If
        End While
    End Sub

    Private Sub InsertInfo(t As List(Of Tok), res As Rewritten)
        Dim i = 2
        Dim sb = New StringBuilder()
        While i < t.Count AndAlso (t(i).Kind = TK.Raw OrElse t(i).Kind = TK.Word OrElse t(i).IsOp(".")) AndAlso
            Not (t(i).IsWord("VALUES") OrElse t(i).IsWord("SELECT") OrElse t(i).IsWord("DEFAULT") OrElse t(i).IsWord("OUTPUT"))
            sb.Append(If(t(i).Kind = TK.Word, t(i).Text.ToLowerInvariant(), t(i).Text))
            i += 1
        End While
        If sb.Length = 0 Then Return
        res.InsertTable = sb.ToString()
        If i < t.Count AndAlso t(i).IsOp("(") Then
            Dim close = MatchParen(t, i)
            For k = i + 1 To close - 1
                If t(k).Kind = TK.Raw Then res.InsertColumns.Add(t(k).Text.Trim(""""c))
                If t(k).Kind = TK.Word Then res.InsertColumns.Add(t(k).Text.ToLowerInvariant())
            Next
        End If
    End Sub

    Private Function Join(t As List(Of Tok), params As List(Of String)) As String
        Dim sb = New StringBuilder()
        For k = 0 To t.Count - 1
            Dim x = t(k)
            Dim s = x.Text
            If x.Kind = TK.Var Then
                Dim name = x.Text.ToLowerInvariant()
                Dim idx = params.IndexOf(name)
                If idx < 0 Then params.Add(name) : idx = params.Count - 1
                s = "@sp" & (idx + 1).ToString(CultureInfo.InvariantCulture)
            End If
            If sb.Length > 0 AndAlso Not x.IsOp(".") AndAlso Not t(k - 1).IsOp(".") Then sb.Append(" "c)
            sb.Append(s)
        Next
        Return sb.ToString()
    End Function

    ' ---------------- EXEC ----------------

    ''' <summary>EXEC [@ret =] [schema.]proc [[@name =] value [OUTPUT], ...]</summary>
    Public Function ParseExec(s As List(Of Tok)) As ExecCall
        Dim c = New ExecCall()
        Dim i = 1
        If i + 1 < s.Count AndAlso s(i).Kind = TK.Var AndAlso s(i + 1).IsOp("=") Then
            c.ReturnVar = s(i).Text.ToLowerInvariant() : i += 2
        End If
        Dim parts = New List(Of String)
        Do While i < s.Count
            parts.Add(s(i).Text)
            i += 1
            If i < s.Count AndAlso s(i).IsOp(".") Then i += 1 Else Exit Do
        Loop
        If parts.Count = 0 Then Throw New SqlError(102, "Incorrect syntax near 'EXEC'.")
        c.Name = parts(parts.Count - 1).ToLowerInvariant()
        If parts.Count >= 2 AndAlso parts(parts.Count - 2) <> "" Then c.Schema = parts(parts.Count - 2).ToLowerInvariant()
        While i < s.Count
            Dim a = New ExecArg()
            If i + 1 < s.Count AndAlso s(i).Kind = TK.Var AndAlso s(i + 1).IsOp("=") Then
                a.Name = s(i).Text.Substring(1).ToLowerInvariant() : i += 2
            End If
            Dim start = i, depth = 0
            While i < s.Count AndAlso Not (depth = 0 AndAlso s(i).IsOp(","))
                If s(i).IsOp("(") Then depth += 1
                If s(i).IsOp(")") Then depth -= 1
                i += 1
            End While
            Dim v = s.GetRange(start, i - start)
            If v.Count > 0 AndAlso (v(v.Count - 1).IsWord("OUTPUT") OrElse v(v.Count - 1).IsWord("OUT")) Then
                a.IsOutput = True : v.RemoveAt(v.Count - 1)
            End If
            a.Value = v
            If v.Count = 1 AndAlso v(0).Kind = TK.Var Then a.OutVar = v(0).Text.ToLowerInvariant()
            c.Args.Add(a)
            i += 1
        End While
        Return c
    End Function
End Module

''' <summary>An error reported to the client with a SQL Server error number.</summary>
Friend NotInheritable Class SqlError
    Inherits Exception
    Public ReadOnly Number As Integer
    Public ReadOnly Severity As Integer

    Public Sub New(number As Integer, message As String, Optional severity As Integer = 16)
        MyBase.New(message)
        Me.Number = number : Me.Severity = severity
    End Sub
End Class
