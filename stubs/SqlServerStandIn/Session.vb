' SqlServerStandIn: a stand-in for SQL Server used for development and tests, over PostgreSQL.
' Session.vb: one client connection: TDS packets, PRELOGIN, LOGIN7, SQL batches, RPC (sp_executesql and
' procedures by name), transaction manager requests, connection reset and attention.
Option Strict On
Option Infer On

Imports Npgsql

''' <summary>
''' Serves one TDS client connection: an optional PRELOGIN answer, then LOGIN7, which opens the
''' PostgreSQL side through exec and sets the packet size, then a loop that dispatches batches, RPCs
''' and transaction-manager requests until the client disconnects. Batches and RPCs run between
''' exec.BeginRequest and EndRequest. Every request fills one Response, where an exception becomes
''' an ERROR token plus an error DONE, and Send splits it into packets of at most packetSize bytes.
''' On exit the executor and then the socket are closed.
''' </summary>
Friend NotInheritable Class Session
    Private Const PKT_BATCH As Integer = &H1, PKT_RPC As Integer = &H3, PKT_REPLY As Integer = &H4
    Private Const PKT_ATTENTION As Integer = &H6, PKT_TM As Integer = &HE, PKT_LOGIN7 As Integer = &H10, PKT_PRELOGIN As Integer = &H12

    Private ReadOnly client As TcpClient
    Private stream As NetworkStream
    Private ReadOnly spid As Integer
    Private ReadOnly verbose As Boolean
    Private ReadOnly exec As Executor
    Private packetSize As Integer = 4096

    Private NotInheritable Class Message
        Public Type As Integer
        Public Status As Integer
        Public Data As Byte()
    End Class

    Public Sub New(client As TcpClient, pgConnection As String, spid As Integer, verbose As Boolean)
        Me.client = client : Me.spid = spid : Me.verbose = verbose
        exec = New Executor(pgConnection, spid, verbose)
    End Sub

    Public Sub Run()
        Try
            stream = client.GetStream()
            Dim msg = ReadMessage()
            If msg IsNot Nothing AndAlso msg.Type = PKT_PRELOGIN Then
                SendPrelogin()
                msg = ReadMessage()
            End If
            If msg Is Nothing OrElse msg.Type <> PKT_LOGIN7 Then Return
            If Not Login(msg.Data) Then Return
            Do
                msg = ReadMessage()
                If msg Is Nothing Then Exit Do
                If (msg.Status And &H18) <> 0 Then exec.Reset((msg.Status And &H10) <> 0)
                Select Case msg.Type
                    Case PKT_BATCH : Batch(msg.Data)
                    Case PKT_RPC : Rpc(msg.Data)
                    Case PKT_TM : TransactionManager(msg.Data)
                    Case PKT_ATTENTION
                        Dim resp = New Response()
                        resp.FinalDone(&HFD, &H20)
                        Send(resp)
                    Case Else
                        Dim resp = New Response()
                        resp.ErrorToken(50000, 16, "Packet type " & msg.Type.ToString(CultureInfo.InvariantCulture) & " is not supported by the stand-in.")
                        resp.FinalDone(&HFD, Executor.DONE_ERROR)
                        Send(resp)
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("[{0}] session ended: {1}", spid, ex)
        Finally
            exec.Close()
            Try
                client.Close()
            Catch
            End Try
            If verbose Then Console.Error.WriteLine("[{0}] disconnected", spid)
        End Try
    End Sub

    ' ---------------- packets ----------------

    Private Function ReadExactly(buf As Byte(), count As Integer) As Boolean
        Dim got = 0
        While got < count
            Dim n = stream.Read(buf, got, count - got)
            If n <= 0 Then Return False
            got += n
        End While
        Return True
    End Function

    ''' <summary>Reads one message (packets up to the one with EOM); Nothing when the client has gone.</summary>
    Private Function ReadMessage() As Message
        Dim data = New MemoryStream()
        Dim header = New Byte(7) {}
        Dim msg As Message = Nothing
        Do
            If Not ReadExactly(header, 8) Then Return Nothing
            Dim length = (CInt(header(2)) << 8) Or header(3)
            If length < 8 Then Throw New InvalidDataException("bad TDS packet length")
            Dim body = New Byte(length - 9) {}
            If Not ReadExactly(body, body.Length) Then Return Nothing
            If msg Is Nothing Then msg = New Message With {.Type = header(0), .Status = header(1)}
            data.Write(body, 0, body.Length)
            If (header(1) And 1) <> 0 Then Exit Do
        Loop
        msg.Data = data.ToArray()
        Return msg
    End Function

    Private Sub Send(resp As Response)
        Dim total = resp.B.Length
        Dim maxPayload = packetSize - 8
        Dim pkt = New Byte(packetSize - 1) {}
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(maxPayload, total - pos)
            Dim last = pos + n >= total
            pkt(0) = CByte(PKT_REPLY)
            pkt(1) = CByte(If(last, 1, 0))
            pkt(2) = CByte(((n + 8) >> 8) And &HFF)
            pkt(3) = CByte((n + 8) And &HFF)
            pkt(4) = CByte((spid >> 8) And &HFF)
            pkt(5) = CByte(spid And &HFF)
            pkt(6) = CByte(id And &HFF)
            pkt(7) = 0
            resp.B.CopyTo(pkt, 8, pos, n)
            stream.Write(pkt, 0, n + 8)
            pos += n : id += 1
        Loop Until pos >= total
        stream.Flush()
    End Sub

    ' ---------------- login ----------------

    ''' <summary>PRELOGIN answer: version 11.0.2100, ENCRYPTION = NOT_SUP (the client then sends no TLS), no MARS.</summary>
    Private Sub SendPrelogin()
        Dim resp = New Response()
        Dim b = resp.B
        Dim opts = {New Integer() {0, 6}, New Integer() {1, 1}, New Integer() {2, 1}, New Integer() {3, 0}, New Integer() {4, 1}}
        Dim offset = opts.Length * 5 + 1
        For Each o In opts
            b.U8(o(0)) : b.U16BE(offset) : b.U16BE(o(1))
            offset += o(1)
        Next
        b.U8(&HFF)
        b.Bytes(New Byte() {11, 0, &H8, &H34, 0, 0})   ' VERSION
        b.U8(2)                                         ' ENCRYPTION: NOT_SUP
        b.U8(0)                                         ' INSTOPT
        b.U8(0)                                         ' MARS off
        Send(resp)
    End Sub

    Private Function Login(data As Byte()) As Boolean
        Dim requested = BitConverter.ToInt32(data, 8)
        Dim field = Function(at As Integer) As String
                        Dim ib = BitConverter.ToUInt16(data, at)
                        Dim cch = BitConverter.ToUInt16(data, at + 2)
                        If cch = 0 OrElse ib + cch * 2 > data.Length Then Return ""
                        Return Encoding.Unicode.GetString(data, ib, cch * 2)
                    End Function
        Dim user = field(40)
        Dim database = field(68)
        ' An empty database name falls back to the fixed name "netstore", where SQL Server would
        ' use the login's default database.
        If database = "" Then database = "netstore"
        Dim resp = New Response()
        Try
            ' Neither the user name nor the password is checked, and login fails only when
            ' exec.Open throws, whereas SQL Server authenticates the credentials itself.
            exec.Open()
        Catch ex As Exception
            Console.Error.WriteLine("[{0}] PostgreSQL connection failed: {1}", spid, ex.Message)
            resp.ErrorToken(18456, 14, String.Format(CultureInfo.InvariantCulture, "Login failed for user '{0}'. (stand-in: PostgreSQL: {1})", user, ex.Message))
            resp.FinalDone(&HFD, Executor.DONE_ERROR)
            Send(resp)
            Return False
        End Try
        Dim size = If(requested >= 512 AndAlso requested <= 32767, requested, 4096)
        resp.EnvChangeText(1, database, "master")
        resp.EnvChange(7, DefaultCollation, New Byte() {})
        resp.LoginAck()
        resp.EnvChangeText(4, size.ToString(CultureInfo.InvariantCulture), "4096")
        resp.FinalDone(&HFD, 0)
        Send(resp)
        packetSize = size
        If verbose Then Console.Error.WriteLine("[{0}] login user={1} database={2} packet={3}", spid, user, database, size)
        Return True
    End Function

    ' ---------------- requests ----------------

    Private Shared Sub SkipAllHeaders(r As TdsReader)
        If r.Remaining < 4 Then Return
        Dim total = BitConverter.ToInt32(r.Data, r.Pos)
        If total >= 4 AndAlso total <= r.Remaining Then r.Pos += total
    End Sub

    Private Sub WriteError(resp As Response, ex As Exception)
        Dim number = 50000, severity = 16
        Dim message = ex.Message
        Dim se = TryCast(ex, SqlError)
        Dim pe = TryCast(ex, PostgresException)
        If se IsNot Nothing Then
            number = se.Number : severity = se.Severity
        ElseIf pe IsNot Nothing Then
            ' The text stays PostgreSQL's, with its SQLSTATE appended, and only the number
            ' imitates SQL Server's, so the wording differs from real SQL Server errors; unmapped
            ' states keep 50000.
            message = pe.MessageText & If(String.IsNullOrEmpty(pe.Detail), "", " " & pe.Detail) & " (PostgreSQL " & pe.SqlState & ")"
            Select Case pe.SqlState
                Case "42P01" : number = 208
                Case "42703" : number = 207
                Case "42883" : number = 4121
                Case "42601" : number = 102
                Case "42P07" : number = 2714
                Case "23505" : number = 2627
                Case "23503", "23514" : number = 547
                Case "23502" : number = 515
                Case "22001" : number = 8152
                Case "22003" : number = 8115
                Case "22012" : number = 8134
                Case "22P02", "22007", "22008" : number = 245
                Case "40001", "40P01" : number = 1205
                Case "57014" : number = 3617
            End Select
        ElseIf TypeOf ex Is NpgsqlException Then
            message = "PostgreSQL: " & ex.Message
        ElseIf Not TypeOf ex Is NotSupportedException Then
            Console.Error.WriteLine("[{0}] {1}", spid, ex)
        End If
        If verbose Then Console.Error.WriteLine("[{0}] error {1}: {2}", spid, number, message)
        resp.ErrorToken(number, severity, message)
    End Sub

    Private Sub Batch(data As Byte())
        Dim r = New TdsReader(data)
        SkipAllHeaders(r)
        Dim sql = Encoding.Unicode.GetString(data, r.Pos, data.Length - r.Pos)
        Dim resp = New Response()
        Dim started As NpgsqlTransaction = Nothing
        Try
            started = exec.BeginRequest()
            exec.RunText(sql, New Dictionary(Of String, SqlVar), resp, False)
            exec.EndRequest(started, True)
            resp.EndBatch()
        Catch ex As Exception
            exec.EndRequest(started, False)
            WriteError(resp, ex)
            resp.FinalDone(&HFD, Executor.DONE_ERROR)
        End Try
        Send(resp)
    End Sub

    Private Sub Rpc(data As Byte())
        Dim r = New TdsReader(data)
        SkipAllHeaders(r)
        Dim resp = New Response()
        While r.Remaining > 0
            Dim nameLen = r.U16()
            Dim procName As String = Nothing
            Dim procId = 0
            If nameLen = &HFFFF Then procId = r.U16() Else procName = r.Ucs2(nameLen)
            r.U16()   ' option flags
            Dim params = New List(Of SqlVar)
            While r.Remaining > 0 AndAlso r.Data(r.Pos) < &H80
                Dim wire = r.BVarChar()
                Dim status = r.U8()
                Dim t = TdsType.Read(r)
                Dim v = t.ReadValue(r)
                params.Add(New SqlVar With {.WireName = wire, .Name = wire.ToLowerInvariant(), .Type = t, .Value = v,
                                            .IsOutput = (status And 1) <> 0, .Ordinal = params.Count})
            End While
            If r.Remaining > 0 Then r.U8()    ' batch separator between RPCs
            RunRpc(procId, procName, params, resp, r.Remaining > 0)
        End While
        Send(resp)
    End Sub

    Private Sub RunRpc(procId As Integer, procName As String, params As List(Of SqlVar), resp As Response, more As Boolean)
        Dim started As NpgsqlTransaction = Nothing
        Try
            started = exec.BeginRequest()
            Dim ret = 0
            Dim vars = New Dictionary(Of String, SqlVar)
            Dim outputs = New List(Of SqlVar)
            If procId = 10 OrElse String.Equals(procName, "sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                If params.Count = 0 Then Throw New SqlError(201, "Procedure or function 'sp_executesql' expects parameter '@statement', which was not supplied.")
                ' The parameter declaration string in params(1) is never parsed, and types come
                ' from each RPC value, while SQL Server parses those declarations.
                For i = 2 To params.Count - 1
                    vars(params(i).Name) = params(i)
                    If params(i).IsOutput Then outputs.Add(params(i))
                Next
                exec.RunText(Convert.ToString(params(0).Value, CultureInfo.InvariantCulture), vars, resp, True)
            ElseIf procName IsNot Nothing Then
                Dim nameToks = SplitStatements(Tokenize("EXEC " & procName))
                Dim c = ParseExec(nameToks(0))
                For Each p In params
                    Dim key = If(p.Name.StartsWith("@", StringComparison.Ordinal), p.Name, "@" & p.Name)
                    If p.Name = "" Then key = "@__arg" & p.Ordinal.ToString(CultureInfo.InvariantCulture)
                    vars(key) = p
                    If p.IsOutput Then outputs.Add(p)
                    c.Args.Add(New ExecArg With {.Name = If(p.Name = "", Nothing, key.Substring(1)), .Value = New List(Of Tok) From {New Tok(TK.Var, key)},
                                                 .IsOutput = p.IsOutput, .OutVar = key})
                Next
                ret = exec.RunProc(c, vars, resp, True)
            Else
                ' Other well-known procedure ids that SQL Server accepts, such as sp_prepare or
                ' sp_execute, end in error 2812 here.
                Throw New SqlError(2812, "RPC procedure id " & procId.ToString(CultureInfo.InvariantCulture) & " is not supported by the stand-in.")
            End If
            exec.EndRequest(started, True)
            resp.ReturnStatus(ret)
            For Each p In outputs
                resp.ReturnValue(p)
            Next
            resp.FinalDone(&HFE, 0, more)
        Catch ex As Exception
            exec.EndRequest(started, False)
            WriteError(resp, ex)
            resp.FinalDone(&HFE, Executor.DONE_ERROR, more)
        End Try
    End Sub

    Private Sub TransactionManager(data As Byte())
        Dim r = New TdsReader(data)
        SkipAllHeaders(r)
        Dim resp = New Response()
        Try
            Dim kind = r.U16()
            Select Case kind
                Case 5
                    Dim iso = r.U8()
                    exec.BeginTran(iso, resp)
                Case 7, 8
                    Dim name = If(r.Remaining > 0, r.BVarChar(), "")
                    Dim flags = If(r.Remaining > 0, r.U8(), 0)
                    If kind = 7 Then exec.CommitTran(resp) Else exec.RollbackTran(resp, name)
                    If (flags And 1) <> 0 Then exec.BeginTran(If(r.Remaining > 0, r.U8(), 2), resp)
                Case 9
                    exec.SaveTran(If(r.Remaining > 0, r.BVarChar(), ""))
                ' Distributed-transaction requests that SQL Server serves, such as promote or
                ' propagate, fail here with error 50000.
                Case Else
                    Throw New SqlError(50000, "Transaction manager request " & kind.ToString(CultureInfo.InvariantCulture) & " is not supported by the stand-in.")
            End Select
            resp.FinalDone(&HFD, 0)
        Catch ex As Exception
            WriteError(resp, ex)
            resp.FinalDone(&HFD, Executor.DONE_ERROR)
        End Try
        Send(resp)
    End Sub
End Class
