Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Valvadex.Netstore.Core

Public Class CookieControllerTests

    <Fact>
    Public Sub SetCookieWritesAnEncodedCookieThatGetCookieValueReadsBack()
        ' Mono's Server.UrlDecode asks the request for its encoding, which a request built without a worker lacks.
        Dim ctx = Web.Context(worker:=New Worker("page.aspx", ""))
        ' Arguments are key, value, days, domain, HttpOnly and Secure.
        CookieController.SetCookie("carrinho id", "a b;c", 2, "loja.com.br", True, True)

        ' The name is URL-encoded as well, so the space becomes a plus sign.
        Dim written As HttpCookie = ctx.Response.Cookies("carrinho+id")
        ' The space becomes + and the semicolon becomes %3b.
        Assert.Equal("a+b%3bc", written.Value)
        Assert.Equal("/", written.Path)
        Assert.Equal("loja.com.br", written.Domain)
        Assert.True(written.HttpOnly AndAlso written.Secure)
        ' Expires is Now plus two days, taken just before this check.
        Assert.InRange(written.Expires, Now.AddDays(2).AddMinutes(-1), Now.AddDays(2))

        ctx.Request.Cookies.Add(written)
        ' GetCookie encodes the key the same way, finds the request cookie and returns that same
        ' instance. GetCookieValue decodes it.
        Assert.Same(written, CookieController.GetCookie("carrinho id"))
        Assert.Equal("a b;c", CookieController.GetCookieValue("carrinho id"))
    End Sub

    <Fact>
    Public Sub EachSetCookieFormSetsOnlyItsOwnAttributes()
        Dim ctx = Web.Context()
        CookieController.SetCookie("a", "1", 1)
        CookieController.SetCookie("b", "2", 1, "localhost")
        CookieController.SetCookie("c", "3", 1, "loja.com.br")
        CookieController.SetCookie("d", "4", 1, "", True)
        Dim given As New HttpCookie("e", "x y")
        CookieController.SetCookie(given)

        Dim cookies = ctx.Response.Cookies
        Assert.Null(cookies("a").Domain)
        Assert.False(cookies("a").HttpOnly)
        ' localhost is never set as a domain.
        Assert.Null(cookies("b").Domain)
        Assert.Equal("loja.com.br", cookies("c").Domain)
        Assert.True(cookies("d").HttpOnly)
        ' HttpOnly without Secure sets only HttpOnly.
        Assert.False(cookies("d").Secure)
        ' A cookie passed in whole is added as is, with no encoding.
        Assert.Same(given, cookies("e"))
        Assert.Equal("x y", cookies("e").Value)
    End Sub

    <Fact>
    Public Sub BlankKeyOrValueIsRefusedAndMissingCookiesReadAsEmpty()
        Web.Context()
        Assert.Throws(Of ArgumentException)(Sub() CookieController.SetCookie("", "v", 1))
        ' A Nothing value is refused even with every other argument given.
        Assert.Throws(Of ArgumentException)(Sub() CookieController.SetCookie("k", Nothing, 1, "loja.com.br", True, True))
        Assert.Null(CookieController.GetCookie("ausente"))
        Assert.Equal(String.Empty, CookieController.GetCookieValue("ausente"))
        ' An empty key reads as an empty value and does not throw.
        Assert.Equal(String.Empty, CookieController.GetCookieValue(""))
    End Sub

    <Fact>
    Public Sub WriteAndDeleteCookieUseTheParentDomain()
        Web.Context()
        Dim written = CookieController.WriteCookie("loja", "1", "www.loja.com.br", #1/2/2030#)
        ' The first label of the host is dropped, which gives the parent domain.
        Assert.Equal("loja.com.br", written.Domain)
        Assert.Equal("/", written.Path)
        Assert.Equal(#1/2/2030#, written.Expires)
        Assert.Equal("loja.com", CookieController.WriteCookie("loja", "1", "www.loja.com", Now).Domain)
        ' A host with no dots gives no domain.
        Assert.Null(CookieController.WriteCookie("loja", "1", "localhost", Now).Domain)

        Dim deleted = CookieController.DeleteCookie("loja", "www.loja.com.br")
        Assert.Equal("loja.com.br", deleted.Domain)
        ' Deletion is done by an expiry date more than 29 years in the past.
        Assert.True(deleted.Expires < Now.AddYears(-29))
        Assert.Null(CookieController.DeleteCookie("loja", "").Domain)
        Assert.Null(CookieController.DeleteCookie("loja", "localhost").Domain)
    End Sub

End Class

Public Class CacheHelperTests

    <Fact>
    Public Sub ItemsAreStoredReadRemovedAndFlushed()
        Dim table As New DataTable("produtos")
        Dim data As New DataSet("loja")
        CacheHelper.AddDataTableInCache("t", table, 15)
        CacheHelper.AddDataSetInCache("s", data, 15)
        ' Added straight to the named manager, yet ClearCache below removes it too, so CacheHelper
        ' works on that same store.
        CacheFactory.GetCacheManager("Cache Manager").Add("texto", "olá", CacheItemPriority.Normal, Nothing)
        ' The cache hands back the same instance and not a copy.
        Assert.Same(table, CacheHelper.GetDataTableFromCache("t"))
        Assert.Same(data, CacheHelper.GetDataSetFromCache("s"))
        Assert.Equal("olá", CacheHelper.GetStringFromCache("texto"))
        Assert.Same(table, CacheHelper.GetObjectFromCache("t"))

        ' Only this key is removed; the DataSet is kept until ClearCache.
        CacheHelper.ClearCacheKey("t")
        Assert.Null(CacheHelper.GetDataTableFromCache("t"))
        Assert.Same(data, CacheHelper.GetDataSetFromCache("s"))
        CacheHelper.ClearCache()
        Assert.Null(CacheHelper.GetDataSetFromCache("s"))
        Assert.Null(CacheHelper.GetStringFromCache("texto"))
    End Sub

    <Fact>
    Public Sub ExpiryIsInMinutesOfDisuse()
        CacheHelper.AddDataTableInCache("zero", New DataTable(), 0)
        ' A zero-minute expiry makes the item unreadable at once.
        Assert.Null(CacheHelper.GetDataTableFromCache("zero"))
        CacheHelper.AddDataTableInCache("um", New DataTable(), 1)
        Threading.Thread.Sleep(50)
        ' One minute of disuse has not passed after 50 ms.
        Assert.NotNull(CacheHelper.GetDataTableFromCache("um"))
        ' Reading a DataTable as a DataSet throws and does not return Nothing.
        Assert.Throws(Of InvalidCastException)(Function() CacheHelper.GetDataSetFromCache("um"))
    End Sub

End Class
