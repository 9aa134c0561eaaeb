''' <summary>
''' Holds one client's personalization values in a serializable class whose properties only read and
''' write private fields, with no checks, and declares enums for payment type, buy button, warning
''' board position and logon status. Each class field is part of the serialized state, and nothing
''' in the class links the values or requires any order of calls.
''' </summary>
<Serializable()> Public Class UserPersonalizationData

    Private m_ClienteId As Integer
    ''' <summary>
    ''' Stays Nothing until set; the properties never substitute an empty string.
    ''' </summary>
    Private m_UserId As String
    Private m_clientePerfilId As Integer
    Private m_ClienteNome As String
    Private m_ClienteSexo As String
    Private m_ClienteApelido As String
    ''' <summary>
    ''' Holds the default Date value until a caller sets it, since no constructor fills it.
    ''' </summary>
    Private m_ClienteNascimento As Date
    Private m_clienteParceiroId As Integer
    ''' <summary>
    ''' Reads False until set, so a new instance reports an unapproved client.
    ''' </summary>
    Private m_clienteAprovado As Boolean

#Region " Properties "

    Public Property ClienteId() As Integer
        Get
            Return m_ClienteId
        End Get
        Set(ByVal value As Integer)
            m_ClienteId = value
        End Set
    End Property

    Public Property UserId() As String
        Get
            Return m_UserId
        End Get
        Set(ByVal value As String)
            m_UserId = value
        End Set
    End Property

    Public Property ClientePerfilId() As Integer
        Get
            Return m_clientePerfilId
        End Get
        Set(ByVal value As Integer)
            m_clientePerfilId = value
        End Set
    End Property

    Public Property ClienteNome() As String
        Get
            Return m_ClienteNome
        End Get
        Set(ByVal value As String)
            m_ClienteNome = value
        End Set
    End Property

    Public Property ClienteSexo() As String
        Get
            Return m_ClienteSexo
        End Get
        Set(ByVal value As String)
            m_ClienteSexo = value
        End Set
    End Property

    Public Property ClienteApelido() As String
        Get
            Return m_ClienteApelido
        End Get
        Set(ByVal value As String)
            m_ClienteApelido = value
        End Set
    End Property

    Public Property ClienteNascimento() As Date
        Get
            Return m_ClienteNascimento
        End Get
        Set(ByVal value As Date)
            m_ClienteNascimento = value
        End Set
    End Property

    Public Property ClienteParceiroId() As Integer
        Get
            Return m_clienteParceiroId
        End Get
        Set(ByVal value As Integer)
            m_clienteParceiroId = value
        End Set
    End Property

    Public Property ClienteAprovado() As Boolean
        Get
            Return m_clienteAprovado
        End Get
        Set(ByVal value As Boolean)
            m_clienteAprovado = value
        End Set
    End Property

#End Region
End Class


#Region " enums "

#Region " PaymentType "

'tipos de pagamento no site
Public Enum PaymentType

    ''' <summary>
    ''' Every member has an explicit value, so reordering members leaves their numbers unchanged;
    ''' they run without gaps from 0 to 25.
    ''' </summary>
    Boleto = 0

    CartaoVisa = 1
    CartaoMaster = 2
    CartaoDiners = 3
    CartaoAmex = 4

    Deposito = 5
    Itau = 6
    Bradesco = 7
    SedexCobrar = 8

    CartaoVisaElectron = 9
    BancoBrasil = 10

    ContraEntrega = 11

    Convenio = 12

    CartaoHipercard = 13
    CartaoAura = 14

    BancoBrasilCrediario = 15

    PagSeguro = 16

    FinasaOnline = 17
    AbnAmro = 18
    PayPal = 19 'on-line
    Banrisul = 20 'on-line

    PagtoDigital = 21

    CartaoProprio = 22

    BradescoCartoes = 23

    BradescoTransferencia = 24 'online

    BradescoFinanciamento = 25

    ''' <summary>
    ''' Sits apart from the 0 to 25 range, so a range check over the other members will not include
    ''' it.
    ''' </summary>
    Nenhum = 99

End Enum

#End Region 'PaymentType

#Region " BuyButtonType "

''' <summary>
''' AddToCart is 0, so an unassigned BuyButtonType variable reads as AddToCart.
''' </summary>
Public Enum BuyButtonType
    AddToCart = 0
    GetQuote = 1
    NoButton = 2
End Enum

#End Region 'BuyButtonType

#Region " WarningBoardPosition "

''' <summary>
''' Numbering starts at 1, so the default value 0 of this type matches neither named member.
''' </summary>
Public Enum WarningBoardPosition
    Superior = 1
    Inferior = 2
End Enum

#End Region 'WarningBoardPosition

#Region " LogOnStatus "

'status do login
Public Enum LogOnStatus

    ''' <summary>
    ''' AccountLockedOut is 0, so an unassigned LogOnStatus variable reads as AccountLockedOut, not
    ''' Undefined (8).
    ''' </summary>
    AccountLockedOut = 0
    ExceptionError = 1
    LogOnInvalid = 2
    LogOnValid = 3
    NotAuthorizedIPAddress = 4
    RecordFound = 5
    RecordNotFound = 6
    RecordReadError = 7
    Undefined = 8

End Enum

#End Region 'LogOnStatus

#End Region 'enums
