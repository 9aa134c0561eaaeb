
''' <summary>
''' The ASP.NET request the store's pages would run these calls in. Under a real host HttpRuntime knows the
''' application's virtual and physical path; outside one Mono reads them from these two AppDomain entries, so
''' they are set before System.Web's configuration is first read (every web test starts here), with the mark
''' of a hosted application. From then on Mono reads every setting as a web application does, from web.config
''' in that folder, which is the tests' app.config.
''' </summary>
Friend NotInheritable Class Web
    Public Shared ReadOnly AppDir As String = IO.Path.Combine(IO.Path.GetTempPath(), "loja-app")

    Shared Sub New()
        IO.Directory.CreateDirectory(AppDir)
        IO.File.Copy(AppDomain.CurrentDomain.SetupInformation.ConfigurationFile, IO.Path.Combine(AppDir, "web.config"), True)
        AppDomain.CurrentDomain.SetData(".appVPath", "/")
        AppDomain.CurrentDomain.SetData(".appPath", AppDir & "/")
        AppDomain.CurrentDomain.SetData(".:!MonoAspNetHostedApp!:.", "yes")
    End Sub

    ''' <summary>A GET of http://www.loja.com.br/page.aspx, or the request of worker; with a session, as current.</summary>
    Public Shared Function Context(Optional query As String = "a=1", Optional worker As Worker = Nothing) As HttpContext
        Dim ctx As HttpContext = If(worker Is Nothing,
            New HttpContext(New HttpRequest("", "http://www.loja.com.br/page.aspx", query), New HttpResponse(New IO.StringWriter())),
            New HttpContext(worker))
        ctx.ApplicationInstance = New HttpApplication()
        SessionStateUtility.AddHttpSessionStateToContext(ctx, New HttpSessionStateContainer("sessao", New SessionStateItemCollection(),
            New HttpStaticObjectsCollection(), 20, True, HttpCookieMode.UseCookies, SessionStateMode.InProc, False))
        HttpContext.Current = ctx
        Return ctx
    End Function

    ''' <summary>Runs a page through its life cycle in the current request and calls onLoad from its Load event.</summary>
    Public Shared Sub RunPage(ByVal page As UI.Page, ByVal onLoad As Action)
        AddHandler page.Load, Sub() onLoad()
        page.ProcessRequest(HttpContext.Current)
        HttpContext.Current.Response.Flush()
    End Sub
End Class

''' <summary>A request as a web server hands it over: HTTPS or not, a verb, headers and a form body; records what is sent back.</summary>
Friend Class Worker
    Inherits SimpleWorkerRequest

    Public Secure As Boolean
    Public Verb As String = "GET"
    Public Body As Byte() = New Byte() {}
    Public ReadOnly Headers As New Dictionary(Of Integer, String)
    Public ReadOnly Sent As New List(Of String)
    Private ReadOnly content As New IO.MemoryStream()

    Private ReadOnly page As String

    Public Sub New(ByVal page As String, ByVal query As String, Optional ByVal userAgent As String = Nothing, Optional ByVal form As String = Nothing)
        MyBase.New("/", Web.AppDir & "/", page, query, New IO.StringWriter())
        Me.page = page
        If userAgent IsNot Nothing Then Headers(HeaderUserAgent) = userAgent
        If form IsNot Nothing Then
            Verb = "POST"
            Body = Text.Encoding.UTF8.GetBytes(form)
            Headers(HeaderContentType) = "application/x-www-form-urlencoded"
            Headers(HeaderContentLength) = Body.Length.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End If
    End Sub

    ' Mono's SimpleWorkerRequest takes a page in a subfolder ("admin/x.aspx") as path info after the folder.
    Public Overrides Function GetFilePath() As String
        Return "/" & page
    End Function
    Public Overrides Function GetPathInfo() As String
        Return ""
    End Function
    Public Overrides Function GetFilePathTranslated() As String
        Return MapPath(GetFilePath())
    End Function
    Public Overrides Function MapPath(ByVal virtualPath As String) As String
        Return IO.Path.Combine(Web.AppDir, virtualPath.TrimStart("/"c))
    End Function
    Public Overrides Function IsSecure() As Boolean
        Return Secure
    End Function
    Public Overrides Function GetHttpVerbName() As String
        Return Verb
    End Function
    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        Return If(Headers.ContainsKey(index), Headers(index), Nothing)
    End Function
    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return Body
    End Function
    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function
    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        Sent.Add(statusCode.ToString(System.Globalization.CultureInfo.InvariantCulture))
    End Sub
    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        Sent.Add(GetKnownResponseHeaderName(index) & ": " & value)
    End Sub
    Public Overrides Sub SendResponseFromMemory(ByVal data As Byte(), ByVal length As Integer)
        content.Write(data, 0, length)
    End Sub
    Public ReadOnly Property Output As String
        Get
            Return Text.Encoding.UTF8.GetString(content.ToArray())
        End Get
    End Property
    Public Overrides Sub SendUnknownResponseHeader(ByVal name As String, ByVal value As String)
        Sent.Add(name & ": " & value)
    End Sub
End Class
