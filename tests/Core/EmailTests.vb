Imports Valvadex.Netstore.Core

''' <summary>A minimal SMTP server on 127.0.0.1 at the port of tests/app.config; it accepts everything and keeps the dialogue.</summary>
Friend Class SmtpResponder
    Implements IDisposable

    ''' <summary>
    ''' The port comes from the system.net/mailSettings/smtp section of the test configuration. The
    ''' responder therefore listens exactly where the mail code under test connects when it uses
    ''' those settings.
    ''' </summary>
    Public Shared ReadOnly Port As Integer = CType(System.Configuration.ConfigurationManager.GetSection("system.net/mailSettings/smtp"), SmtpSection).Network.Port
    ''' <summary>
    ''' A second responder can't bind this port while one is still listening, so each test wraps its
    ''' responder in Using.
    ''' </summary>
    Private ReadOnly listener As New TcpListener(IPAddress.Loopback, Port)
    ''' <summary>
    ''' Holds every line received from any connection, in arrival order. The serving thread writes
    ''' it and the test thread reads it, so both sides lock it.
    ''' </summary>
    Private ReadOnly lines As New List(Of String)

    ''' <summary>
    ''' The listener starts before the constructor returns, so a client connecting right after
    ''' construction is queued rather than refused. Serving then runs on a thread-pool thread.
    ''' </summary>
    Public Sub New()
        listener.Start()
        Task.Run(AddressOf Serve)
    End Sub

    ''' <summary>
    ''' Returns a snapshot of all lines seen so far, joined with line feeds. It is taken under the
    ''' lock so it never reads the list in the middle of an append.
    ''' </summary>
    Public ReadOnly Property Dialogue As String
        Get
            SyncLock lines
                Return String.Join(vbLf, lines)
            End SyncLock
        End Get
    End Property

    ''' <summary>
    ''' Serves one connection at a time until the listener is stopped. Each connection starts with
    ''' fresh DATA and AUTH state.
    ''' </summary>
    Private Sub Serve()
        Do
            Dim client As TcpClient
            Try
                ' After Dispose stops the listener this call throws, and returning here is how the
                ' serving thread ends.
                client = listener.AcceptTcpClient()
            Catch ex As Exception
                Return
            End Try
            Using client
                ' ISO-8859-1 maps each byte to one character, so the message is recorded byte for
                ' byte whatever charset the sender declared.
                Dim reader As New StreamReader(client.GetStream(), Text.Encoding.GetEncoding("ISO-8859-1"))
                ' AutoFlush pushes each reply out at once, since the client waits for it before
                ' sending its next command. SMTP replies end in CRLF.
                Dim writer As New StreamWriter(client.GetStream()) With {.AutoFlush = True, .NewLine = vbCrLf}
                writer.WriteLine("220 loja ESMTP")
                ' inData is true between the DATA command and the lone dot line. authSteps counts
                ' the client lines still expected in an AUTH LOGIN exchange.
                Dim inData = False, authSteps = 0
                Do
                    Dim line = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    SyncLock lines
                        lines.Add(line)
                    End SyncLock
                    ' Inside message data every line is only recorded. Only a line holding a
                    ' single dot ends the message, with 250.
                    If inData Then
                        If line = "." Then inData = False : writer.WriteLine("250 ok")
                    ElseIf authSteps > 0 Then
                        authSteps -= 1
                        writer.WriteLine(If(authSteps > 0, "334 UGFzc3dvcmQ6", "235 ok"))
                    ElseIf line.StartsWith("EHLO") Then
                        ' This is a multi-line EHLO reply: the dash marks continuation, and the
                        ' last line advertises AUTH so the client may authenticate.
                        writer.WriteLine("250-loja") : writer.WriteLine("250 AUTH LOGIN PLAIN")
                    ElseIf line = "AUTH LOGIN" Then
                        authSteps = 2 : writer.WriteLine("334 VXNlcm5hbWU6")
                    ElseIf line.StartsWith("AUTH") Then
                        writer.WriteLine("235 ok")
                    ElseIf line = "DATA" Then
                        inData = True : writer.WriteLine("354 go")
                    ElseIf line = "QUIT" Then
                        ' QUIT closes this connection only; the outer loop then waits for the next
                        ' client.
                        writer.WriteLine("221 bye") : Exit Do
                    Else
                        ' MAIL FROM, RCPT TO and any other command simply get 250.
                        writer.WriteLine("250 ok")
                    End If
                Loop
            End Using
        Loop
    End Sub

    ''' <summary>
    ''' Stopping the listener makes the pending accept throw, which ends Serve. A connection already
    ''' being read goes on until its client closes it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Stop()
    End Sub
End Class

Public Class SendEmailMessageTests

    ''' <summary>
    ''' The folder the pickup delivery writes to, read from appSettings of the test configuration.
    ''' </summary>
    Private Shared ReadOnly Pickup As String = System.Configuration.ConfigurationManager.AppSettings("aspNetEmail.MSPickupDirectory")

    ''' <summary>
    ''' Every test message uses the same sender, recipient, subject and password. Only server, login
    ''' and body vary, and the result is the Boolean success flag.
    ''' </summary>
    Private Shared Function Send(ByVal server As String, ByVal login As String, ByVal body As String) As Boolean
        Return Utilities.SendEmailMessage(server, login, "segredo", "vendas@loja.com.br", "Loja", "cliente@exemplo.com.br", "Pedido 12", body, EmailBodyFormat.Html)
    End Function

    <Fact>
    Public Sub MessageGoesToTheSmtpServerWithItsLogOn()
        Using smtp As New SmtpResponder()
            Assert.True(Send("127.0.0.1", "loja", "<p>Obrigado</p>"))
            ' Headers are matched case-insensitively. The last two parts check that the message
            ' declared an HTML body and the ISO-8859-1 charset.
            For Each part In {"AUTH", "MAIL FROM:<vendas@loja.com.br>", "RCPT TO:<cliente@exemplo.com.br>", "Subject: Pedido 12", "text/html", "iso-8859-1"}
                Assert.Contains(part, smtp.Dialogue, StringComparison.OrdinalIgnoreCase)
            Next
            Assert.Contains("Obrigado", smtp.Dialogue)
        End Using
    End Sub

    <Fact>
    Public Sub WithoutLogOnTheDefaultRelaySendsOneMessagePerFriend()
        Using smtp As New SmtpResponder()
            Dim friends As New Dictionary(Of String, String) From {{"Ana", "ana@exemplo.com.br"}, {"Bia", "bia@exemplo.com.br"}}
            ' The server name uses the .invalid domain, which never resolves, yet both messages
            ' reach the responder, so with a blank login the given name isn't the host used.
            ' {NOMEAMIGO} is replaced by each friend's name, one message per entry.
            Dim results = Utilities.SendEmailMessage("smtp.naoexiste.invalid", "", "", "vendas@loja.com.br", "Loja", friends, "Indicação", "Oi {NOMEAMIGO}", EmailBodyFormat.Text)
            ' Results are keyed by recipient address, in the order of the friends dictionary.
            Assert.Equal({"ana@exemplo.com.br", "bia@exemplo.com.br"}, results.Keys)
            Assert.True(results.Values.All(Function(sent) sent))
            ' No AUTH command appears, so nothing logged on when the login was blank.
            Assert.DoesNotContain("AUTH", smtp.Dialogue)
            Assert.Contains("Oi Ana", smtp.Dialogue)
            Assert.Contains("Oi Bia", smtp.Dialogue)
        End Using
    End Sub

    <Fact>
    Public Sub PickupServerWritesTheMessageIntoTheFolder()
        ' The folder must exist before the send. The Finally removes it along with everything
        ' written into it.
        Directory.CreateDirectory(Pickup)
        Try
            Assert.True(Send("PICKUP", "", "Obrigado"))
            ' Single asserts that exactly one file, the message, was written.
            Dim written = Directory.GetFiles(Pickup).Single()
            Assert.Contains("To: cliente@exemplo.com.br", File.ReadAllText(written))
        Finally
            Directory.Delete(Pickup, True)
        End Try
    End Sub

    <Fact>
    Public Sub FailuresReturnFalse()
        ' This test starts no responder, so nothing answers on the configured port. The first call
        ' also has an empty body.
        Assert.False(Send("127.0.0.1", "loja", ""))
        Assert.False(Send("127.0.0.1", "loja", "nenhum servidor escuta"))
        ' This test creates no pickup folder, so the pickup delivery has nowhere to write and
        ' reports failure.
        Assert.False(Send("pickup", "", "pasta de coleta ausente"))
    End Sub

