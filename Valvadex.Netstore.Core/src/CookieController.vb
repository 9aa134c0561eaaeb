Imports System.Web

''' <summary>
''' Classe executar manipulações com os métodos.
''' </summary>
Public NotInheritable Class CookieController

#Region "Construtores"
    ''' <summary>
    ''' Construtor padrão (impede a criação de uma instância da classe).
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Métodos Compartilhados"
    ''' <summary>
    ''' Gravar Cookie
    ''' </summary>
    ''' <param name="cookie">Cookie a ser adicionado no Response</param>
    Public Shared Sub SetCookie(ByVal cookie As HttpCookie)
        ' Adds the cookie exactly as given, with no checks or encoding.
        HttpContext.Current.Response.Cookies.Add(cookie)
    End Sub

    ''' <summary>
    ''' Gravar Cookie
    ''' </summary>
    ''' <param name="key">Chave de recuperação.</param>
    ''' <param name="value">Valor a ser adicionado.</param>
    ''' <param name="expireDays">Dias de espiração.</param>
    Public Shared Sub SetCookie(ByVal key As String, ByVal value As String, ByVal expireDays As Integer)

        Dim cookie As HttpCookie

        ' Null or empty key or value is rejected with ArgumentException, so an empty cookie
        ' cannot be written through these overloads.
        If (String.IsNullOrEmpty(key)) Then
            Throw New ArgumentException("O parâmetro key está em branco.")
        End If

        If (String.IsNullOrEmpty(value)) Then
            Throw New ArgumentException("O parâmetro value está em branco.")
        End If

        ' Key and value are URL-encoded before writing. "a b;c" is stored as "a+b%3bc", which
        ' keeps separators out of the header. GetCookie encodes keys and GetCookieValue
        ' decodes values the same way, so reads must go through those helpers to match.
        key = HttpContext.Current.Server.UrlEncode(key)
        value = HttpContext.Current.Server.UrlEncode(value)

        cookie = New HttpCookie(key)
        cookie.Value = value
        ' Expiry is local server time plus expireDays. A value of 0 or less gives a date at or
        ' before now, which makes the browser drop the cookie.
        cookie.Expires = DateTime.Now.AddDays(expireDays)
        ' Path "/" makes the cookie visible to every page of the site.
        cookie.Path = "/"
        HttpContext.Current.Response.Cookies.Add(cookie)
    End Sub

    ''' <summary>
    ''' Gravar Cookie
    ''' </summary>
    ''' <param name="key">Chave de recuperação.</param>
    ''' <param name="value">Valor a ser adicionado.</param>
    ''' <param name="expireDays">Dias de espiração.</param>
    ''' <param name="domain">Domínio de gravação.</param>
    Public Shared Sub SetCookie(ByVal key As String, ByVal value As String, ByVal expireDays As Integer, ByVal domain As String)

        Dim cookie As HttpCookie

        If (String.IsNullOrEmpty(key)) Then
            Throw New ArgumentException("O parâmetro key está em branco.")
        End If

        If (String.IsNullOrEmpty(value)) Then
            Throw New ArgumentException("O parâmetro value está em branco.")
        End If

        key = HttpContext.Current.Server.UrlEncode(key)
        value = HttpContext.Current.Server.UrlEncode(value)

        cookie = New HttpCookie(key)
        cookie.Value = value
        cookie.Expires = DateTime.Now.AddDays(expireDays)
        cookie.Path = "/"
        ' Domain is left unset for an empty or "localhost" domain, so the cookie stays tied to
        ' the exact host there.
        If Not String.IsNullOrEmpty(domain) AndAlso Not domain.Equals("localhost", StringComparison.OrdinalIgnoreCase) Then
            cookie.Domain = domain
        End If
        HttpContext.Current.Response.Cookies.Add(cookie)
    End Sub

    ''' <summary>
    ''' Gravar Cookie
    ''' </summary>
    ''' <param name="key">Chave de recuperação.</param>
    ''' <param name="value">Valor a ser adicionado.</param>
    ''' <param name="expireDays">Dias de espiração.</param>
    ''' <param name="domain">Domínio de gravação.</param>
    ''' <param name="httpOnly">Propriedade HTTPOnly.</param>
    Public Shared Sub SetCookie(ByVal key As String, ByVal value As String, ByVal expireDays As Integer, ByVal domain As String, ByVal httpOnly As Boolean)

        Dim cookie As HttpCookie

        If (String.IsNullOrEmpty(key)) Then
            Throw New ArgumentException("O parâmetro key está em branco.")
        End If

        If (String.IsNullOrEmpty(value)) Then
            Throw New ArgumentException("O parâmetro value está em branco.")
        End If

        key = HttpContext.Current.Server.UrlEncode(key)
        value = HttpContext.Current.Server.UrlEncode(value)

        cookie = New HttpCookie(key)
        cookie.Value = value
        cookie.Expires = DateTime.Now.AddDays(expireDays)
        cookie.Path = "/"
        If Not String.IsNullOrEmpty(domain) AndAlso Not domain.Equals("localhost", StringComparison.OrdinalIgnoreCase) Then
            cookie.Domain = domain
        End If
        cookie.HttpOnly = httpOnly
        HttpContext.Current.Response.Cookies.Add(cookie)
    End Sub

    ''' <summary>
    ''' Gravar Cookie
    ''' </summary>
    ''' <param name="key">Chave de recuperação.</param>
    ''' <param name="value">Valor a ser adicionado.</param>
    ''' <param name="expireDays">Dias de espiração.</param>
    ''' <param name="domain">Domínio de gravação.</param>
    ''' <param name="httpOnly">Propriedade HTTPOnly.</param>
    ''' <param name="secure">Propriedade Secure.</param>
    Public Shared Sub SetCookie(ByVal key As String, ByVal value As String, ByVal expireDays As Integer, ByVal domain As String, ByVal httpOnly As Boolean, ByVal secure As Boolean)

        Dim cookie As HttpCookie

        If (String.IsNullOrEmpty(key)) Then
            Throw New ArgumentException("O parâmetro key está em branco.")
        End If

        If (String.IsNullOrEmpty(value)) Then
            Throw New ArgumentException("O parâmetro value está em branco.")
        End If

        key = HttpContext.Current.Server.UrlEncode(key)
        value = HttpContext.Current.Server.UrlEncode(value)

        cookie = New HttpCookie(key)
        cookie.Value = value
        cookie.Expires = DateTime.Now.AddDays(expireDays)
        cookie.Path = "/"
        If Not String.IsNullOrEmpty(domain) AndAlso Not domain.Equals("localhost", StringComparison.OrdinalIgnoreCase) Then
            cookie.Domain = domain
        End If
        cookie.HttpOnly = httpOnly
        cookie.Secure = secure
        HttpContext.Current.Response.Cookies.Add(cookie)
    End Sub

    ''' <summary>
    ''' Ler Cookie
    ''' </summary>
    ''' <param name="key">Chave do recurso a ser retornado.</param>
    ''' <returns>Cookie para o valor retornado.</returns>
    Public Shared Function GetCookie(ByVal key As String) As HttpCookie
        Dim cookie As HttpCookie

        ' Key is encoded as SetCookie stored it. Get returns Nothing when the request has no
        ' such cookie.
        key = HttpContext.Current.Server.UrlEncode(key)

        cookie = HttpContext.Current.Request.Cookies.Get(key)
        Return cookie
    End Function

    ''' <summary>
    ''' Ler Cookie
    ''' </summary>
    ''' <param name="key">Chave do recurso a ser retornado.</param>
    ''' <returns>Valor do cookie para a chave informada.</returns>
    Public Shared Function GetCookieValue(ByVal key As String) As String
        Dim value As String
        Dim cookie As HttpCookie

        ' An empty key, a missing cookie or an empty value all return String.Empty, never
        ' Nothing.
        If (String.IsNullOrEmpty(key)) Then
            Return String.Empty
        Else
            value = String.Empty
            cookie = GetCookie(key)

            If Not cookie Is Nothing Then
                value = cookie.Value
            End If

            If Not String.IsNullOrEmpty(value) Then
                ' Reverses the encoding of SetCookie. Any "+" in a cookie written another way
                ' also turns into a space.
                value = HttpContext.Current.Server.UrlDecode(value)
            End If

            Return value
        End If
    End Function

    ''' <summary>
    ''' Gravar Cookie
    ''' </summary>
    ''' <param name="key">Chave de recuperação.</param>
    ''' <param name="value">Valor a ser adicionado.</param>
    ''' <param name="host">Domínio de gravação.</param>
    ''' <param name="dateExpires">Data de espiração.</param>
    Public Shared Function WriteCookie(ByVal key As String, ByVal value As String, ByVal host As String, ByVal dateExpires As DateTime) As HttpCookie
        ' Only builds the cookie, without encoding key or value; the caller must add it to the
        ' response.
        Dim cookie As New HttpCookie(key, value)
        cookie.Expires = dateExpires
        cookie.Path = "/"

        If host <> "localhost" Then
            Dim hostResult() As String = host.Split("."c)
            Select Case hostResult.Length
                Case 3
                    host = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}.{1}", hostResult(hostResult.Length - 2), hostResult(hostResult.Length - 1))
                    Exit Select
                Case 4
                    host = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}.{1}.{2}", hostResult(hostResult.Length - 3), hostResult(hostResult.Length - 2), hostResult(hostResult.Length - 1))
                    Exit Select
            End Select
            cookie.Domain = host
        End If

        Return cookie
    End Function

    ''' <summary>
    ''' Deletar Cookie
    ''' </summary>
    ''' <param name="key">Chave de recuperação.</param>
    ''' <param name="host">Domínio de gravação.</param>
    Public Shared Function DeleteCookie(ByVal key As String, ByVal host As String) As HttpCookie
        ' Returns a cookie dated in the past that the caller must add to the response. The
        ' domain goes through the same trimming as WriteCookie so the browser treats it as the
        ' one written there. An empty host leaves the domain unset, and host must not be
        ' Nothing.
        Dim cookie As New HttpCookie(key)
        'Definimos que o cookie irá expirar 30 anos antes da data atual
        cookie.Expires = Now.AddYears(-30)

        If host.Length > 0 Then
            If host <> "localhost" Then
                Dim hostResult() As String = host.Split("."c)
                Select Case hostResult.Length
                    Case 3
                        host = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}.{1}", hostResult(hostResult.Length - 2), hostResult(hostResult.Length - 1))
                        Exit Select
                    Case 4
                        host = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}.{1}.{2}", hostResult(hostResult.Length - 3), hostResult(hostResult.Length - 2), hostResult(hostResult.Length - 1))
                        Exit Select
                End Select
                cookie.Domain = host
            End If
        End If

        Return cookie

    End Function

#End Region

End Class
