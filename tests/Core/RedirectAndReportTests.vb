Imports Valvadex.Netstore.Core

Public Class RedirectUtilityTests

    <Fact>
    Public Sub PermanentRedirectSends301AndTheLocation()
        ' The worker records what is sent: Sent starts with the status code followed by headers,
        ' and Output holds the body text.
        Dim w As New Worker("page.aspx", "")
        Web.Context(worker:=w)
        RedirectUtility.PermanentRedirect("http://www.loja.com.br/novo.aspx")
        ' First comes the 301 status, then the Location header with the target unchanged.
        Assert.Equal({"301", "Location: http://www.loja.com.br/novo.aspx"}, w.Sent.Take(2))
    End Sub

    <Fact>
    Public Sub PermanentRedirectWithoutTargetOnlyWritesAMessage()
        Dim w As New Worker("page.aspx", "")
        Web.Context(worker:=w)
        ' With an empty target the status stays 200, no Location is sent, and a message is written
        ' instead.
        RedirectUtility.PermanentRedirect("")
        Assert.Equal("200", w.Sent(0))
        Assert.DoesNotContain(w.Sent, Function(h) h.StartsWith("Location"))
        Assert.Equal("Cannot redirect to url...", w.Output)
    End Sub

    <Fact>
    Public Sub HttpsGoesToPlainHttpWith301AndLowerCase()
        ' A secure request for Produto.aspx with the query Id=AB.
        Dim w As New Worker("Produto.aspx", "Id=AB") With {.Secure = True}
        Dim ctx = Web.Context(worker:=w)
        ' The request is already on HTTPS, so this call leaves the response alone.
        RedirectUtility.RedirectToSsl("https://www.loja.com.br/")
        Assert.Null(ctx.Response.RedirectLocation)
        RedirectUtility.RedirectToNoSsl("http://www.loja.com.br/")
        Assert.Equal(301, ctx.Response.StatusCode)
        ' The base URL is followed by the page and query, both lower-cased.
        Assert.Equal("http://www.loja.com.br/produto.aspx?id=ab", ctx.Response.RedirectLocation)
    End Sub

    <Fact>
    Public Sub PlainHttpGoesToHttpsWith302KeepingTheCase()
        Dim ctx = Web.Context(worker:=New Worker("Produto.aspx", "Id=AB"))
        ' A plain request isn't redirected by RedirectToNoSsl, and RedirectToSsl does nothing with
        ' an empty base.
        RedirectUtility.RedirectToNoSsl("http://www.loja.com.br/")
        RedirectUtility.RedirectToSsl("")
        Assert.Null(ctx.Response.RedirectLocation)
        RedirectUtility.RedirectToSsl("https://www.loja.com.br/")
        Assert.Equal(302, ctx.Response.StatusCode)
        ' The HTTPS target keeps the original case of page and query, and the status is 302 rather
        ' than 301.
        Assert.Equal("https://www.loja.com.br/Produto.aspx?Id=AB", ctx.Response.RedirectLocation)
    End Sub

    ' The crawler branch calls Server.Transfer, which needs the real ASP.NET pipeline (under this request Mono
    ' answers HttpException "Transfer is only allowed to .aspx and static files"); only the other branches run here.
    <Fact>
    Public Sub VisitorsAndBlankPagesAreNotTransferred()
        Dim ctx = Web.Context()
        ' A browser that reports crawler as false isn't transferred.
        ctx.Request.Browser = New HttpBrowserCapabilities() With {.Capabilities = New Hashtable From {{"crawler", "false"}}}
        RedirectUtility.TransferCrawler("robo.aspx")
        ctx.Request.Browser.Capabilities("crawler") = "true"
        ' Even a crawler isn't transferred when the page is blank, so the status stays 200.
        RedirectUtility.TransferCrawler("")
        Assert.Equal(200, ctx.Response.StatusCode)
    End Sub

End Class

Public Class UserTrackingTests

    Private Shared Function PostedContext(ByVal form As String) As HttpContext
        ' Each report runs against a request for page.aspx with the query busca=sapato&print,
        ' where one key has no value. The request also carries a browser user agent and the given
        ' form body.
        Return Web.Context(worker:=New Worker("page.aspx", "busca=sapato&print", "Mozilla/5.0 Chrome/120", form))
    End Function

    <Fact>
    Public Sub EachReportTypeHasItsSections()
        Dim ctx = PostedContext("nome=Ana")
        ctx.Request.Cookies.Add(New HttpCookie("carrinho", "77"))
        ctx.Session("cliente") = "Ana"
        ' A session entry set to Nothing is left out of the report, as checked below.
        ctx.Session("vazio") = Nothing
        ' Index i stands for the i-th section title, so a report is summed up as the digits of the
        ' sections it contains.
        Dim titles = {"do browser", "de Formulário", "de Cookies", "de variáveis de Sessão", "de variáveis de Servidor", "de QueryStrings"}
        Dim expected As New Dictionary(Of ReportType, String) From {
            {ReportType.Complete, "012345"}, {ReportType.CompleteWithoutForm, "02345"}, {ReportType.OnlyBrowser, "0"},
            {ReportType.OnlyForm, "1"}, {ReportType.OnlyCookies, "2"}, {ReportType.OnlySession, "3"},
            {ReportType.OnlyServer, "4"}, {ReportType.OnlyQuerystring, "5"}}

        For Each pair In expected
            Dim report = UserTracking.GenerateReport(pair.Key)
            Assert.Contains("Client Tracer Information", report)
            ' For example, CompleteWithoutForm must show every section except the form one, giving
            ' "02345".
            Assert.Equal(pair.Value, String.Concat(Enumerable.Range(0, 6).Where(Function(i) report.Contains("Informações " & titles(i)))))
        Next
        Dim complete = UserTracking.GenerateReport(ReportType.Complete)
        ' The complete report shows the user agent, a form value, the cookie name and value, the
        ' session entry, a server variable and both query parts.
        For Each shown In {"Chrome", "Ana", "carrinho", "77", "cliente", "REQUEST_METHOD", "sapato", "print"}
            Assert.Contains(shown, complete)
        Next
        Assert.DoesNotContain("vazio", complete)
    End Sub

    <Fact>
    Public Sub CardFieldsAndViewStateAreLeftOutAndTheRestIsEncoded()
        ' The form carries a URL-encoded ampersand, every card field and the view state.
        PostedContext("nome=Ana+%26+Cia&cardholder=ANA+S&cardholdercpf=11144477735&cardnumber=4111111111111111&cardcvv=321" &
                      "&cardemissor=visa&cardvalidmonth=07&cardvalidyear=2030&__VIEWSTATE=dDwtMTA")
        Dim report = UserTracking.GenerateReport(ReportType.OnlyForm)
        ' The ampersand, decoded from %26, is HTML-encoded again in the report.
        Assert.Contains("Ana &amp; Cia", report)
        ' Neither the names nor the values of the card fields and the view state appear.
        For Each hidden In {"card", "ANA S", "11144477735", "4111111111111111", "321", "visa", "2030", "VIEWSTATE", "dDwtMTA"}
            Assert.DoesNotContain(hidden, report)
        Next
        ' This request has no cookies, so the cookie report ends right after its header row.
        Assert.EndsWith("<TD class=""da1""> Valor</TD></TR></TABLE>", UserTracking.GenerateReport(ReportType.OnlyCookies))
    End Sub

End Class
