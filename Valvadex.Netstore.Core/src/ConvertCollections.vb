Imports System.Collections.Specialized
Imports System.Globalization
Imports System.Web
Imports System.Web.SessionState

''' <summary>
''' Classe mantém todas as coleções do namespace web.
''' </summary>
Public Class ConvertCollections

#Region "Declaração de Variáveis"

    ''' <summary>
    ''' Contexto atual.
    ''' </summary>
    Private m_context As HttpContext

    ''' <summary>
    ''' Contem as requisições do Query String.
    ''' </summary>
    Private m_queryCollection As Collections.Specialized.NameValueCollection

    ''' <summary>
    ''' Contem as requisições da Form.
    ''' </summary>
    Private m_formCollection As Collections.Specialized.NameValueCollection

    ''' <summary>
    ''' Contem as requisições do Servidor.
    ''' </summary>
    Private m_serverCollection As Collections.Specialized.NameValueCollection

    ''' <summary>
    ''' Contem as requisições do cookies.
    ''' </summary>
    Private m_cookieCollection As HttpCookieCollection

    ''' <summary>
    ''' Contem as requisições do cookies.
    ''' </summary>
    Private m_cookieCollectionC As NameValueCollection

    ''' <summary>
    ''' Contem as requisições da sessao.
    ''' </summary>
    Private m_sessionCollection As HttpSessionState

    ''' <summary>
    ''' Contem as requisições da sessao.
    ''' </summary>
    Private m_sessionCollectionC As NameValueCollection

    ''' <summary>
    ''' Contem as requisições da browser capabilities.
    ''' </summary>
    Private m_browserCollectionC As NameValueCollection

#End Region

#Region "Construtores"
    ''' <summary>
    ''' Construtor.
    ''' </summary>
    Public Sub New()
        ' Needs a live request with session state, since every collection comes from
        ' HttpContext.Current and the session conversion reads its Count. Query, form and
        ' server properties hand back the request's own collections. Cookies, session and
        ' browser are copies taken once here, so later changes to them are not seen through
        ' this instance.
        m_context = HttpContext.Current

        m_queryCollection = m_context.Request.QueryString

        m_formCollection = m_context.Request.Form

        m_serverCollection = m_context.Request.ServerVariables

        m_cookieCollection = m_context.Request.Cookies
        m_cookieCollectionC = ConvertCollections.ConvertToCollection(m_cookieCollection)

        m_sessionCollection = m_context.Session
        m_sessionCollectionC = ConvertCollections.ConvertToCollection(m_sessionCollection)

        m_browserCollectionC = ConvertCollections.ConvertToCollection(m_context.Request.Browser)
    End Sub

    ''' <summary>
    ''' Converte <see cref="HttpCookieCollection"/> para <see cref="NameValueCollection"/>.
    ''' </summary>
    ''' <param name="collection">[Parâmetro de um HttpCookieCollection.</param>
    ''' <returns>NameValueCollection.</returns>
    Private Shared Function ConvertToCollection(ByVal collection As HttpCookieCollection) As Collections.Specialized.NameValueCollection
        Dim convert As New NameValueCollection
        Dim count As Integer
        Dim soapException As ApplicationException

        Try
            'caso existem valores na coleçao
            If collection.Count > 0 Then
                'realiza o for fazendo as previas verificaçoes
                For count = 0 To collection.Count - 1
                    ' NameValueCollection.Add appends to an existing name instead of replacing
                    ' it. Two cookies named "x" with values "a" and "b" therefore come back as
                    ' one key "x" with value "a,b".
                    convert.Add(collection.Item(count).Name, collection.Item(count).Value)
                Next
            End If
        Catch soapException
            Throw
        End Try

        Return convert
    End Function

    ''' <summary>
    ''' Converte <see cref="HttpBrowserCapabilities"/> para NameValueCollection.
    ''' </summary>
    ''' <param name="collection">Parâmetro de um HttpBrowserCapabilities.</param>
    ''' <returns>NameValueCollection.</returns>
    Private Shared Function ConvertToCollection(ByVal collection As HttpBrowserCapabilities) As Collections.Specialized.NameValueCollection
        Dim convert As New NameValueCollection
        Dim soapException As ApplicationException

        Try
            With collection
                ' The remaining values use plain ToString, so booleans appear as "True" or
                ' "False".
                convert.Add("ActiveXControls", collection.ActiveXControls.ToString())
                convert.Add("AOL", collection.AOL.ToString())
                convert.Add("BackgroundSounds", collection.BackgroundSounds.ToString())
                convert.Add("Beta", collection.Beta.ToString())
                convert.Add("Browser", collection.Browser.ToString())
                convert.Add("CDF", collection.CDF.ToString())
                convert.Add("ClrVersion", collection.ClrVersion.ToString())
                convert.Add("Cookies", collection.Cookies.ToString())
                convert.Add("EcmaScriptVersion", collection.EcmaScriptVersion.ToString())
                convert.Add("Frames", collection.Frames.ToString())
                convert.Add("JavaApplets", collection.JavaApplets.ToString())
                convert.Add("JavaScript", collection.EcmaScriptVersion.ToString())
                ' Version numbers use the invariant culture so the text does not depend on the
                ' server locale. A MinorVersion of 0.5 prints "0.5" and not "0,5".
                convert.Add("MajorVersion", collection.MajorVersion.ToString(System.Globalization.CultureInfo.InvariantCulture))
                convert.Add("MinorVersion", collection.MinorVersion.ToString(System.Globalization.CultureInfo.InvariantCulture))
                convert.Add("MSDomVersion", collection.MSDomVersion.ToString())
                convert.Add("Platform", collection.Platform.ToString())
                convert.Add("Tables", collection.Tables.ToString())
                convert.Add("Type", collection.Type.ToString())
                convert.Add("VBScript", collection.VBScript.ToString())
                convert.Add("Version", collection.Version.ToString())
                convert.Add("W3CDomVersion", collection.W3CDomVersion.ToString())
                convert.Add("Win16", collection.Win16.ToString())
                convert.Add("Win32", collection.Win32.ToString())

                convert.Add("IsMobileDevice", collection.IsMobileDevice.ToString())
                ' These two are already strings and are added without ToString, so they may be
                ' stored as Nothing.
                convert.Add("MobileDeviceManufacturer", collection.MobileDeviceManufacturer)
                convert.Add("MobileDeviceModel", collection.MobileDeviceModel)
                convert.Add("SupportsCallback", collection.SupportsCallback.ToString())
                convert.Add("SupportsXmlHttp", collection.SupportsXmlHttp.ToString())
            End With
        Catch soapException
            Throw
        End Try

        Return convert
    End Function

    ''' <summary>
    ''' Converte <see cref="System.Web.SessionState.HttpSessionState"/> para <see cref="NameValueCollection"/>.
    ''' </summary>
    ''' <param name="collection">Parâmetro de um HttpSessionState.</param>
    ''' <returns>NameValueCollection.</returns>
    Private Shared Function ConvertToCollection(ByVal collection As HttpSessionState) As Collections.Specialized.NameValueCollection
        Dim convert As New NameValueCollection
        Dim count As Integer
        Dim soapException As ApplicationException

        Try
            'caso existem valores na coleçao
            If collection.Count > 0 Then
                'realiza o for fazendo as previas verificaçoes
                For count = 0 To collection.Count - 1
                    ' Session entries whose value is Nothing are skipped and do not appear as
                    ' keys. Keys.Get and Item are paired by the same index. Values become
                    ' their ToString, so a stored DataSet shows as "System.Data.DataSet".
                    If collection.Item(count) IsNot Nothing Then
                        convert.Add(collection.Keys.Get(count).ToString, collection.Item(count).ToString)
                    End If
                Next
            End If
        Catch soapException
            Throw
        End Try
        Return convert
    End Function

