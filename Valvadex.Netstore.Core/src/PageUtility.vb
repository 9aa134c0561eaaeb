Imports System.IO
Imports System.Web
Imports System.Web.UI

Imports Valvadex.Netstore.Common.CommonProject
Imports Valvadex.Netstore.Dal

''' <summary>
''' Classe com várias propriedades utilitárias relacionadas à Web.
''' </summary>
Public NotInheritable Class PageUtility
    Private Sub New()
    End Sub

    ''' <summary>
    ''' Retorna a localização da Pagina dentro da web.
    ''' </summary>
    Public Shared Function LocationInWebApp(ByVal sourcePage As Page) As String
        Dim appPath As String = sourcePage.Request.ApplicationPath
        If Not appPath.EndsWith("/", StringComparison.OrdinalIgnoreCase) Then
            appPath += "/"
        End If

        ' Strips the application root from the page's directory. appPath gets a trailing slash
        ' first so the result has no leading slash. Example: root "/shop" and directory
        ' "/shop/admin" give "admin".
        Dim sourceDir As String = sourcePage.TemplateSourceDirectory
        If sourceDir.Length < appPath.Length Then
            Return String.Empty
        End If
        Return sourceDir.Remove(0, appPath.Length)
    End Function

    ''' <summary>
    ''' Retorna o Nome da Pagina
    ''' </summary>
    Public Shared Function PageFileName(ByVal sourcePage As Page) As String
        Return Path.GetFileName(sourcePage.Request.PhysicalPath)
    End Function

    Public Shared Function IsMobile() As Boolean
        Dim ua As String = HttpContext.Current.Request.UserAgent
        ' The browser capability flag alone may miss these devices, so iPhone and iPod user
        ' agents are also matched, case-sensitively. A missing user agent falls back to the
        ' flag only.
        If HttpContext.Current.Request.Browser.IsMobileDevice OrElse (ua IsNot Nothing AndAlso (ua.Contains("iPhone") OrElse ua.Contains("iPod"))) Then
            Return True
        End If
        Return False
    End Function
End Class
