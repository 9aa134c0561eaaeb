Imports System.Globalization
Imports System.Web

Imports Valvadex.Netstore.Dal

''' <summary>
''' Classe com métodos utilitárias de Redirecionamento.
''' </summary>
Public NotInheritable Class RedirectUtility
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Redireciona Permanentemente uma página (using 301 status code)
    ''' </summary>
    ''' <param name="newLocation">Location to redirect to </param>
    ''' <remarks>
    ''' This method uses HTTP 1.1 protocol and HTTP Code 301 (Moved Permanently). 
    ''' When HTTP 301 response code is sent, browsers cache the entire response under that URL. 
    ''' When the requested URL is hit again the browser reads the response detail 
    ''' from the cache and redirects the user to the new location without hitting the original server. 
    ''' </remarks>
    Public Shared Sub PermanentRedirect(ByVal newLocation As String)
        ' Discards anything already buffered so the response carries only the redirect or the
        ' message below.
        HttpContext.Current.Response.Clear()
        If Not String.IsNullOrEmpty(newLocation) Then
            HttpContext.Current.Response.StatusCode = 301
            HttpContext.Current.Response.AddHeader("Location", newLocation)
        Else
            ' With no target, no status or Location is set and only this text is written.
            HttpContext.Current.Response.Write("Cannot redirect to url...")
        End If
        HttpContext.Current.Response.Flush()
        ' CompleteRequest skips the rest of the pipeline but does not stop the calling code.
        ' Callers should return right after this call.
        HttpContext.Current.ApplicationInstance.CompleteRequest()
    End Sub

    ''' <summary>
    ''' Redireciona para uma pagina que não utilize SSL (SSL) quando é utilizar SSL
    ''' </summary>
    ''' <param name="nonSecurelocation">A localização não segura para onde redirecionar</param>
    ''' <remarks>
    ''' This method with perform a 301 permanent redirect to a non-secure URL when using SSL 
    ''' </remarks>
    Public Shared Sub RedirectToNoSsl(ByVal nonSecurelocation As String)
        ' Does nothing without a target, or when the request is already plain HTTP. That lets
        ' it be called on every page load.
        If String.IsNullOrEmpty(nonSecurelocation) Then
            Return
        End If

        If HttpContext.Current.Request.IsSecureConnection Then
            Dim resource As String = HttpContext.Current.Request.AppRelativeCurrentExecutionFilePath.Replace("~/", "")
            Dim querystring As String = HttpContext.Current.Request.Url.Query

            HttpContext.Current.Response.StatusCode = 301
            ' The whole URL is lowercased, query string included, so case-sensitive query
            ' values change.
            HttpContext.Current.Response.RedirectLocation = String.Format("{0}{1}{2}", nonSecurelocation, resource, querystring).ToLowerInvariant()
            HttpContext.Current.ApplicationInstance.CompleteRequest()
        End If
    End Sub

    ''' <summary>
    ''' Redireciona para uma pagina que utilize SSL (https) quando não está utilizar SSL
    ''' </summary>
    ''' <param name="secureLocation">A localização segura para onde redirecionar</param>
    ''' <remarks>
    ''' This method with perform a 302 redirect to a secure URL
    ''' </remarks>
    Public Shared Sub RedirectToSsl(ByVal secureLocation As String)
        If String.IsNullOrEmpty(secureLocation) Then
            Return
        End If
        If Not HttpContext.Current.Request.IsSecureConnection Then
            Dim resource As String = HttpContext.Current.Request.AppRelativeCurrentExecutionFilePath.Replace("~/", "")
            Dim querystring As String = HttpContext.Current.Request.Url.Query

            ' Uses 302 rather than the 301 of RedirectToNoSsl, so the HTTPS jump is not cached
            ' permanently. The URL case is kept.
            HttpContext.Current.Response.StatusCode = 302
            HttpContext.Current.Response.RedirectLocation = String.Format(CultureInfo.InvariantCulture, "{0}{1}{2}", secureLocation, resource, querystring)
            HttpContext.Current.ApplicationInstance.CompleteRequest()
        End If
    End Sub

    ''' <summary>
    ''' Redireciona para outra pagina quando identificado que é um robo de busca (Webcrawler)
    ''' </summary>
    ''' <param name="pageName">A nome do Arquivo para que seja feita a Transferencia</param>
    Public Shared Sub TransferCrawler(ByVal pageName As String)
        If String.IsNullOrEmpty(pageName) Then
            Return
        End If
        ' Only requests whose browser capabilities mark them as a crawler are transferred.
        ' Others continue normally.
        If HttpContext.Current.Request.Browser.Crawler Then
            ' Runs pageName on the server without changing the visitor's URL, and ends
            ' execution of the current page.
            HttpContext.Current.Server.Transfer(pageName)
        End If
    End Sub
End Class