#End Region

#Region "Propriedades"

    ''' <summary>
    ''' Retorna a coleçao <see cref="HttpRequest.QueryString"/>.
    ''' </summary>
    ''' <value>QueryCollection <see cref="NameValueCollection"/>.</value>
    Public ReadOnly Property QueryCollection() As NameValueCollection
        Get
            ' Returns the request's own collection, not a copy.
            Return m_queryCollection
        End Get
    End Property

    ''' <summary>
    ''' Retorna a coleçao <see cref="HttpRequest.Form"/>.
    ''' </summary>
    ''' <value>FormCollection <see cref="NameValueCollection"/>.</value>
    Public ReadOnly Property FormCollection() As NameValueCollection
        Get
            Return m_formCollection
        End Get
    End Property

    ''' <summary>
    ''' Retorna a coleçao <see cref="HttpRequest.ServerVariables"/>.
    ''' </summary>
    ''' <value>ServerCollection <see cref="NameValueCollection"/>.</value>
    Public ReadOnly Property ServerCollection() As NameValueCollection
        Get
            Return m_serverCollection
        End Get
    End Property

    ''' <summary>
    ''' Retorna a coleçao <see cref="HttpRequest.Cookies"/>.
    ''' </summary>
    ''' <value>CookiesCollection <see cref="NameValueCollection"/>.</value>
    Public ReadOnly Property CookiesCollection() As NameValueCollection
        Get
            ' Returns the list built in the constructor.
            Return m_cookieCollectionC
        End Get
    End Property

    ''' <summary>
    ''' Retorna a coleçao <see cref="System.Web.SessionState.HttpSessionState"/>.
    ''' </summary>
    ''' <value>SessionCollection <see cref="NameValueCollection"/>.</value>
    Public ReadOnly Property SessionCollection() As NameValueCollection
        Get
            Return m_sessionCollectionC
        End Get
    End Property

    ''' <summary>
    ''' Retorna a coleçao <see cref="HttpRequest.Browser"/>.
    ''' </summary>
    ''' <value>BrowserCollection <see cref="NameValueCollection"/>.</value>
    Public ReadOnly Property BrowserCollection() As NameValueCollection
        Get
            Return m_browserCollectionC
        End Get
    End Property

#End Region

#Region "Métodos Públicos"

#End Region

End Class
