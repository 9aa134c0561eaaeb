Imports Valvadex.Netstore.BusinessLogic
Imports System.Configuration
Imports System.Web

''' <summary>
''' Classe responsável por recuperar os dados da sessão do carrinho de um determinado cliente.
''' </summary>
Public NotInheritable Class OrderSessionCookie

#Region "Declaração de Variáveis"

    ''' <summary>
    ''' Pedido GUID.
    ''' </summary>
    Private m_pedidoGuid As String

    ''' <summary>
    ''' Part Number do cliente.
    ''' </summary>
    Private m_partNumber As Integer

    ''' <summary>
    ''' Pedido ID.
    ''' </summary>
    Private m_pedidoId As Long

    ''' <summary>
    ''' Cliente ID.
    ''' </summary>
    Private m_clienteId As Integer

#End Region

#Region "Construtores"

    ''' <summary>
    ''' Construtor padrão.
    ''' </summary>
    Public Sub New()
        m_pedidoGuid = String.Empty
    End Sub

#End Region

#Region "Métodos Públicos"

    ''' <summary>
    ''' Método que gera o Cookie.
    ''' </summary>
    Public Sub SessionCookie()
        Dim isPedidoFinalizado As Boolean
        Dim pedidoKeyCookie As String = String.Empty
        Dim partNumberKeyCookie As String = String.Empty

        ' Cookie names come from the lojaID app setting, which must exist. A setting of "12"
        ' gives "12SID" for the order and "12PID" for the part number.
        pedidoKeyCookie = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}SID", ConfigurationManager.AppSettings("lojaID").ToString())

        ' Recuperando o pedido via Cookie
        If (HttpContext.Current.Request.Cookies.Get(pedidoKeyCookie) IsNot Nothing) Then
            Dim cookie As HttpCookie
            cookie = HttpContext.Current.Request.Cookies.Get(pedidoKeyCookie)

            ' Values shorter than 36 characters, the length of a hyphenated GUID, are ignored
            ' and lead to a new order.
            If (cookie.Value.Length >= 36) Then
                m_pedidoGuid = cookie.Value
            End If

        End If

        ' A part number already in session wins over the PID cookie. A value that does not
        ' parse leaves 0.
        If (HttpContext.Current.Session("prt") IsNot Nothing) Then
            ' Recuperando de um Cookie aberto diretamente na sessão
            If Integer.TryParse(CType(HttpContext.Current.Session("prt"), String), m_partNumber) Then
            End If

        Else
            ' Recupera o PartNumber de outra forma
            partNumberKeyCookie = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}PID", ConfigurationManager.AppSettings("lojaID").ToString())

            If (HttpContext.Current.Request.Cookies.Get(partNumberKeyCookie) IsNot Nothing) Then
                Dim cookie As HttpCookie
                cookie = HttpContext.Current.Request.Cookies.Get(partNumberKeyCookie)
                Integer.TryParse(cookie.Value, m_partNumber)
            End If

        End If

        If (String.IsNullOrEmpty(Me.PedidoGuid) OrElse Me.PedidoGuid.Length < 36) Then
            CreateNewOrderSessionCookie(pedidoKeyCookie)
        Else
            ' Recuperar dados do pedido.
            OrderManager.Recover(Me.PedidoGuid)

            ' A failed recovery or a finished order starts a new order. Otherwise the cookie
            ' is rewritten for 10 more days, so it expires only after 10 days without a visit.
            If (String.IsNullOrEmpty(OrderManager.ErrorMessage)) Then
                m_pedidoId = OrderManager.OrderID
                m_clienteId = OrderManager.CustomerID

                ' Caso o pedido tenha sido finalizado, criar nova sessão.
                isPedidoFinalizado = OrderManager.OrderFinished

                If isPedidoFinalizado Then
                    CreateNewOrderSessionCookie(pedidoKeyCookie)
                Else
                    ' Atualizando o cookie para ele continuar "vivo".
                    CookieController.SetCookie(pedidoKeyCookie, Me.PedidoGuid, 10, HttpContext.Current.Request.Url.DnsSafeHost)
                End If
            Else
                CreateNewOrderSessionCookie(pedidoKeyCookie)
            End If

        End If

        ' Registrar os campos na SESSION.
        HttpContext.Current.Session("pid") = Me.PedidoGuid
        ' Session is written on every path. If creating an order failed, the values still held
        ' by this instance are stored.
        HttpContext.Current.Session("idp") = Me.PedidoId
        HttpContext.Current.Session("prt") = Me.PartNumber

    End Sub

    ''' <summary>
    ''' Método que cria o pedido e grava o cookie.
    ''' </summary>
    Private Sub CreateNewOrderSessionCookie(ByVal key As String)

        ' Caso não tenha, adiciona para o pedido começar a ser gerado.
        ' Salva a sessão com as informações necessárias para o pedido de venda.
        OrderManager.CreateNew(Me.PartNumber, UserTracking.GenerateReport(ReportType.CompleteWithoutForm))

        If String.IsNullOrEmpty(OrderManager.ErrorMessage) Then
            ' ClienteId is filled only when an existing order is recovered; a new order leaves
            ' it 0.
            m_pedidoId = OrderManager.OrderID
            m_pedidoGuid = OrderManager.OrderGuid

            ' Gerando cookie com a chave do pedido.
            CookieController.SetCookie(key, Me.PedidoGuid, 10, HttpContext.Current.Request.Url.DnsSafeHost)
        Else
            ' CompleteRequest skips the later pipeline events but does not stop this code, so
            ' SessionCookie still goes on to write the session.
            HttpContext.Current.Response.Write(OrderManager.ErrorMessage)
            Web.HttpContext.Current.ApplicationInstance.CompleteRequest()
        End If
    End Sub

#End Region

#Region "Propriedades"

    ''' <summary>
    ''' Propriedade que retorna o guid do pedido.
    ''' </summary>
    ''' <value>PedidoGuid.</value>
    Public ReadOnly Property PedidoGuid() As String
        Get
            Return Me.m_pedidoGuid
        End Get
    End Property

    ''' <summary>
    ''' Propriedade que retorna o part number do cliente.
    ''' </summary>
    ''' <value>PartNumber.</value>
    Public ReadOnly Property PartNumber() As Integer
        Get
            Return Me.m_partNumber
        End Get
    End Property

    ''' <summary>
    ''' Propriedade que retorna o ID do pedido.
    ''' </summary>
    ''' <value>PedidoID.</value>
    Public ReadOnly Property PedidoId() As Long
        Get
            Return Me.m_pedidoId
        End Get
    End Property

    ''' <summary>
    ''' Propriedade que retorna o ID do cliente.
    ''' </summary>
    ''' <value>ClienteID.</value>
    Public ReadOnly Property ClienteId() As Integer
        Get
            Return Me.m_clienteId
        End Get
    End Property

#End Region

End Class
