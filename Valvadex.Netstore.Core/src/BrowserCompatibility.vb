' Decides whether the current HTTP request comes from a browser listed in the private UpLevel
' enumeration, by upper-casing the User-Agent header and searching it for each member's name. The
' class exposes only the shared IsUplevel property, and outside an HTTP request it yields False.
Imports System.Web

Public NotInheritable Class BrowserCompatibility

#Region "Declaração de Variáveis"
#End Region

#Region "Enumeration"
    ''' <summary>
    ''' Browsers Suportados (Imagem).
    ''' </summary>	
    Private Enum [UpLevel]
        ''' <summary>
        ''' Names are matched against the upper-cased User-Agent, so new members must be written in
        ''' capitals.
        ''' </summary>
        CHROME
        FIREFOX
        SAFARI
    End Enum
#End Region

#Region "Construtores"
    ''' <summary>
    ''' Classe não pode ser instanciada.
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Propriedades"

    ''' <summary>
    ''' Obtém a versão do browser.
    ''' </summary>
    ''' <value><c>Verdadeiro</c> se é versão nova.</value>
    Public Shared ReadOnly Property IsUplevel() As Boolean
        Get
            Dim ret As Boolean
            Dim e As IEnumerator
            Dim userAgent As String = String.Empty

            If HttpContext.Current Is Nothing Then
                Return ret
            End If

            Try

                ' A missing header becomes an empty string, which contains no name, so the result
                ' stays False.
                userAgent = If(HttpContext.Current.Request.UserAgent, String.Empty).ToUpperInvariant()

                Try
                    e = [Enum].GetValues(GetType(UpLevel)).GetEnumerator()
                    While e.MoveNext()
                        Dim item As UpLevel = CType(e.Current, UpLevel)
                        ' The search stops at the first hit: a header with "Chrome/120" becomes
                        ' "CHROME/120" and matches CHROME.
                        If (userAgent.Contains(item.ToString())) Then
                            ret = True
                            Exit While
                        End If
                    End While
                Finally

                    If TypeOf e Is IDisposable Then
                        TryCast(e, IDisposable).Dispose()
                    End If

                End Try

            Finally
            End Try

            Return ret
        End Get
    End Property

#End Region

#Region "Métodos Públicos"
#End Region

#Region "Métodos Privados"
#End Region

End Class
