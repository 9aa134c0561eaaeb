' SqlServerStandIn: a stand-in for SQL Server used for development and tests, over PostgreSQL.
' Executor.vb: runs rewritten statements on PostgreSQL through one Npgsql connection per client session:
' result sets, row counts, SCOPE_IDENTITY() through the identity column, EXEC mapped to function calls,
' transactions.
Option Strict On
Option Infer On

Imports Npgsql
Imports NpgsqlTypes

''' <summary>A T-SQL variable: an RPC parameter or an output target.</summary>
Friend NotInheritable Class SqlVar
    Public Name As String          ' lower case, with @
    Public WireName As String      ' as the client sent it
    Public Type As TdsType
    Public Value As Object = DBNull.Value
    Public IsOutput As Boolean
    Public Ordinal As Integer
End Class

Friend NotInheritable Class ProcInfo
    Public Kind As String          ' f = function, p = procedure
    Public RetSet As Boolean
    Public RetTypType As String    ' b base, c composite, p pseudo (void, record)...
    Public ArgNames As String()
    Public ArgModes As String()    ' i, o, b (inout), v (variadic), t (table column)
End Class

Friend NotInheritable Class Executor
    Public Const DONE_MORE As Integer = &H1, DONE_ERROR As Integer = &H2, DONE_COUNT As Integer = &H10
    Public Const CMD_SELECT As Integer = &HC1, CMD_INSERT As Integer = &HC3, CMD_DELETE As Integer = &HC4
    Public Const CMD_UPDATE As Integer = &HC5, CMD_EXEC As Integer = &HE0

    Private ReadOnly connString As String
    Private conn As NpgsqlConnection
    Public Tx As NpgsqlTransaction
    Private txId As Long
    Public ScopeIdentity As Object
    Public LastRowCount As Long
    Public ReadOnly Spid As Integer
    Public ReadOnly Verbose As Boolean

    Public Sub New(connString As String, spid As Integer, verbose As Boolean)
        Me.connString = connString : Me.Spid = spid : Me.Verbose = verbose
    End Sub

    Public Sub Open()
        If conn IsNot Nothing AndAlso conn.State = ConnectionState.Open Then Return
        If conn IsNot Nothing Then conn.Dispose()
        Tx = Nothing
        conn = New NpgsqlConnection(connString)
        conn.Open()
    End Sub

    Public Sub Close()
        Try
            If Tx IsNot Nothing Then Tx.Rollback()
        Catch
        End Try
        Tx = Nothing
        If conn IsNot Nothing Then conn.Dispose()
        conn = Nothing
    End Sub

    ''' <summary>Connection reset (packet status 0x08): roll back, forget session values; 0x10 keeps the transaction.</summary>
    Public Sub Reset(keepTransaction As Boolean)
        ' Only the transaction, SCOPE_IDENTITY and the row count are reset. The PostgreSQL session
        ' keeps its temporary tables and settings, which SQL Server's connection reset would
        ' discard.
        If Tx IsNot Nothing AndAlso Not keepTransaction Then
            Try
                Tx.Rollback()
            Catch
            End Try
            Tx = Nothing
        End If
        ScopeIdentity = Nothing
        LastRowCount = 0
    End Sub

    ' ---------------- transactions ----------------

    Public Sub BeginTran(iso As Integer, resp As Response)
        ' SQL Server nests BEGIN TRAN by raising @@TRANCOUNT. Here a second BEGIN fails with 3902,
        ' and Context reports a transaction count of only 0 or 1, so one COMMIT always ends all
        ' the work.
        If Tx IsNot Nothing Then Throw New SqlError(3902, "The stand-in does not support nested transactions.")
        ' Levels follow the TDS codes: 1 read uncommitted, 2 read committed, 3 repeatable read, 4
        ' serializable, 5 snapshot. PostgreSQL runs read uncommitted as read committed, and
        ' snapshot becomes its repeatable read, which is snapshot isolation.
        Dim level = IsolationLevel.ReadCommitted
        Select Case iso
            Case 1 : level = IsolationLevel.ReadUncommitted
            Case 3, 5 : level = IsolationLevel.RepeatableRead
            Case 4 : level = IsolationLevel.Serializable
        End Select
        Tx = conn.BeginTransaction(level)
        txId += 1
        resp.EnvChange(8, BitConverter.GetBytes(txId), New Byte() {})
    End Sub

    Public Sub CommitTran(resp As Response)
        If Tx Is Nothing Then Throw New SqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        Dim t = Tx
        Tx = Nothing
        Try
            t.Commit()
        Catch
            resp.EnvChange(10, New Byte() {}, BitConverter.GetBytes(txId))
            Throw
        End Try
        resp.EnvChange(9, New Byte() {}, BitConverter.GetBytes(txId))
    End Sub

    Public Sub RollbackTran(resp As Response, Optional savepoint As String = Nothing)
        If Tx Is Nothing Then Throw New SqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        If Not String.IsNullOrEmpty(savepoint) Then
            Tx.Rollback(SavepointName(savepoint))
            Return
        End If
        Dim t = Tx
        Tx = Nothing
        Try
            t.Rollback()
        Catch
        End Try
        resp.EnvChange(10, New Byte() {}, BitConverter.GetBytes(txId))
    End Sub

    Public Sub SaveTran(name As String)
        If Tx Is Nothing Then Throw New SqlError(628, "Cannot issue SAVE TRANSACTION when there is no active transaction.")
        Tx.Save(SavepointName(name))
    End Sub

    Private Shared Function SavepointName(name As String) As String
        Dim sb = New System.Text.StringBuilder("sp_")
        For Each c In name
            sb.Append(If(Char.IsLetterOrDigit(c), Char.ToLowerInvariant(c), "_"c))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Inside a transaction each request runs under a savepoint, so that a failed statement does not
    ''' abort the whole PostgreSQL transaction (SQL Server keeps it usable).</summary>
    Public Function BeginRequest() As NpgsqlTransaction
        Open()
        If Tx IsNot Nothing Then Tx.Save("standin_request")
        Return Tx
    End Function

    Public Sub EndRequest(started As NpgsqlTransaction, ok As Boolean)
        If started Is Nothing OrElse started IsNot Tx Then Return
        Try
            If ok Then Tx.Release("standin_request") Else Tx.Rollback("standin_request")
        Catch ex As Exception
            If Verbose Then Console.Error.WriteLine("[{0}] savepoint: {1}", Spid, ex.Message)
        End Try
    End Sub

    ' ---------------- statements ----------------

    Public Sub RunText(sql As String, vars As Dictionary(Of String, SqlVar), resp As Response, inProc As Boolean)
        If Verbose Then Console.Error.WriteLine("[{0}] T-SQL: {1}", Spid, sql)
        For Each stmt In SplitStatements(Tokenize(sql))
            RunStatement(stmt, vars, resp, inProc)
        Next
    End Sub

    Private Function Context() As RewriteContext
        Return New RewriteContext With {.ScopeIdentity = ScopeIdentity, .RowCount = LastRowCount, .TranCount = If(Tx Is Nothing, 0, 1), .Spid = Spid}
    End Function

    Private Sub RunStatement(stmt As List(Of Tok), vars As Dictionary(Of String, SqlVar), resp As Response, inProc As Boolean)
        Dim verb = If(stmt(0).Kind = TK.Word, stmt(0).Text.ToUpperInvariant(), "")
        Dim second = If(stmt.Count > 1 AndAlso stmt(1).Kind = TK.Word, stmt(1).Text.ToUpperInvariant(), "")
        Select Case verb
            Case "EXEC", "EXECUTE"
                Dim c = ParseExec(stmt)
                Dim rv = RunProc(c, vars, resp, inProc)
                If c.ReturnVar IsNot Nothing Then SetVar(vars, c.ReturnVar, rv)
                Return
            ' SET, USE and PRINT are acknowledged and do nothing: no option changes, no database
            ' switch, no message. They also leave @@ROWCOUNT as it was, where SQL Server resets it
            ' to 0.
            Case "SET", "USE", "PRINT"
                resp.Done(inProc, 0, 0, 0)
                Return
            Case "BEGIN"
                If second = "TRAN" OrElse second = "TRANSACTION" Then
                    BeginTran(2, resp) : resp.Done(inProc, 0, 0, 0)
                    Return
                End If
            Case "COMMIT"
                CommitTran(resp) : resp.Done(inProc, 0, 0, 0)
                Return
            Case "ROLLBACK"
                ' The third token is always taken as a savepoint name. So ROLLBACK TRAN with the
                ' name given at BEGIN TRAN, which SQL Server accepts for the whole transaction,
                ' fails here because no such savepoint exists.
                Dim name = If(stmt.Count > 2, stmt(2).Text, Nothing)
                RollbackTran(resp, name) : resp.Done(inProc, 0, 0, 0)
                Return
            Case "SAVE"
                SaveTran(stmt(stmt.Count - 1).Text) : resp.Done(inProc, 0, 0, 0)
                Return
        End Select

        Dim rw = Rewrite(stmt, Context())
        Dim sql = rw.Sql
        Dim identCol As String = Nothing
        If rw.Verb = "INSERT" AndAlso rw.InsertTable IsNot Nothing AndAlso sql.IndexOf(" RETURNING ", StringComparison.OrdinalIgnoreCase) < 0 Then
            identCol = IdentityColumn(rw.InsertTable)
            If identCol IsNot Nothing Then sql &= " RETURNING " & Q(identCol)
        End If
        Dim count As Long
        Using cmd = NewCommand(sql, rw.Params, vars, Tx)
            Using rd = cmd.ExecuteReader()
                If identCol IsNot Nothing Then
                    Dim last As Object = Nothing
                    While rd.Read()
                        count += 1 : last = rd.GetValue(0)
                    End While
                    If last IsNot Nothing Then ScopeIdentity = last
                    resp.Done(inProc, DONE_COUNT, CMD_INSERT, count)
                ElseIf rd.FieldCount > 0 Then
                    count = WriteResult(rd, resp)
                    resp.Done(inProc, DONE_COUNT, If(verb = "INSERT", CMD_INSERT, If(verb = "UPDATE", CMD_UPDATE, If(verb = "DELETE", CMD_DELETE, CMD_SELECT))), count)
                Else
                    rd.Close()
                    count = rd.RecordsAffected
                    Select Case verb
                        Case "INSERT" : resp.Done(inProc, DONE_COUNT, CMD_INSERT, count)
                        Case "UPDATE" : resp.Done(inProc, DONE_COUNT, CMD_UPDATE, count)
                        Case "DELETE", "MERGE" : resp.Done(inProc, DONE_COUNT, CMD_DELETE, count)
                        Case Else
                            count = 0
                            resp.Done(inProc, 0, 0, 0)
                    End Select
                End If
            End Using
        End Using
        LastRowCount = Math.Max(count, 0)
        ' SET IDENTITY_INSERT is ignored, so an explicit value in the identity column is accepted
        ' here, where SQL Server refuses it without that setting; sync_identity then runs for the
        ' table and column.
        If identCol IsNot Nothing AndAlso rw.InsertColumns.Contains(identCol) Then
            Using cmd = NewCommand("SELECT dbo.sync_identity(@t, @c)", Nothing, Nothing, Tx)
                cmd.Parameters.AddWithValue("t", rw.InsertTable)
                cmd.Parameters.AddWithValue("c", identCol)
                cmd.ExecuteNonQuery()
            End Using
        End If
    End Sub

    Private Function NewCommand(sql As String, params As List(Of String), vars As Dictionary(Of String, SqlVar), t As NpgsqlTransaction) As NpgsqlCommand
        If Verbose Then Console.Error.WriteLine("[{0}] pg: {1}", Spid, sql)
        Dim cmd = New NpgsqlCommand(sql, conn, t)
        If params IsNot Nothing Then
            For i = 0 To params.Count - 1
                Dim v As SqlVar = Nothing
                If vars Is Nothing OrElse Not vars.TryGetValue(params(i), v) Then
                    cmd.Dispose()
                    Throw New SqlError(137, String.Format(CultureInfo.InvariantCulture, "Must declare the scalar variable ""{0}"".", params(i)))
                End If
                Dim p = New NpgsqlParameter("sp" & (i + 1).ToString(CultureInfo.InvariantCulture), PgType(v.Type))
                p.Value = If(v.Value, DBNull.Value)
                cmd.Parameters.Add(p)
            Next
        End If
        Return cmd
    End Function

    ' (VB does not tell NpgsqlDbType.TimestampTz from the obsolete TimestampTZ apart; both are 26.)
    Private Shared ReadOnly TimestampWithZone As NpgsqlDbType = CType([Enum].Parse(GetType(NpgsqlDbType), "TimestampTz"), NpgsqlDbType)

    Private Shared Function PgType(t As TdsType) As NpgsqlDbType
        Select Case t.Code
            Case INT1, INT2 : Return NpgsqlDbType.Smallint
            Case INT4 : Return NpgsqlDbType.Integer
            Case INT8 : Return NpgsqlDbType.Bigint
            Case INTN : Return If(t.Size <= 2, NpgsqlDbType.Smallint, If(t.Size = 4, NpgsqlDbType.Integer, NpgsqlDbType.Bigint))
            Case BIT, BITN : Return NpgsqlDbType.Boolean
            Case FLT4 : Return NpgsqlDbType.Real
            Case FLT8 : Return NpgsqlDbType.Double
            Case FLTN : Return If(t.Size = 4, NpgsqlDbType.Real, NpgsqlDbType.Double)
            Case MONEY, MONEY4, MONEYN, DECIMALN, NUMERICN : Return NpgsqlDbType.Numeric
            Case DATETIME, DATETIM4, DATETIMN, DATETIME2N : Return NpgsqlDbType.Timestamp
            Case DATEN : Return NpgsqlDbType.Date
            Case TIMEN : Return NpgsqlDbType.Time
            Case DATETIMEOFFSETN : Return TimestampWithZone
            Case GUIDTYPE : Return NpgsqlDbType.Uuid
            Case BIGVARBIN, BIGBINARY, IMAGE : Return NpgsqlDbType.Bytea
            Case BIGCHAR, NCHAR : Return NpgsqlDbType.Char     ' bpchar: trailing blanks do not count, as in SQL Server
        End Select
        Return NpgsqlDbType.Text
    End Function

    ''' <summary>The CLR value a variable of this type holds (what PgType expects).</summary>
    Private Shared Function ClrValue(t As TdsType, v As Object) As Object
        Dim o = t.ForOutput()
        Dim c = o.Coerce(v)
        If TypeOf c Is DBNull Then Return c
        Select Case PgType(t)
            Case NpgsqlDbType.Smallint : Return Convert.ToInt16(c, CultureInfo.InvariantCulture)
            Case NpgsqlDbType.Integer : Return Convert.ToInt32(c, CultureInfo.InvariantCulture)
            Case NpgsqlDbType.Real : Return Convert.ToSingle(c, CultureInfo.InvariantCulture)
            Case TimestampWithZone : Return New DateTimeOffset(CDate(c))
            Case NpgsqlDbType.Time : Return CDate(c).TimeOfDay
        End Select
        Return c
    End Function

    Private Shared Sub SetVar(vars As Dictionary(Of String, SqlVar), name As String, value As Object)
        Dim v As SqlVar = Nothing
        If vars IsNot Nothing AndAlso vars.TryGetValue(name, v) Then v.Value = ClrValue(v.Type, value)
    End Sub

    Private Shared ReadOnly KnownTypes As Type() = {GetType(Integer), GetType(Long), GetType(Short), GetType(Boolean), GetType(Double),
        GetType(Single), GetType(Guid), GetType(Decimal), GetType(DateTime), GetType(DateTimeOffset), GetType(Byte()), GetType(String)}

    ''' <summary>Reads the whole result set and writes COLMETADATA and ROW tokens; returns the row count.</summary>
    Private Function WriteResult(rd As NpgsqlDataReader, resp As Response) As Long
        Dim n = rd.FieldCount
        Dim names = New String(n - 1) {}
        Dim clr = New Type(n - 1) {}
        Dim pg = New String(n - 1) {}
        For k = 0 To n - 1
            names(k) = rd.GetName(k)
            If names(k) = "?column?" Then names(k) = ""
            pg(k) = rd.GetDataTypeName(k)
            Try
                clr(k) = rd.GetFieldType(k)
            Catch
                clr(k) = GetType(String)
            End Try
            ' Columns of other CLR types, such as PostgreSQL arrays or intervals, reach the client
            ' as text.
            If clr(k) Is Nothing OrElse Array.IndexOf(KnownTypes, clr(k)) < 0 Then clr(k) = GetType(String)
        Next
        Dim rows = New List(Of Object())
        While rd.Read()
            Dim vals = New Object(n - 1) {}
            For k = 0 To n - 1
                Dim v As Object
                If pg(k) = "void" Then
                    v = DBNull.Value
                Else
                    v = rd.GetValue(k)
                End If
                If TypeOf v Is DateTimeOffset Then v = DirectCast(v, DateTimeOffset).LocalDateTime
                If clr(k) Is GetType(String) AndAlso Not TypeOf v Is DBNull AndAlso Not TypeOf v Is String Then v = TdsType.ValueToText(v)
                vals(k) = v
            Next
            rows.Add(vals)
        End While
        Dim types = New TdsType(n - 1) {}
        For k = 0 To n - 1
            types(k) = TdsType.ForColumn(clr(k), pg(k), rows, k)
        Next
        resp.Results(names, types, rows)
        Return rows.Count
    End Function

    ''' <summary>The identity (or serial) column of a table, found through the catalog; Nothing if none.</summary>
    Private Function IdentityColumn(table As String) As String
        Const sql = "SELECT a.attname::text FROM pg_attribute a LEFT JOIN pg_attrdef d ON d.adrelid = a.attrelid AND d.adnum = a.attnum " &
            "WHERE a.attrelid = to_regclass(@t) AND a.attnum > 0 AND NOT a.attisdropped " &
            "AND (a.attidentity IN ('a', 'd') OR coalesce(pg_get_expr(d.adbin, d.adrelid), '') LIKE 'nextval(%') ORDER BY a.attnum LIMIT 1"
        Using cmd = New NpgsqlCommand(sql, conn, Tx)
            cmd.Parameters.AddWithValue("t", table)
            Dim r = cmd.ExecuteScalar()
            Return If(r Is Nothing OrElse TypeOf r Is DBNull, Nothing, CStr(r))
        End Using
    End Function

    ' ---------------- EXEC -> function or procedure call ----------------

    Private Function FindProc(c As ExecCall) As ProcInfo
        Const sql = "SELECT p.prokind::text, p.proretset, t.typtype::text, coalesce(p.proargnames, ARRAY[]::text[]), " &
            "coalesce(p.proargmodes::text[], ARRAY[]::text[]), p.pronargs::int, coalesce(array_length(p.proallargtypes, 1), p.pronargs)::int " &
            "FROM pg_proc p JOIN pg_namespace n ON n.oid = p.pronamespace JOIN pg_type t ON t.oid = p.prorettype " &
            "WHERE n.nspname = @s AND p.proname = @n"
        Dim best As ProcInfo = Nothing
        Dim bestScore = -1
        Using cmd = New NpgsqlCommand(sql, conn, Tx)
            cmd.Parameters.AddWithValue("s", c.Schema)
            cmd.Parameters.AddWithValue("n", c.Name)
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    Dim total = rd.GetInt32(6)
                    Dim p = New ProcInfo With {.Kind = rd.GetString(0), .RetSet = rd.GetBoolean(1), .RetTypType = rd.GetString(2),
                        .ArgNames = New String(total - 1) {}, .ArgModes = New String(total - 1) {}}
                    Dim names = DirectCast(rd.GetValue(3), String())
                    Dim modes = DirectCast(rd.GetValue(4), String())
                    For k = 0 To total - 1
                        p.ArgNames(k) = If(k < names.Length, names(k), "")
                        p.ArgModes(k) = If(k < modes.Length, modes(k), "i")
                    Next
                    Dim score = 0
                    For Each a In c.Args
                        If a.Name IsNot Nothing AndAlso Array.IndexOf(p.ArgNames, a.Name) >= 0 Then score += 1
                    Next
                    If score > bestScore Then best = p : bestScore = score
                End While
            End Using
        End Using
        Return best
    End Function

    ''' <summary>Runs EXEC proc as a PostgreSQL function or procedure; returns the RETURN status.
    ''' Scalar result -> status; OUT/INOUT arguments -> OUTPUT variables; SETOF/TABLE -> result set.
    ''' The rows the call changed (pg_stat_xact_user_tables) are reported as its row count.</summary>
    Public Function RunProc(c As ExecCall, vars As Dictionary(Of String, SqlVar), resp As Response, inProc As Boolean) As Integer
        Dim f = FindProc(c)
        If f Is Nothing Then Throw New SqlError(2812, String.Format(CultureInfo.InvariantCulture, "Could not find stored procedure '{0}'.", c.Name))
        Dim isProc = f.Kind = "p"
        Dim hasOut = Array.Exists(f.ArgModes, Function(m) m = "o" OrElse m = "b")
        Dim visible = New List(Of Integer)
        For k = 0 To f.ArgModes.Length - 1
            If f.ArgModes(k) <> "t" Then visible.Add(k)
        Next
        Dim assigned = New Dictionary(Of Integer, ExecArg)
        Dim positional = 0
        For Each a In c.Args
            Dim idx As Integer
            If a.Name IsNot Nothing Then
                idx = Array.IndexOf(f.ArgNames, a.Name)
                If idx < 0 OrElse f.ArgModes(idx) = "t" Then Throw New SqlError(8145, String.Format(CultureInfo.InvariantCulture, "@{0} is not a parameter for procedure {1}.", a.Name, c.Name))
            Else
                If positional >= visible.Count Then Throw New SqlError(8144, String.Format(CultureInfo.InvariantCulture, "Procedure or function {0} has too many arguments specified.", c.Name))
                idx = visible(positional)
                positional += 1
            End If
            assigned(idx) = a
        Next
        Dim useNames = True
        Dim maxIdx = -1
        For Each kv In assigned
            If String.IsNullOrEmpty(f.ArgNames(kv.Key)) Then useNames = False
            maxIdx = Math.Max(maxIdx, kv.Key)
        Next
        Dim resultSet = f.RetSet OrElse (Not isProc AndAlso Not hasOut AndAlso f.RetTypType = "c")
        Dim rowShape = resultSet OrElse hasOut
        Dim qname = Q(c.Schema) & "." & Q(c.Name)
        Dim toks = New List(Of Tok) From {New Tok(TK.Raw, If(isProc, "CALL " & qname & "(", If(rowShape, "SELECT * FROM " & qname & "(", "SELECT " & qname & "(")))}
        Dim first = True
        For k = 0 To f.ArgModes.Length - 1
            Dim mode = f.ArgModes(k)
            If mode = "t" OrElse (mode = "o" AndAlso Not isProc) Then Continue For
            Dim a As ExecArg = Nothing
            assigned.TryGetValue(k, a)
            Dim value As List(Of Tok) = Nothing
            If a IsNot Nothing AndAlso Not (a.Value.Count = 1 AndAlso a.Value(0).IsWord("DEFAULT")) AndAlso mode <> "o" Then value = a.Value
            If value Is Nothing Then
                If mode = "o" Then
                    value = New List(Of Tok) From {New Tok(TK.Raw, "NULL")}
                ElseIf useNames OrElse k > maxIdx Then
                    Continue For
                Else
                    value = New List(Of Tok) From {New Tok(TK.Raw, "NULL")}
                End If
            End If
            If Not first Then toks.Add(New Tok(TK.Op, ","))
            first = False
            If useNames Then toks.Add(New Tok(TK.Raw, Q(f.ArgNames(k)) & " =>"))
            toks.AddRange(value)
        Next
        toks.Add(New Tok(TK.Raw, ")"))

        Dim ownTx = Tx Is Nothing
        Dim t = If(Tx, conn.BeginTransaction())
        Dim ret = 0
        Try
            Dim before = Changes(t)
            Dim rw = Rewrite(toks, Context())
            Dim outputs = New Dictionary(Of String, Object)
            Using cmd = NewCommand(rw.Sql, rw.Params, vars, t)
                Using rd = cmd.ExecuteReader()
                    If resultSet Then
                        Dim n = WriteResult(rd, resp)
                        resp.Done(inProc, DONE_COUNT, CMD_SELECT, n)
                    ElseIf rowShape Then
                        If rd.Read() Then
                            For k = 0 To rd.FieldCount - 1
                                outputs(rd.GetName(k).ToLowerInvariant()) = rd.GetValue(k)
                            Next
                        End If
                    ElseIf rd.Read() AndAlso rd.FieldCount > 0 Then
                        ret = ReturnStatus(rd.GetValue(0))
                    End If
                End Using
            End Using
            For Each kv In assigned
                Dim a = kv.Value
                Dim o As Object = Nothing
                If a.IsOutput AndAlso a.OutVar IsNot Nothing AndAlso outputs.TryGetValue(f.ArgNames(kv.Key).ToLowerInvariant(), o) Then SetVar(vars, a.OutVar, o)
            Next
            Dim rv As Object = Nothing
            If outputs.TryGetValue("return_value", rv) OrElse outputs.TryGetValue("returnvalue", rv) Then ret = ReturnStatus(rv)
            Dim changed = Changes(t) - before
            If ownTx Then t.Commit()
            ' The row count is one sum over all user tables the call changed, sent once and only
            ' when above 0. SQL Server instead sends a count for each statement inside the
            ' procedure unless NOCOUNT is on.
            If changed > 0 Then resp.Done(inProc, DONE_COUNT, CMD_EXEC, changed)
            LastRowCount = changed
        Catch
            If ownTx Then
                Try
                    t.Rollback()
                Catch
                End Try
            End If
            Throw
        End Try
        Return ret
    End Function

    Private Shared Function ReturnStatus(v As Object) As Integer
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return 0
        If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
        Try
            Return Convert.ToInt32(v, CultureInfo.InvariantCulture)
        Catch
            Return 0
        End Try
    End Function

    Private Function Changes(t As NpgsqlTransaction) As Long
        Using cmd = New NpgsqlCommand("SELECT coalesce(sum(n_tup_ins + n_tup_upd + n_tup_del), 0)::bigint FROM pg_stat_xact_user_tables", conn, t)
            Return CLng(cmd.ExecuteScalar())
        End Using
    End Function
End Class
