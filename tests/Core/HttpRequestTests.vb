Imports Client = Valvadex.Netstore.Core.HttpRequest

''' <summary>Core's HTTP client against a listener on 127.0.0.1 that records each request and answers by path.</summary>
Public Class HttpRequestTests
    Implements IDisposable

    ''' <summary>
    ''' Requests are served on a background thread. seen records one line per request and is shared
    ''' with the tests under a lock.
    ''' </summary>
    Private ReadOnly listener As New HttpListener()
    Private ReadOnly url As String
    Private ReadOnly seen As New List(Of String)

    Public Sub New()
        ' HttpListener needs a concrete port in its prefix, so a free one is found first.
        url = "http://127.0.0.1:" & FreePort() & "/"
        listener.Prefixes.Add(url)
        listener.Start()
        Task.Run(AddressOf Serve)
    End Sub

    ''' <summary>
    ''' Binding port 0 makes the system pick a free port, and the probe is released so the caller
    ''' can take it. It also supplies an address where nothing listens.
    ''' </summary>
    Friend Shared Function FreePort() As Integer
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Return port
    End Function

    Private Sub Serve()
        While listener.IsListening
            Dim ctx As HttpListenerContext
            Try
                ctx = listener.GetContext()
            Catch ex As Exception
                Return
            End Try
            ' The body is read before answering so it can be both recorded and echoed.
            Dim body = New IO.StreamReader(ctx.Request.InputStream).ReadToEnd()
            SyncLock seen
                ' Each line is method, path, user agent, content type and body joined by spaces.
                ' Missing parts leave empty fields, so a GET reads "GET /pagina Netstore/2010  "
                ' with two trailing spaces.
                seen.Add(String.Join(" ", ctx.Request.HttpMethod, ctx.Request.Url.AbsolutePath, ctx.Request.UserAgent, ctx.Request.ContentType, body))
            End SyncLock
            ' Every answer echoes the request body after a fixed prefix, encoded as UTF-8.
            Dim reply = Text.Encoding.UTF8.GetBytes("olá " & body)
            Select Case ctx.Request.Url.AbsolutePath
                ' /erro answers 500 with the body and /aos-pedacos is sent chunked without a
                ' length. Every other path declares its length.
                Case "/erro" : ctx.Response.StatusCode = 500
                Case "/aos-pedacos" : ctx.Response.SendChunked = True
                Case Else : ctx.Response.ContentLength64 = reply.Length
            End Select
            ' A HEAD answer carries no body even though its length was declared.
            If ctx.Request.HttpMethod <> "HEAD" Then ctx.Response.OutputStream.Write(reply, 0, reply.Length)
            ctx.Response.Close()
        End While
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub

    ''' <summary>Answers one request over TLS with a self-signed certificate for 127.0.0.1 (Core/selfsigned.pfx); returns its address.</summary>
    Private Shared Function ServeOnceOverTls() As String
        ' Port 0 gets a free port. The accepting task stops the listener once it has its client,
        ' so only one connection is ever served.
        Dim tls As New TcpListener(IPAddress.Loopback, 0)
        tls.Start()
        Task.Run(Sub()
                     Dim pfx As New MemoryStream()
                     GetType(HttpRequestTests).Assembly.GetManifestResourceStream("selfsigned.pfx").CopyTo(pfx)
                     Using client = tls.AcceptTcpClient(), stream As New SslStream(client.GetStream())
                         tls.Stop()
                         stream.AuthenticateAsServer(New X509Certificate2(pfx.ToArray(), ""))
                         Dim reader As New StreamReader(stream)
                         ' Reads request lines up to the blank line that ends the headers; the
                         ' request itself is not otherwise used.
                         Do While reader.ReadLine() <> ""
                         Loop
                         ' Content-Length 6 is the byte count of the body that follows.
                         ' Connection: close tells the client the connection ends with this
                         ' response.
                         Dim reply = Text.Encoding.ASCII.GetBytes("HTTP/1.1 200 OK" & vbCrLf & "Content-Length: 6" & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & "seguro")
                         stream.Write(reply, 0, reply.Length)
                     End Using
                 End Sub)
        Return "https://127.0.0.1:" & CType(tls.LocalEndpoint, IPEndPoint).Port & "/"
    End Function

    <Fact>
    Public Sub GetHeadAndPostReachTheServerAndBringBackItsAnswer()
        Dim client As New Client()
        ' The GET has no body, so the echo is just the prefix.
        Dim got = client.HttpRequestGet(url & "pagina")
        Assert.Equal(200, got.StatusCode)
        Assert.Equal("olá ", got.ResponseData)

        Dim head = client.HttpRequest(url & "pagina", "", "", Valvadex.Netstore.Core.HttpMethod.Head)
        Assert.Equal(200, head.StatusCode)
        ' A HEAD result has an empty ResponseData and no byte array at all.
        Assert.Equal(String.Empty, head.ResponseData)
        Assert.Null(head.ResponseDataBytes)

        Dim posted = client.HttpRequestPost(url & "retorno", "pedido=12&valor=9,90")
        Assert.Equal("olá pedido=12&valor=9,90", posted.ResponseData)
        ' The three requests arrive in order. GET and HEAD send no content type, and POST defaults
        ' to form encoding.
        Assert.Equal({"GET /pagina Netstore/2010  ", "HEAD /pagina Netstore/2010  ",
                      "POST /retorno Netstore/2010 application/x-www-form-urlencoded pedido=12&valor=9,90"}, seen)

        ' True accepts any certificate, a self-signed one included (the callback is the application domain's).
        Try
            Assert.Equal("seguro", New Client(True).HttpRequestGet(ServeOnceOverTls()).ResponseData)
        Finally
            ' The callback is process-wide, so it is cleared to keep the accept-all check from
            ' reaching later tests.
            ServicePointManager.ServerCertificateValidationCallback = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub AnswerWithoutLengthIsReadToItsEnd()
        ' The chunked answer has no length, yet the whole body is read; the explicit content type
        ' is what gets sent.
        Dim got = New Client().HttpRequestPost(url & "aos-pedacos", "x", "text/plain")
        Assert.Equal("olá x", got.ResponseData)
        Assert.EndsWith("text/plain x", seen.Single())
    End Sub

    <Fact>
    Public Sub ErrorAnswersAreRetriedAndReportTheWebExceptionStatus()
        ' Three attempts reach the server. The status code is the WebExceptionStatus value for a
        ' protocol error, not the HTTP 500, and no data is returned.
        Dim got = New Client().HttpRequestGet(url & "erro", 3)
        Assert.Equal(3, seen.Count)
        Assert.Equal(CInt(WebExceptionStatus.ProtocolError), got.StatusCode)
        Assert.Null(got.ResponseData)
        ' A retry count of 0 still sends the request once.
        Call New Client().HttpRequestPost(url & "erro", "x", "text/plain", 0)
        Assert.Equal(4, seen.Count)
    End Sub

    <Fact>
    Public Sub UnreachableServerGivesConnectFailure()
        ' FreePort released its port, so nothing listens there and the connection is refused
        ' rather than timed out.
        Dim got = New Client().HttpRequestGet("http://127.0.0.1:" & FreePort() & "/")
        Assert.Equal(CInt(WebExceptionStatus.ConnectFailure), got.StatusCode)
        Assert.False(got.ServerTimeout)
        Assert.Null(got.ResponseDataBytes)
    End Sub

End Class