End Class

Public Class EmailTemplateTests

    ''' <summary>
    ''' Builds one payment setting row with the three fields the tag processing reads.
    ''' </summary>
    Private Shared Function Pagto(ByVal id As Integer, ByVal name As String, ByVal value As String) As Valvadex.Netstore.Dal.Tb_Formas_Pagto_Config
        Return New Valvadex.Netstore.Dal.Tb_Formas_Pagto_Config() With {.pagtoID = id, .formaPagtoFieldName = name, .formaPagtoFieldValue = value}
    End Function

    Private Shared Function Tags(ByVal texto As String, ByVal quebra As LineBreak, ByVal tipo As TagType, ByVal sexo As String, ByVal banco As String,
                                 Optional ByVal loja As IList(Of Valvadex.Netstore.Dal.Tb_Config_Feature) = Nothing) As String
        ' The rows are one with pagtoID 1 and field DepositoBanco1, one with pagtoID 0 for the
        ' slip due period, then three rows per bank slot 1 to 5 with pagtoID 5. The expected
        ' results take bank data only from the pagtoID 5 rows; the pagtoID 1 value never appears.
        Dim formas = {Pagto(1, "DepositoBanco1", "de outra forma"), Pagto(0, "BoletoVencimento", "5 dias")}.Concat(Enumerable.Range(1, 5).SelectMany(
            Function(n) {Pagto(5, "DepositoBanco" & n, "B" & n), Pagto(5, "DepositoAgencia" & n, "A" & n), Pagto(5, "DepositoConta" & n, "C" & n)})).ToList()
        ' Fixed order data fill every other argument. Each test therefore varies only the text,
        ' line-break mode, output type, sex code, bank slot and store settings.
        Return Utilities.ProcessaTags(texto, quebra, tipo, "PC9", "N12", "SS123BR", "Ana", "Correios", "Boleto", sexo, "R$ 90,00", "3", "R$ 30,00", "7 dias",
                                      "ID-77", banco, formas, loja)
    End Function

    <Fact>
    Public Sub EveryTagIsFilledFromTheOrderAndTheSettingsLists()
        ' Each feature row's value is "L" plus its ID, so the expected value of a store tag names
        ' the setting it came from; for example {LOJA_URL} becomes L34.
        Dim store = {34, 38, 37, 41, 42, 43, 44, 45, 46, 47, 48, 49, 50, 51, 39, 40, 100, 97}.
            Select(Function(id) New Valvadex.Netstore.Dal.Tb_Config_Feature() With {.configFeatureID = id, .configFeatureItemValue = "L" & id}).ToList()
        Dim expected As New Dictionary(Of String, String) From {
            {"PEDIDO_CODIGO", "PC9"}, {"PEDIDO_NUMERO", "N12"}, {"OBJETO_CORREIO", "SS123BR"}, {"CLIENTE_NOME", "Ana"}, {"TRANSPORTADORA", "Correios"},
            {"PAGAMENTO", "Boleto"}, {"SAUDACAO", "Prezado Cliente"}, {"TOTAL_COMPRA", "R$ 90,00"}, {"PARCELAS", "3"}, {"VALOR_PARCELA", "R$ 30,00"},
            {"PRAZO_ENTREGA", "7 dias"}, {"PRAZOBOLETO", "5 dias"}, {"2VIA_BOLETO", "boleto.aspx?id=PC9"}, {"DEPOSITO_IDENTIFICADO", "ID-77"},
            {"BANCO", "B2"}, {"AGENCIA", "A2"}, {"CONTA", "C2"}, {"LOJA_URL", "L34"}, {"LOJA_NOME_FANTASIA", "L38"}, {"LOJA_EMAIL_PEDIDOS", "L97"},
            {"LOJA_EMAIL_CONTATO", "L100"}, {"LOJA_EMAIL_FALECONOSCO", "L100"}, {"LOJA_RAZAO_SOCIAL", "L37"}, {"LOJA_ENDERECO_RUA", "L41"},
            {"LOJA_ENDERECO_NUMERO", "L42"}, {"LOJA_ENDERECO_COMPLEMENTO", "L43"}, {"LOJA_ENDERECO_BAIRRO", "L44"}, {"LOJA_ENDERECO_CIDADE", "L45"},
            {"LOJA_ENDERECO_ESTADO", "L46"}, {"LOJA_ENDERECO_CEP", "L47"}, {"LOJA_PAIS", "L48"}, {"LOJA_TELEFONE", "L49"}, {"LOJA_FAX", "L50"},
            {"LOJA_0800", "L51"}, {"LOJA_CNPJ", "L39"}, {"LOJA_IE", "L40"}}
        ' Numbered tags always read their own slot. The plain BANCO, AGENCIA and CONTA tags follow
        ' the bank argument, here "2".
        For n = 1 To 5
            expected.Add("BANCO" & n, "B" & n) : expected.Add("AGENCIA" & n, "A" & n) : expected.Add("CONTA" & n, "C" & n)
        Next
        ' The template lists every tag separated by bars, so the output must be the expected
        ' values in the same order. SAUDACAO gives the masculine greeting for sex "M".
        Dim template = String.Join("|", expected.Keys.Select(Function(tag) "{" & tag & "}"))

        Assert.Equal(String.Join("|", expected.Values), Tags(template, LineBreak.No, TagType.Html, "M", "2", store))
        ' Only the start is compared, since {DATA} begins with today's short date in the current
        ' culture.
        Assert.StartsWith(Now.ToString("d"), Tags("{DATA}", LineBreak.No, TagType.Text, "M", "2"))
    End Sub

    <Fact>
    Public Sub GreetingBankSlotAndLineBreaksFollowTheirChoices()
        ' Sex "f" gives the feminine greeting. A bank slot that isn't a number falls back to slot
        ' 1, and without store settings {LOJA_URL} becomes empty.
        Assert.Equal("Prezada Cliente|B1|", Tags("{SAUDACAO}|{BANCO}|{LOJA_URL}", LineBreak.No, TagType.Html, "f", "x"))
        ' A blank sex code leaves the greeting empty; slot 5 is the last one filled.
        Assert.Equal("|A5", Tags("{SAUDACAO}|{AGENCIA}", LineBreak.No, TagType.Html, "", "5"))
        ' Slot 6 has no rows, so {CONTA} is replaced by nothing rather than left in place.
        Assert.Equal("[]", Tags("[{CONTA}]", LineBreak.No, TagType.Html, "M", "6"))
        ' With line breaks on, HTML output turns each CRLF into "<br />" followed by LF, while
        ' text output turns it into two LFs. With breaks off the text is untouched.
        Assert.Equal("a<br />" & vbLf & "b", Tags("a" & vbCrLf & "b", LineBreak.Yes, TagType.Html, "M", "1"))
        Assert.Equal("a" & vbLf & vbLf & "b", Tags("a" & vbCrLf & "b", LineBreak.Yes, TagType.Text, "M", "1"))
        Assert.Equal("a" & vbCrLf & "b", Tags("a" & vbCrLf & "b", LineBreak.No, TagType.Text, "M", "1"))
        Assert.Equal("", Tags("", LineBreak.Yes, TagType.Html, "M", "1"))
    End Sub

    <Fact>
    Public Sub TemplatesAreSavedAndReadBack()
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "loja-template-" & Guid.NewGuid().ToString("N") & ".htm")
        Try
            ' 0 is the success code, and the UTF-8 text with accented characters reads back
            ' unchanged.
            Assert.Equal(0, Utilities.SaveTextFile(path, "Olá {CLIENTE_NOME}, pedido nº {PEDIDO_NUMERO}", Text.Encoding.UTF8))
            Assert.Equal("Olá {CLIENTE_NOME}, pedido nº {PEDIDO_NUMERO}", Utilities.ReadFileContent(path))
            ' Rewriting with an empty string in UTF-16 truncates the file. Reading it returns an
            ' empty string, with no byte-order-mark characters.
            Assert.Equal(0, Utilities.SaveTextFile(path, "", Text.Encoding.Unicode))
            Assert.Equal("", Utilities.ReadFileContent(path))
            ' An empty path yields an empty string rather than an exception.
            Assert.Equal("", Utilities.ReadFileContent(""))
            ' A directory path can't be written as a file, and the save reports code 2.
            Assert.Equal(2, Utilities.SaveTextFile(IO.Path.GetTempPath(), "pasta", Text.Encoding.UTF8))
        Finally
            IO.File.Delete(path)
        End Try
    End Sub

End Class
