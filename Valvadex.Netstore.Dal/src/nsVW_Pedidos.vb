' Maps each row of the database object dbo.nsvw_Pedidos onto one nsvw_Pedido object through LINQ
' to SQL attribute mapping, putting the pedido..., endEntrega..., cliente..., parceiro...,
' trans..., status..., pagto... and pedidoPagto... column groups side by side in one wide record.
' A query through a DataContext builds the object with the parameterless constructor and then
' writes each private field directly, using the field named as Storage in the Column attribute, so
' the property setters do not run while a row is loaded. Properties share no state beyond their
' own backing field, raise no change events and need no call order. Each setter assigns only when
' the new value differs from the stored one under that type's equality rule. Under this attribute
' mapping no member is marked IsPrimaryKey, so LINQ to SQL keeps no identity for these objects and
' refuses to insert, update or delete them through SubmitChanges; they serve as read results.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_Pedidos")> Partial Public Class nsvw_Pedido

    ''' <summary>
    ''' On an object made with New, every backing field starts at its type default: 0 for Long,
    ''' Integer and Decimal, False for Boolean, Chr(0) for Char, DateTime.MinValue for DateTime, and
    ''' Nothing for every String and Nullable field. A query instead fills each field from the row,
    ''' because the Column attribute of each property names its field as Storage.
    ''' </summary>
    Private _pedidoID As Long
    Private _pedidoCodigo As System.Guid
    ''' <summary>
    ''' Non-nullable DateTime fields such as this one hold DateTime.MinValue (year 1) until set.
    ''' That is below 1900-01-01, the earliest value a SmallDateTime column can hold, so on a
    ''' freshly constructed object these fields can never equal a date read from the database.
    ''' </summary>
    Private _pedidoData As System.DateTime
    ''' <summary>
    ''' Nullable(Of Integer) because its column is declared Int without NOT NULL. A row with no
    ''' value here leaves HasValue False instead of giving 0, and reading .Value in that state
    ''' throws InvalidOperationException, so callers must test HasValue first.
    ''' </summary>
    Private _clienteID As Nullable(Of Integer)
    Private _parceiroID As Integer
    ''' <summary>
    ''' A plain Char, because its Char(1) column is NOT NULL; the nullable Char(1) columns use
    ''' Nullable(Of Char) instead. On a new object this field holds Chr(0), which is not a value a
    ''' query would put here.
    ''' </summary>
    Private _endEntregaTipo As Char
    ''' <summary>
    ''' Every String field starts as Nothing on a new object, even where the Column attribute says
    ''' CanBeNull:=False. That flag only tells LINQ to SQL that the column holds no nulls; the class
    ''' itself never checks or replaces a Nothing.
    ''' </summary>
    Private _endEntregaNome As String
    Private _endEntregaRazaoSocial As String
    Private _endEntregaCpfCnpj As String
    Private _endEntregaRgIe As String
    Private _endEntregaRua As String
    Private _endEntregaNumero As String
    Private _endEntregaCompl As String
    Private _endEntregaBairro As String
    Private _endEntregaCidade As String
    Private _endEntregaUF As String
    Private _endEntregaPais As String
    Private _endEntregaCEP As String
    ''' <summary>
    ''' Two Boolean validity flags are kept beside the CEP strings, but no code here links a flag to
    ''' its string; changing _endEntregaCEP leaves _endEntregaCEPvalido as it was.
    ''' </summary>
    Private _endEntregaCEPvalido As Boolean
    Private _endEntregaReferencia As String
    Private _endEntregaTelefone As String
    ''' <summary>
    ''' Backs a fixed-length Char(5) column. SQL Server pads shorter stored values with trailing
    ''' spaces, so a value written as "12" comes back as "12" followed by three spaces.
    ''' </summary>
    Private _endEntregaCodIbge As String
    Private _pedidoTrackingID As String
    Private _pedidoEntregaPrazo As Integer
    Private _pedidoEntregaData As System.DateTime
    Private _pedidoEntregaPeriodo As String
    Private _pedidoTextoApoio As String
    Private _pedidoExibirPostIt As Boolean
    Private _pedidoInfoAdicionais As String
    Private _pedidoReciboCliente As Boolean
    Private _pedidoOrigem As Integer
    Private _pedidoNFemitida As Boolean
    Private _pedidoNFdataEmissao As System.DateTime
    Private _pedidoNFnumero As String
    Private _pedidoNFpresente As Boolean
    Private _pedidoEmitirNF As Boolean
    Private _pedidoEmitirNFDesconto As Boolean
    Private _pedidoCodigoFiscal As String
    Private _pedidoContribuinte As Integer
    ''' <summary>
    ''' Money columns map to Decimal, which holds their four decimal places exactly; no conversion
    ''' to Double happens anywhere in this class.
    ''' </summary>
    Private _impostoValor As Decimal
    Private _impostoDeducao As Decimal
    Private _pedidoCodigoTemp As String
    Private _statusID As Integer
    Private _pedidoStatusDate As System.DateTime
    Private _pedidoSessionID As String
    Private _pedidoDataEnvio As System.DateTime
    Private _pedidoCupom As String
    Private _pedidoVendedor As String
    Private _subtotal As Decimal
    ''' <summary>
    ''' _total is the only Money field declared Nullable(Of Decimal), matching its column's lack of
    ''' NOT NULL. A row may therefore carry a _subtotal while _total has no value.
    ''' </summary>
    Private _total As Nullable(Of Decimal)
    Private _adicionalValor As Decimal
    Private _descontoValor As Decimal
    Private _pedidoPagtoDepositoBanco As Integer
    Private _pedidoPagtoContraEntrega As Integer
    Private _pedidoPagtoBoletoBanco As Integer
    Private _pedidoNumeroBoleto As Integer
    Private _pedidoPagtoDepositoIdentificado As Integer
    ''' <summary>
    ''' Nullable(Of Guid) for a UniqueIdentifier column that allows nulls, while _pedidoCodigo above
    ''' is a plain Guid for a NOT NULL column.
    ''' </summary>
    Private _UserId As System.Nullable(Of System.Guid)
    Private _clienteEmail As String
    ''' <summary>
    ''' Nullable(Of Char) gives three states for this one-character column: no value, or any single
    ''' character. Code that needs a Char must check HasValue first.
    ''' </summary>
    Private _clienteTipoPessoa As Nullable(Of Char)
    Private _clienteNome As String
    Private _clienteApelido As String
    Private _clienteNomeFantasia As String
    Private _clienteContato As String
    Private _clienteCpfCnpj As String
    Private _clienteRgIE As String
    Private _clienteEndTipo As Nullable(Of Char)
    Private _clienteEndRua As String
    Private _clienteEndNumero As String
    Private _clienteEndCompl As String
    Private _clienteEndBairro As String
    Private _clienteEndCidade As String
    Private _clienteEndUF As String
    Private _clienteEndPais As String
    Private _clienteEndCEP As String
    Private _clienteEndCEPvalido As Boolean
    Private _clienteFoneRes As String
    Private _clienteFoneCel As String
    Private _clienteFoneCom As String
    Private _clienteTextoApoio As String
    Private _clienteInfoAdicional As String
    ''' <summary>
    ''' Nullable(Of DateTime) fields mirror SmallDateTime columns that allow nulls, while
    ''' _clienteNascimento and the pedido... dates use plain DateTime for NOT NULL columns.
    ''' </summary>
    Private _clienteDataCad As Nullable(Of DateTime)
    Private _clienteDataAcesso As Nullable(Of DateTime)
    Private _clienteBloqueado As Boolean
    Private _clienteMotivoBloqueio As String
    Private _clientePerfilID As Nullable(Of Integer)
    Private _clienteEnviarNews As Nullable(Of Boolean)
    Private _clienteEnviarSms As Nullable(Of Boolean)
    Private _clienteTipoTributacao As Nullable(Of Boolean)
    Private _clienteIP As String
    ''' <summary>
    ''' The cliente... columns mix nullable and NOT NULL declarations; for example
    ''' _clienteNomeFantasia and _clienteFoneCel come from NOT NULL columns while _clienteNome and
    ''' _clienteFoneRes do not. Each field's type and Column attribute follow its own column.
    ''' </summary>
    Private _empresarioClienteCod As String
    Private _clienteNascimento As System.DateTime
    Private _transID As Integer
    Private _transNome As String
    Private _parceiroNomeRazaoSocial As String
    Private _parceiroComissao As Decimal
    Private _parceiroAtivo As Boolean
    Private _statusNome As String
    Private _statusDescricao As String
    Private _pagtoNome As String
    ''' <summary>
    ''' The seven ...ModoOperacao fields all back NVarChar(512) NOT NULL columns and are held as
    ''' free text; nothing in this class parses or checks their content.
    ''' </summary>
    Private _CartaoVisaModoOperacao As String
    Private _CartaoMasterCardModoOperacao As String
    Private _CartaoDinersModoOperacao As String
    Private _CartaoAmexModoOperacao As String
    Private _CartaoHipercardModoOperacao As String
    Private _CartaoAuraModoOperacao As String
    Private _CartaoProprioModoOperacao As String
    ''' <summary>
    ''' The pedidoPagtoOnline... fields are all strings, including ones whose values are numbers or
    ''' codes, so equality on them is textual and case-sensitive.
    ''' </summary>
    Private _pedidoPagtoOnlineCodigoErro As String
    Private _pedidoPagtoOnlineDescricaoErro As String
    Private _pedidoPagtoOnlinePrice As String
    Private _pedidoPagtoOnlineAuthent As String
    Private _pedidoPagtoOnlineCodigoAutorizacao As String
    Private _pedidoPagtoOnlineCapturaCodigo As String
    Private _pedidoPagtoOnlineCapturaDescricao As String
    Private _pedidoPagtoOnlineCapturaCap As String
    Private _pedidoPagtoOnlineTipo As String
    Private _pedidoPagtoOnlineVisaTID As String
    Private _pedidoPagtoOnlineVisaBank As String
    Private _pedidoPagtoOnlineVisaHash As String
    ''' <summary>
    ''' The pedidoPagtoOffline... fields all back VarChar(255) NOT NULL columns; they are plain
    ''' strings and nothing in this class transforms them.
    ''' </summary>
    Private _pedidoPagtoOfflineCCH As String
    Private _pedidoPagtoOfflineCCT As String
    Private _pedidoPagtoOfflineCCD As String
    Private _pedidoPagtoOfflineCCN As String
    Private _pedidoPagtoOfflineCCS As String
    Private _pedidoPagtoOfflineCCE As String
    Private _pedidoPagtoOfflineCCPF As String
    ''' <summary>
    ''' The pedidoPagtoSPS... group mixes strings, Integer, Money and SmallDateTime columns; each
    ''' field's .NET type follows its own DbType.
    ''' </summary>
    Private _pedidoPagtoSPSmerchantid As String
    Private _pedidoPagtoSPScod As String
    Private _pedidoPagtoSPScctype As String
    Private _pedidoPagtoSPSccname As String
    Private _pedidoPagtoSPSccemail As String
    Private _pedidoPagtoSPSnumparc As Integer
    Private _pedidoPagtoSPSvalparc As Decimal
    Private _pedidoPagtoSPSvaltotal As Decimal
    Private _pedidoPagtoSPSprazo As Integer
    Private _pedidoPagtoSPStipopagto As Integer
    Private _pedidoPagtoSPSassinatura As String
    Private _pedidoPagtoSPSmetodoPagto As String
    Private _pedidoPagtoSPSdatacompra As System.DateTime
    Private _pedidoPagtoSPSstatus As Integer
    Private _pedidoPagtoSPSprotocoloFin As String
    Private _pedidoPagtoSPSboletoFin As String
    ''' <summary>
    ''' The pedidoPagtoRC_... fields keep every value as text in short VarChar columns of 2 to 27
    ''' characters, plus NVarChar(200) for _pedidoPagtoRC_MSGRET, so numbers and dates in this group
    ''' are compared as strings.
    ''' </summary>
    Private _pedidoPagtoRC_DATA_TRAN As String
    Private _pedidoPagtoRC_NRCARTAO As String
    Private _pedidoPagtoRC_ORIGEM_BIN As String
    Private _pedidoPagtoRC_NUMAUTOR As String
    Private _pedidoPagtoRC_NUMCV As String
    Private _pedidoPagtoRC_NUMAUTENT As String
    Private _pedidoPagtoRC_NUMSQN As String
    Private _pedidoPagtoRC_PAX1 As String
    Private _pedidoPagtoRC_TRANSACAO As String
    Private _pedidoPagtoRC_TRANSORIG As String
    Private _pedidoPagtoRC_PARCELAS As String
    Private _pedidoPagtoRC_DISTRIBUIDOR As String
    Private _pedidoPagtoRC_TOTAL As String
    Private _pedidoPagtoRC_CODRET As String
    Private _pedidoPagtoRC_MSGRET As String
    Private _pedidoPagtoRC_DATA_EXPI As String
    Private _pedidoPagtoRC_RESPAVS As String
    Private _pedidoPagtoRC_MSGAVS As String
    Private _pedidoPagtoFinalizado As Boolean
    Private _pedidoPagtoOnline As Boolean
    Private _pedidoPagtoParcelaValor As Decimal
    Private _pedidoPagtoParcelas As Integer
    Private _pedidoPagtoTaxaJuros As Decimal
    Private _pagtoID As Integer
    ''' <summary>
    ''' Nullable(Of Integer) because its Int column allows nulls; a row without a value leaves
    ''' HasValue False instead of giving 0.
    ''' </summary>
    Private _itemPesoTotal As Nullable(Of Integer)
    Private _clienteSexo As Nullable(Of Char)
    Private _pedidoIPaddress As String
    Private _pedidoMsgCartao As String
    ''' <summary>
    ''' Nullable(Of DateTime) for a SmallDateTime column that allows nulls; it is the last nullable
    ''' date in the class.
    ''' </summary>
    Private _pedidoPagtoBoletoVencimento As Nullable(Of DateTime)

    ''' <summary>
    ''' LINQ to SQL needs a public parameterless constructor to build one object per row before
    ''' writing fields. It sets no field, so all fields keep their type defaults until a query or a
    ''' setter fills them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' BigInt maps to Long (Int64). Copying this value into an Integer would overflow above
    ''' 2,147,483,647; a value of 3,000,000,000 fits here but throws OverflowException under VB's
    ''' default checked conversion with CInt. The attribute does not set IsPrimaryKey, so LINQ to
    ''' SQL treats this as an ordinary column.
    ''' </summary>
    <Column(Storage:="_pedidoID", DbType:="BigInt NOT NULL")> _
    Public Property pedidoID() As Long
        Get
            Return Me._pedidoID
        End Get
        Set(ByVal value As Long)
            ' (a = b) = False is the same test as a <> b. Because the setter does nothing besides
            ' the assignment, skipping a write of an equal Long gives the same result as
            ' performing it; the guard has no visible effect for exact types like this.
            If ((Me._pedidoID = value) = False) Then
                Me._pedidoID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' UniqueIdentifier maps to System.Guid. As a NOT NULL column it arrives as a plain Guid, so a
    ''' row always supplies a value here.
    ''' </summary>
    <Column(Storage:="_pedidoCodigo", DbType:="UniqueIdentifier NOT NULL")> _
    Public Property pedidoCodigo() As System.Guid
        Get
            Return Me._pedidoCodigo
        End Get
        Set(ByVal value As System.Guid)
            ' Guid equality compares all sixteen bytes, so the guard skips the write only when the
            ' stored value is identical.
            If ((Me._pedidoCodigo = value) = False) Then
                Me._pedidoCodigo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime stores whole minutes, so a value read back has seconds of zero. SQL Server
    ''' rounds when storing: 10:29:31 is kept as 10:30. Comparing a value read here with
    ''' DateTime.Now therefore rarely gives equality.
    ''' </summary>
    <Column(Storage:="_pedidoData", DbType:="SmallDateTime NOT NULL")> _
    Public Property pedidoData() As System.DateTime
        Get
            Return Me._pedidoData
        End Get
        Set(ByVal value As System.DateTime)
            ' Date.Compare returns 0 when Ticks match and ignores Kind. If the field holds
            ' 2020-01-01 10:00 with Kind Unspecified and a Utc value with the same ticks is set,
            ' Compare gives 0, the write is skipped and the stored Kind stays Unspecified.
            If (Date.Compare(Me._pedidoData, value) = 0) = False Then
                Me._pedidoData = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int without NOT NULL, hence Nullable(Of Integer) in .NET; the Column attribute leaves
    ''' CanBeNull at its default of True for this nullable type.
    ''' </summary>
    <Column(Storage:="_clienteID", DbType:="Int")> _
    Public Property clienteID() As Nullable(Of Integer)
        Get
            Return Me._clienteID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            ' Nullable.Equals treats two missing values as equal and a missing value as unequal to
            ' any number. With the field at Nothing, setting 5 gives Equals False and assigns;
            ' setting Nothing gives Equals True and skips the write.
            If (Me._clienteID.Equals(value) = False) Then
                Me._clienteID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NOT NULL, so unlike clienteID this is a plain Integer and every row carries a value.
    ''' </summary>
    <Column(Storage:="_parceiroID", DbType:="Int NOT NULL")> _
    Public Property parceiroID() As Integer
        Get
            Return Me._parceiroID
        End Get
        Set(ByVal value As Integer)
            If ((Me._parceiroID = value) = False) Then
                Me._parceiroID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(1) NOT NULL maps to a single System.Char; a row always has one character here.
    ''' </summary>
    <Column(Storage:="_endEntregaTipo", DbType:="Char(1) NOT NULL")> _
    Public Property endEntregaTipo() As Char
        Get
            Return Me._endEntregaTipo
        End Get
        Set(ByVal value As Char)
            ' Char equality is ordinal, so "a"c and "A"c differ and changing only the case
            ' performs the assignment.
            If ((Me._endEntregaTipo = value) = False) Then
                Me._endEntregaTipo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull:=False declares the column non-null to LINQ to SQL, which lets it translate
    ''' comparisons on this property without null handling; it does not stop a caller from setting
    ''' Nothing.
    ''' </summary>
    <Column(Storage:="_endEntregaNome", CanBeNull:=False, DbType:="NVarChar(100) NOT NULL")> _
    Public Property endEntregaNome() As String
        Get
            Return Me._endEntregaNome
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals compares ordinally and case-sensitively, and treats Nothing
            ' and "" as different. Setting "" on a field holding Nothing assigns, and "Rua A"
            ' replacing "rua a" also assigns.
            If (String.Equals(Me._endEntregaNome, value) = False) Then
                Me._endEntregaNome = value
            End If
        End Set
    End Property

    <Column(Storage:="_endEntregaRazaoSocial", CanBeNull:=False, DbType:="NVarChar(100) NOT NULL")> _
    Public Property endEntregaRazaoSocial() As String
        Get
            Return Me._endEntregaRazaoSocial
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaRazaoSocial, value) = False) Then
                Me._endEntregaRazaoSocial = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Kept as a VarChar(30) string, so punctuation is part of the value: a string with dots and a
    ''' dash is not equal to the same digits without them under the setter's String.Equals test.
    ''' </summary>
    <Column(Storage:="_endEntregaCpfCnpj", CanBeNull:=False, DbType:="VarChar(30) NOT NULL")> _
    Public Property endEntregaCpfCnpj() As String
        Get
            Return Me._endEntregaCpfCnpj
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaCpfCnpj, value) = False) Then
                Me._endEntregaCpfCnpj = value
            End If
        End Set
    End Property

    <Column(Storage:="_endEntregaRgIe", CanBeNull:=False, DbType:="VarChar(30) NOT NULL")> _
    Public Property endEntregaRgIe() As String
        Get
            Return Me._endEntregaRgIe
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaRgIe, value) = False) Then
                Me._endEntregaRgIe = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The endEntrega... address strings have fixed maximum lengths in their DbType, but the
    ''' setters accept any length; the size is only metadata for LINQ to SQL.
    ''' </summary>
    <Column(Storage:="_endEntregaRua", CanBeNull:=False, DbType:="NVarChar(100) NOT NULL")> _
    Public Property endEntregaRua() As String
        Get
            Return Me._endEntregaRua
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaRua, value) = False) Then
                Me._endEntregaRua = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Held as NVarChar(11) text rather than a number, so non-digit characters and leading zeros
    ''' are kept as given.
    ''' </summary>
    <Column(Storage:="_endEntregaNumero", CanBeNull:=False, DbType:="NVarChar(11) NOT NULL")> _
    Public Property endEntregaNumero() As String
        Get
            Return Me._endEntregaNumero
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaNumero, value) = False) Then
                Me._endEntregaNumero = value
            End If
        End Set
    End Property

    <Column(Storage:="_endEntregaCompl", CanBeNull:=False, DbType:="NVarChar(110) NOT NULL")> _
    Public Property endEntregaCompl() As String
        Get
            Return Me._endEntregaCompl
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaCompl, value) = False) Then
                Me._endEntregaCompl = value
            End If
        End Set
    End Property

    <Column(Storage:="_endEntregaBairro", CanBeNull:=False, DbType:="NVarChar(72) NOT NULL")> _
    Public Property endEntregaBairro() As String
        Get
            Return Me._endEntregaBairro
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaBairro, value) = False) Then
                Me._endEntregaBairro = value
            End If
        End Set
    End Property

    <Column(Storage:="_endEntregaCidade", CanBeNull:=False, DbType:="NVarChar(72) NOT NULL")> _
    Public Property endEntregaCidade() As String
        Get
            Return Me._endEntregaCidade
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaCidade, value) = False) Then
                Me._endEntregaCidade = value
            End If
        End Set
    End Property

    <Column(Storage:="_endEntregaUF", CanBeNull:=False, DbType:="NVarChar(30) NOT NULL")> _
    Public Property endEntregaUF() As String
        Get
            Return Me._endEntregaUF
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaUF, value) = False) Then
                Me._endEntregaUF = value
            End If
        End Set
    End Property

    <Column(Storage:="_endEntregaPais", CanBeNull:=False, DbType:="NVarChar(72) NOT NULL")> _
    Public Property endEntregaPais() As String
        Get
            Return Me._endEntregaPais
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaPais, value) = False) Then
                Me._endEntregaPais = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(15) for the CEP string; its validity is a separate Bit column, endEntregaCEPvalido,
    ''' which this class never recomputes from the text.
    ''' </summary>
    <Column(Storage:="_endEntregaCEP", CanBeNull:=False, DbType:="VarChar(15) NOT NULL")> _
    Public Property endEntregaCEP() As String
        Get
            Return Me._endEntregaCEP
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaCEP, value) = False) Then
                Me._endEntregaCEP = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL maps to Boolean; a row always gives True or False here, never a missing value.
    ''' </summary>
    <Column(Storage:="_endEntregaCEPvalido", DbType:="Bit NOT NULL")> _
    Public Property endEntregaCEPvalido() As Boolean
        Get
            Return Me._endEntregaCEPvalido
        End Get
        Set(ByVal value As Boolean)
            If ((Me._endEntregaCEPvalido = value) = False) Then
                Me._endEntregaCEPvalido = value
            End If
        End Set
    End Property

    <Column(Storage:="_endEntregaReferencia", CanBeNull:=False, DbType:="NVarChar(100) NOT NULL")> _
    Public Property endEntregaReferencia() As String
        Get
            Return Me._endEntregaReferencia
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaReferencia, value) = False) Then
                Me._endEntregaReferencia = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Telephone text in a VarChar(25) column; formatting characters are part of the stored string
    ''' and affect equality.
    ''' </summary>
    <Column(Storage:="_endEntregaTelefone", CanBeNull:=False, DbType:="VarChar(25) NOT NULL")> _
    Public Property endEntregaTelefone() As String
        Get
            Return Me._endEntregaTelefone
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaTelefone, value) = False) Then
                Me._endEntregaTelefone = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(5) is fixed-length, so a shorter stored value comes back right-padded with spaces. If
    ''' the field holds "12" plus three spaces and "12" is set, String.Equals is False and the
    ''' unpadded text replaces it; trim before comparing values from different sources.
    ''' </summary>
    <Column(Storage:="_endEntregaCodIbge", CanBeNull:=False, DbType:="Char(5) NOT NULL")> _
    Public Property endEntregaCodIbge() As String
        Get
            Return Me._endEntregaCodIbge
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._endEntregaCodIbge, value) = False) Then
                Me._endEntregaCodIbge = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A VarChar(25) NOT NULL string; an empty string and Nothing are distinct values for the
    ''' setter even though neither is a usable tracking value.
    ''' </summary>
    <Column(Storage:="_pedidoTrackingID", CanBeNull:=False, DbType:="VarChar(25) NOT NULL")> _
    Public Property pedidoTrackingID() As String
        Get
            Return Me._pedidoTrackingID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoTrackingID, value) = False) Then
                Me._pedidoTrackingID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL; the value is stored as given and this class applies no range check, so
    ''' negative numbers are accepted by the setter.
    ''' </summary>
    <Column(Storage:="_pedidoEntregaPrazo", DbType:="Int NOT NULL")> _
    Public Property pedidoEntregaPrazo() As Integer
        Get
            Return Me._pedidoEntregaPrazo
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoEntregaPrazo = value) = False) Then
                Me._pedidoEntregaPrazo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A second SmallDateTime NOT NULL date on the order; it is independent of pedidoData, and
    ''' nothing here orders the two dates.
    ''' </summary>
    <Column(Storage:="_pedidoEntregaData", DbType:="SmallDateTime NOT NULL")> _
    Public Property pedidoEntregaData() As System.DateTime
        Get
            Return Me._pedidoEntregaData
        End Get
        Set(ByVal value As System.DateTime)
            If (Date.Compare(Me._pedidoEntregaData, value) = 0) = False Then
                Me._pedidoEntregaData = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Held as text of up to 15 characters; the class does not restrict it to a fixed set of
    ''' values.
    ''' </summary>
    <Column(Storage:="_pedidoEntregaPeriodo", CanBeNull:=False, DbType:="VarChar(15) NOT NULL")> _
    Public Property pedidoEntregaPeriodo() As String
        Get
            Return Me._pedidoEntregaPeriodo
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoEntregaPeriodo, value) = False) Then
                Me._pedidoEntregaPeriodo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(30) NOT NULL here, while clienteTextoApoio uses the same size but allows nulls, so
    ''' only the cliente... value may read as Nothing.
    ''' </summary>
    <Column(Storage:="_pedidoTextoApoio", CanBeNull:=False, DbType:="NVarChar(30) NOT NULL")> _
    Public Property pedidoTextoApoio() As String
        Get
            Return Me._pedidoTextoApoio
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoTextoApoio, value) = False) Then
                Me._pedidoTextoApoio = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL flags such as this one map to Boolean and default to False on a new object.
    ''' </summary>
    <Column(Storage:="_pedidoExibirPostIt", DbType:="Bit NOT NULL")> _
    Public Property pedidoExibirPostIt() As Boolean
        Get
            Return Me._pedidoExibirPostIt
        End Get
        Set(ByVal value As Boolean)
            If ((Me._pedidoExibirPostIt = value) = False) Then
                Me._pedidoExibirPostIt = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(255) NOT NULL; the N prefix means Unicode text, while the VarChar columns in this
    ''' class are non-Unicode on the database side.
    ''' </summary>
    <Column(Storage:="_pedidoInfoAdicionais", CanBeNull:=False, DbType:="NVarChar(255) NOT NULL")> _
    Public Property pedidoInfoAdicionais() As String
        Get
            Return Me._pedidoInfoAdicionais
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoInfoAdicionais, value) = False) Then
                Me._pedidoInfoAdicionais = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoReciboCliente", DbType:="Bit NOT NULL")> _
    Public Property pedidoReciboCliente() As Boolean
        Get
            Return Me._pedidoReciboCliente
        End Get
        Set(ByVal value As Boolean)
            If ((Me._pedidoReciboCliente = value) = False) Then
                Me._pedidoReciboCliente = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' An Int code kept as a raw number; this class defines no names or allowed values for it.
    ''' </summary>
    <Column(Storage:="_pedidoOrigem", DbType:="Int NOT NULL")> _
    Public Property pedidoOrigem() As Integer
        Get
            Return Me._pedidoOrigem
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoOrigem = value) = False) Then
                Me._pedidoOrigem = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' pedidoNFemitida, pedidoNFdataEmissao and pedidoNFnumero are separate columns; setting one
    ''' does not change the others.
    ''' </summary>
    <Column(Storage:="_pedidoNFemitida", DbType:="Bit NOT NULL")> _
    Public Property pedidoNFemitida() As Boolean
        Get
            Return Me._pedidoNFemitida
        End Get
        Set(ByVal value As Boolean)
            If ((Me._pedidoNFemitida = value) = False) Then
                Me._pedidoNFemitida = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NOT NULL even though the related Boolean may be False, so a row always carries some date
    ''' here; reading this date does not by itself show that pedidoNFemitida is True.
    ''' </summary>
    <Column(Storage:="_pedidoNFdataEmissao", DbType:="SmallDateTime NOT NULL")> _
    Public Property pedidoNFdataEmissao() As System.DateTime
        Get
            Return Me._pedidoNFdataEmissao
        End Get
        Set(ByVal value As System.DateTime)
            If (Date.Compare(Me._pedidoNFdataEmissao, value) = 0) = False Then
                Me._pedidoNFdataEmissao = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoNFnumero", CanBeNull:=False, DbType:="VarChar(30) NOT NULL")> _
    Public Property pedidoNFnumero() As String
        Get
            Return Me._pedidoNFnumero
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoNFnumero, value) = False) Then
                Me._pedidoNFnumero = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoNFpresente", DbType:="Bit NOT NULL")> _
    Public Property pedidoNFpresente() As Boolean
        Get
            Return Me._pedidoNFpresente
        End Get
        Set(ByVal value As Boolean)
            If ((Me._pedidoNFpresente = value) = False) Then
                Me._pedidoNFpresente = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' pedidoEmitirNF and pedidoEmitirNFDesconto are independent Bit columns; no rule here makes
    ''' one depend on the other.
    ''' </summary>
    <Column(Storage:="_pedidoEmitirNF", DbType:="Bit NOT NULL")> _
    Public Property pedidoEmitirNF() As Boolean
        Get
            Return Me._pedidoEmitirNF
        End Get
        Set(ByVal value As Boolean)
            If ((Me._pedidoEmitirNF = value) = False) Then
                Me._pedidoEmitirNF = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoEmitirNFDesconto", DbType:="Bit NOT NULL")> _
    Public Property pedidoEmitirNFDesconto() As Boolean
        Get
            Return Me._pedidoEmitirNFDesconto
        End Get
        Set(ByVal value As Boolean)
            If ((Me._pedidoEmitirNFDesconto = value) = False) Then
                Me._pedidoEmitirNFDesconto = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(6) NOT NULL text; leading zeros and letters are kept exactly as stored.
    ''' </summary>
    <Column(Storage:="_pedidoCodigoFiscal", CanBeNull:=False, DbType:="VarChar(6) NOT NULL")> _
    Public Property pedidoCodigoFiscal() As String
        Get
            Return Me._pedidoCodigoFiscal
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoCodigoFiscal, value) = False) Then
                Me._pedidoCodigoFiscal = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoContribuinte", DbType:="Int NOT NULL")> _
    Public Property pedidoContribuinte() As Integer
        Get
            Return Me._pedidoContribuinte
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoContribuinte = value) = False) Then
                Me._pedidoContribuinte = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' SQL money keeps four decimal places, so a value arrives with scale 4: 12.5 reads as 12.5000.
    ''' Decimal equality ignores scale, so setting 12.5 afterwards compares equal, the write is
    ''' skipped and ToString still gives "12.5000".
    ''' </summary>
    <Column(Storage:="_impostoValor", DbType:="Money NOT NULL")> _
    Public Property impostoValor() As Decimal
        Get
            Return Me._impostoValor
        End Get
        Set(ByVal value As Decimal)
            If ((Me._impostoValor = value) = False) Then
                Me._impostoValor = value
            End If
        End Set
    End Property

    <Column(Storage:="_impostoDeducao", DbType:="Money NOT NULL")> _
    Public Property impostoDeducao() As Decimal
        Get
            Return Me._impostoDeducao
        End Get
        Set(ByVal value As Decimal)
            If ((Me._impostoDeducao = value) = False) Then
                Me._impostoDeducao = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(50) NOT NULL string with no link to pedidoCodigo; the two are compared and stored
    ''' separately.
    ''' </summary>
    <Column(Storage:="_pedidoCodigoTemp", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoCodigoTemp() As String
        Get
            Return Me._pedidoCodigoTemp
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoCodigoTemp, value) = False) Then
                Me._pedidoCodigoTemp = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' statusID is NOT NULL while statusNome and statusDescricao allow nulls, so a row can carry an
    ''' ID whose name reads as Nothing.
    ''' </summary>
    <Column(Storage:="_statusID", DbType:="Int NOT NULL")> _
    Public Property statusID() As Integer
        Get
            Return Me._statusID
        End Get
        Set(ByVal value As Integer)
            If ((Me._statusID = value) = False) Then
                Me._statusID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime again, so times are kept to the minute; two status dates within the same
    ''' minute can read as equal.
    ''' </summary>
    <Column(Storage:="_pedidoStatusDate", DbType:="SmallDateTime NOT NULL")> _
    Public Property pedidoStatusDate() As System.DateTime
        Get
            Return Me._pedidoStatusDate
        End Get
        Set(ByVal value As System.DateTime)
            If (Date.Compare(Me._pedidoStatusDate, value) = 0) = False Then
                Me._pedidoStatusDate = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Text of up to 50 characters; the class does not require it to match any current session
    ''' value.
    ''' </summary>
    <Column(Storage:="_pedidoSessionID", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoSessionID() As String
        Get
            Return Me._pedidoSessionID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoSessionID, value) = False) Then
                Me._pedidoSessionID = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoDataEnvio", DbType:="SmallDateTime NOT NULL")> _
    Public Property pedidoDataEnvio() As System.DateTime
        Get
            Return Me._pedidoDataEnvio
        End Get
        Set(ByVal value As System.DateTime)
            If (Date.Compare(Me._pedidoDataEnvio, value) = 0) = False Then
                Me._pedidoDataEnvio = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(30) NOT NULL; an order without a value here reads as whatever string the row holds,
    ''' and this class adds no default.
    ''' </summary>
    <Column(Storage:="_pedidoCupom", CanBeNull:=False, DbType:="VarChar(30) NOT NULL")> _
    Public Property pedidoCupom() As String
        Get
            Return Me._pedidoCupom
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoCupom, value) = False) Then
                Me._pedidoCupom = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoVendedor", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoVendedor() As String
        Get
            Return Me._pedidoVendedor
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoVendedor, value) = False) Then
                Me._pedidoVendedor = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money NOT NULL, so subtotal always has a value, unlike total.
    ''' </summary>
    <Column(Storage:="_subtotal", DbType:="Money NOT NULL")> _
    Public Property subtotal() As Decimal
        Get
            Return Me._subtotal
        End Get
        Set(ByVal value As Decimal)
            If ((Me._subtotal = value) = False) Then
                Me._subtotal = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money without NOT NULL, the only nullable monetary column here; code that adds it to other
    ''' amounts must first test HasValue or choose a fallback.
    ''' </summary>
    <Column(Storage:="_total", DbType:="Money")> _
    Public Property total() As Nullable(Of Decimal)
        Get
            Return Me._total
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            ' With _total at Nothing, setting 0D makes Equals False, because a missing value never
            ' equals a number, so the field becomes 0. Setting 10.00 on a field holding 10.0000
            ' compares equal through Decimal.Equals and is skipped.
            If (Me._total.Equals(value) = False) Then
                Me._total = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' adicionalValor and descontoValor are stored separately and no code here combines them with
    ''' subtotal or total; any relation among these amounts is outside this class.
    ''' </summary>
    <Column(Storage:="_adicionalValor", DbType:="Money NOT NULL")> _
    Public Property adicionalValor() As Decimal
        Get
            Return Me._adicionalValor
        End Get
        Set(ByVal value As Decimal)
            If ((Me._adicionalValor = value) = False) Then
                Me._adicionalValor = value
            End If
        End Set
    End Property

    <Column(Storage:="_descontoValor", DbType:="Money NOT NULL")> _
    Public Property descontoValor() As Decimal
        Get
            Return Me._descontoValor
        End Get
        Set(ByVal value As Decimal)
            If ((Me._descontoValor = value) = False) Then
                Me._descontoValor = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The pedidoPagto... Int fields such as this one are plain Integers from NOT NULL columns, so
    ''' 0 is a real value here, not a sign of a missing one.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoDepositoBanco", DbType:="Int NOT NULL")> _
    Public Property pedidoPagtoDepositoBanco() As Integer
        Get
            Return Me._pedidoPagtoDepositoBanco
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoPagtoDepositoBanco = value) = False) Then
                Me._pedidoPagtoDepositoBanco = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoContraEntrega", DbType:="Int NOT NULL")> _
    Public Property pedidoPagtoContraEntrega() As Integer
        Get
            Return Me._pedidoPagtoContraEntrega
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoPagtoContraEntrega = value) = False) Then
                Me._pedidoPagtoContraEntrega = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoBoletoBanco", DbType:="Int NOT NULL")> _
    Public Property pedidoPagtoBoletoBanco() As Integer
        Get
            Return Me._pedidoPagtoBoletoBanco
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoPagtoBoletoBanco = value) = False) Then
                Me._pedidoPagtoBoletoBanco = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL, so it holds up to 2,147,483,647; values are not formatted or padded here.
    ''' </summary>
    <Column(Storage:="_pedidoNumeroBoleto", DbType:="Int NOT NULL")> _
    Public Property pedidoNumeroBoleto() As Integer
        Get
            Return Me._pedidoNumeroBoleto
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoNumeroBoleto = value) = False) Then
                Me._pedidoNumeroBoleto = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoDepositoIdentificado", DbType:="Int NOT NULL")> _
    Public Property pedidoPagtoDepositoIdentificado() As Integer
        Get
            Return Me._pedidoPagtoDepositoIdentificado
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoPagtoDepositoIdentificado = value) = False) Then
                Me._pedidoPagtoDepositoIdentificado = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable(Of Guid): a row with no value leaves HasValue False, and Nullable.Equals treats two
    ''' missing values as equal, so setting Nothing on a Nothing field is skipped.
    ''' </summary>
    <Column(Storage:="_UserId", DbType:="UniqueIdentifier")> _
    Public Property UserId() As System.Nullable(Of System.Guid)
        Get
            Return Me._UserId
        End Get
        Set(ByVal value As System.Nullable(Of System.Guid))
            If (Me._UserId.Equals(value) = False) Then
                Me._UserId = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' No CanBeNull in the attribute and no NOT NULL in the DbType, so LINQ to SQL treats the
    ''' column as nullable and this string can read as Nothing.
    ''' </summary>
    <Column(Storage:="_clienteEmail", DbType:="NVarChar(100)")> _
    Public Property clienteEmail() As String
        Get
            Return Me._clienteEmail
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteEmail, value) = False) Then
                Me._clienteEmail = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(1) without NOT NULL, hence Nullable(Of Char).
    ''' </summary>
    <Column(Storage:="_clienteTipoPessoa", DbType:="Char(1)")> _
    Public Property clienteTipoPessoa() As Nullable(Of Char)
        Get
            Return Me._clienteTipoPessoa
        End Get
        Set(ByVal value As Nullable(Of Char))
            ' Nullable.Equals compares both the presence and the character: Nothing against "F"c
            ' is unequal and assigns, "F"c against "f"c is unequal and assigns, and two Nothing
            ' values are equal and skip.
            If (Me._clienteTipoPessoa.Equals(value) = False) Then
                Me._clienteTipoPessoa = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteNome", DbType:="NVarChar(100)")> _
    Public Property clienteNome() As String
        Get
            Return Me._clienteNome
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteNome, value) = False) Then
                Me._clienteNome = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteApelido", DbType:="NVarChar(50)")> _
    Public Property clienteApelido() As String
        Get
            Return Me._clienteApelido
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteApelido, value) = False) Then
                Me._clienteApelido = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(100) NOT NULL with CanBeNull:=False, while clienteNome and clienteApelido just
    ''' above are nullable; each cliente... property follows its own column.
    ''' </summary>
    <Column(Storage:="_clienteNomeFantasia", CanBeNull:=False, DbType:="NVarChar(100) NOT NULL")> _
    Public Property clienteNomeFantasia() As String
        Get
            Return Me._clienteNomeFantasia
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteNomeFantasia, value) = False) Then
                Me._clienteNomeFantasia = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteContato", CanBeNull:=False, DbType:="NVarChar(100) NOT NULL")> _
    Public Property clienteContato() As String
        Get
            Return Me._clienteContato
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteContato, value) = False) Then
                Me._clienteContato = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteCpfCnpj", CanBeNull:=False, DbType:="VarChar(30) NOT NULL")> _
    Public Property clienteCpfCnpj() As String
        Get
            Return Me._clienteCpfCnpj
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteCpfCnpj, value) = False) Then
                Me._clienteCpfCnpj = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteRgIE", CanBeNull:=False, DbType:="VarChar(30) NOT NULL")> _
    Public Property clienteRgIE() As String
        Get
            Return Me._clienteRgIE
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteRgIE, value) = False) Then
                Me._clienteRgIE = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable(Of Char) like clienteTipoPessoa; a row may leave it without a value even when other
    ''' cliente... address columns hold text.
    ''' </summary>
    <Column(Storage:="_clienteEndTipo", DbType:="Char(1)")> _
    Public Property clienteEndTipo() As Nullable(Of Char)
        Get
            Return Me._clienteEndTipo
        End Get
        Set(ByVal value As Nullable(Of Char))
            If (Me._clienteEndTipo.Equals(value) = False) Then
                Me._clienteEndTipo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(110) here while endEntregaRua uses NVarChar(100), so the two street columns have
    ''' different size limits in their mapping.
    ''' </summary>
    <Column(Storage:="_clienteEndRua", DbType:="NVarChar(110)")> _
    Public Property clienteEndRua() As String
        Get
            Return Me._clienteEndRua
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteEndRua, value) = False) Then
                Me._clienteEndRua = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(11) and nullable, whereas endEntregaNumero is NVarChar(11) NOT NULL; the two number
    ''' columns differ in both Unicode support and nullability.
    ''' </summary>
    <Column(Storage:="_clienteEndNumero", DbType:="VarChar(11)")> _
    Public Property clienteEndNumero() As String
        Get
            Return Me._clienteEndNumero
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteEndNumero, value) = False) Then
                Me._clienteEndNumero = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' clienteEndCompl and clienteEndBairro are NOT NULL while clienteEndRua and clienteEndCidade
    ''' allow nulls, so within one address some parts may read as Nothing and others not.
    ''' </summary>
    <Column(Storage:="_clienteEndCompl", CanBeNull:=False, DbType:="NVarChar(100) NOT NULL")> _
    Public Property clienteEndCompl() As String
        Get
            Return Me._clienteEndCompl
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteEndCompl, value) = False) Then
                Me._clienteEndCompl = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteEndBairro", CanBeNull:=False, DbType:="NVarChar(72) NOT NULL")> _
    Public Property clienteEndBairro() As String
        Get
            Return Me._clienteEndBairro
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteEndBairro, value) = False) Then
                Me._clienteEndBairro = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteEndCidade", DbType:="NVarChar(72)")> _
    Public Property clienteEndCidade() As String
        Get
            Return Me._clienteEndCidade
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteEndCidade, value) = False) Then
                Me._clienteEndCidade = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteEndUF", DbType:="NVarChar(30)")> _
    Public Property clienteEndUF() As String
        Get
            Return Me._clienteEndUF
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteEndUF, value) = False) Then
                Me._clienteEndUF = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(3) without NOT NULL: a stored value shorter than three characters comes back padded
    ''' with spaces, and a missing value reads as Nothing; both matter when comparing with
    ''' String.Equals.
    ''' </summary>
    <Column(Storage:="_clienteEndPais", DbType:="Char(3)")> _
    Public Property clienteEndPais() As String
        Get
            Return Me._clienteEndPais
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteEndPais, value) = False) Then
                Me._clienteEndPais = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteEndCEP", DbType:="VarChar(15)")> _
    Public Property clienteEndCEP() As String
        Get
            Return Me._clienteEndCEP
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteEndCEP, value) = False) Then
                Me._clienteEndCEP = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL, so this flag always has a value even where clienteEndCEP reads as Nothing.
    ''' </summary>
    <Column(Storage:="_clienteEndCEPvalido", DbType:="Bit NOT NULL")> _
    Public Property clienteEndCEPvalido() As Boolean
        Get
            Return Me._clienteEndCEPvalido
        End Get
        Set(ByVal value As Boolean)
            If ((Me._clienteEndCEPvalido = value) = False) Then
                Me._clienteEndCEPvalido = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(25) and nullable, while clienteFoneCel and clienteFoneCom are NOT NULL; only this
    ''' telephone field can read as Nothing from a row.
    ''' </summary>
    <Column(Storage:="_clienteFoneRes", DbType:="VarChar(25)")> _
    Public Property clienteFoneRes() As String
        Get
            Return Me._clienteFoneRes
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteFoneRes, value) = False) Then
                Me._clienteFoneRes = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteFoneCel", CanBeNull:=False, DbType:="VarChar(25) NOT NULL")> _
    Public Property clienteFoneCel() As String
        Get
            Return Me._clienteFoneCel
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteFoneCel, value) = False) Then
                Me._clienteFoneCel = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteFoneCom", CanBeNull:=False, DbType:="VarChar(25) NOT NULL")> _
    Public Property clienteFoneCom() As String
        Get
            Return Me._clienteFoneCom
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteFoneCom, value) = False) Then
                Me._clienteFoneCom = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(30) and nullable, the same size as pedidoTextoApoio but without NOT NULL.
    ''' </summary>
    <Column(Storage:="_clienteTextoApoio", DbType:="NVarChar(30)")> _
    Public Property clienteTextoApoio() As String
        Get
            Return Me._clienteTextoApoio
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteTextoApoio, value) = False) Then
                Me._clienteTextoApoio = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteInfoAdicional", DbType:="NVarChar(255)")> _
    Public Property clienteInfoAdicional() As String
        Get
            Return Me._clienteInfoAdicional
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteInfoAdicional, value) = False) Then
                Me._clienteInfoAdicional = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable(Of DateTime) for a SmallDateTime column that allows nulls; the time part is kept to
    ''' the minute when present.
    ''' </summary>
    <Column(Storage:="_clienteDataCad", DbType:="SmallDateTime")> _
    Public Property clienteDataCad() As Nullable(Of DateTime)
        Get
            Return Me._clienteDataCad
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Nullable(Of DateTime).Equals compares Ticks only, like Date.Compare above, so a
            ' value that differs from the stored one only in Kind is treated as equal and not
            ' written.
            If (Me._clienteDataCad.Equals(value) = False) Then
                Me._clienteDataCad = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteDataAcesso", DbType:="SmallDateTime")> _
    Public Property clienteDataAcesso() As Nullable(Of DateTime)
        Get
            Return Me._clienteDataAcesso
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            If (Me._clienteDataAcesso.Equals(value) = False) Then
                Me._clienteDataAcesso = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL while clienteMotivoBloqueio allows nulls; this class does not require a text
    ''' when the flag is True.
    ''' </summary>
    <Column(Storage:="_clienteBloqueado", DbType:="Bit NOT NULL")> _
    Public Property clienteBloqueado() As Boolean
        Get
            Return Me._clienteBloqueado
        End Get
        Set(ByVal value As Boolean)
            If ((Me._clienteBloqueado = value) = False) Then
                Me._clienteBloqueado = value
            End If
        End Set
    End Property

    <Column(Storage:="_clienteMotivoBloqueio", DbType:="NVarChar(200)")> _
    Public Property clienteMotivoBloqueio() As String
        Get
            Return Me._clienteMotivoBloqueio
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteMotivoBloqueio, value) = False) Then
                Me._clienteMotivoBloqueio = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable(Of Integer) for an Int column that allows nulls.
    ''' </summary>
    <Column(Storage:="_clientePerfilID", DbType:="Int")> _
    Public Property clientePerfilID() As Nullable(Of Integer)
        Get
            Return Me._clientePerfilID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            If (Me._clientePerfilID.Equals(value) = False) Then
                Me._clientePerfilID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable(Of Boolean) gives three states for a Bit column that allows nulls: True, False, or
    ''' no value. In VB, If x.Value throws when HasValue is False, so test HasValue or use
    ''' GetValueOrDefault.
    ''' </summary>
    <Column(Storage:="_clienteEnviarNews", DbType:="Bit")> _
    Public Property clienteEnviarNews() As Nullable(Of Boolean)
        Get
            Return Me._clienteEnviarNews
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (Me._clienteEnviarNews.Equals(value) = False) Then
                Me._clienteEnviarNews = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same three-state Nullable(Of Boolean) as clienteEnviarNews; GetValueOrDefault turns a
    ''' missing value into False.
    ''' </summary>
    <Column(Storage:="_clienteEnviarSms", DbType:="Bit")> _
    Public Property clienteEnviarSms() As Nullable(Of Boolean)
        Get
            Return Me._clienteEnviarSms
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (Me._clienteEnviarSms.Equals(value) = False) Then
                Me._clienteEnviarSms = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable(Of Boolean) for a nullable Bit column; only three states are possible, so this
    ''' column cannot hold more than two distinct non-missing values.
    ''' </summary>
    <Column(Storage:="_clienteTipoTributacao", DbType:="Bit")> _
    Public Property clienteTipoTributacao() As Nullable(Of Boolean)
        Get
            Return Me._clienteTipoTributacao
        End Get
        Set(ByVal value As Nullable(Of Boolean))
            If (Me._clienteTipoTributacao.Equals(value) = False) Then
                Me._clienteTipoTributacao = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(20) NOT NULL, a shorter limit than the 50 characters allowed for pedidoIPaddress.
    ''' </summary>
    <Column(Storage:="_clienteIP", CanBeNull:=False, DbType:="VarChar(20) NOT NULL")> _
    Public Property clienteIP() As String
        Get
            Return Me._clienteIP
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._clienteIP, value) = False) Then
                Me._clienteIP = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable VarChar(20) text; no CanBeNull appears, so LINQ to SQL treats the column as
    ''' nullable.
    ''' </summary>
    <Column(Storage:="_empresarioClienteCod", DbType:="VarChar(20)")> _
    Public Property empresarioClienteCod() As String
        Get
            Return Me._empresarioClienteCod
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._empresarioClienteCod, value) = False) Then
                Me._empresarioClienteCod = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A plain DateTime for a SmallDateTime NOT NULL column, so this value is always present in a
    ''' row, unlike clienteDataCad and clienteDataAcesso.
    ''' </summary>
    <Column(Storage:="_clienteNascimento", DbType:="SmallDateTime NOT NULL")> _
    Public Property clienteNascimento() As System.DateTime
        Get
            Return Me._clienteNascimento
        End Get
        Set(ByVal value As System.DateTime)
            If (Date.Compare(Me._clienteNascimento, value) = 0) = False Then
                Me._clienteNascimento = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL; transNome comes from the same row, and nothing here checks that the two
    ''' correspond.
    ''' </summary>
    <Column(Storage:="_transID", DbType:="Int NOT NULL")> _
    Public Property transID() As Integer
        Get
            Return Me._transID
        End Get
        Set(ByVal value As Integer)
            If ((Me._transID = value) = False) Then
                Me._transID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(30) NOT NULL with CanBeNull:=False; the setter still accepts Nothing.
    ''' </summary>
    <Column(Storage:="_transNome", CanBeNull:=False, DbType:="NVarChar(30) NOT NULL")> _
    Public Property transNome() As String
        Get
            Return Me._transNome
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._transNome, value) = False) Then
                Me._transNome = value
            End If
        End Set
    End Property

    <Column(Storage:="_parceiroNomeRazaoSocial", CanBeNull:=False, DbType:="NVarChar(100) NOT NULL")> _
    Public Property parceiroNomeRazaoSocial() As String
        Get
            Return Me._parceiroNomeRazaoSocial
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._parceiroNomeRazaoSocial, value) = False) Then
                Me._parceiroNomeRazaoSocial = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money NOT NULL, held as Decimal with up to four decimal places; this class applies no
    ''' percentage or amount rule to it.
    ''' </summary>
    <Column(Storage:="_parceiroComissao", DbType:="Money NOT NULL")> _
    Public Property parceiroComissao() As Decimal
        Get
            Return Me._parceiroComissao
        End Get
        Set(ByVal value As Decimal)
            If ((Me._parceiroComissao = value) = False) Then
                Me._parceiroComissao = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL; a row carries a value for it even when parceiroNomeRazaoSocial is empty text.
    ''' </summary>
    <Column(Storage:="_parceiroAtivo", DbType:="Bit NOT NULL")> _
    Public Property parceiroAtivo() As Boolean
        Get
            Return Me._parceiroAtivo
        End Get
        Set(ByVal value As Boolean)
            If ((Me._parceiroAtivo = value) = False) Then
                Me._parceiroAtivo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(20) and nullable: a row with a statusID but no name gives Nothing here.
    ''' </summary>
    <Column(Storage:="_statusNome", DbType:="NVarChar(20)")> _
    Public Property statusNome() As String
        Get
            Return Me._statusNome
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._statusNome, value) = False) Then
                Me._statusNome = value
            End If
        End Set
    End Property

    <Column(Storage:="_statusDescricao", DbType:="NVarChar(150)")> _
    Public Property statusDescricao() As String
        Get
            Return Me._statusDescricao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._statusDescricao, value) = False) Then
                Me._statusDescricao = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(50) NOT NULL text beside the numeric pagtoID near the end of the class; nothing here
    ''' checks that the two match.
    ''' </summary>
    <Column(Storage:="_pagtoNome", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pagtoNome() As String
        Get
            Return Me._pagtoNome
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pagtoNome, value) = False) Then
                Me._pagtoNome = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The seven ...ModoOperacao properties share one shape: NVarChar(512) NOT NULL text, compared
    ''' ordinally by the setter, with no parsing of the content.
    ''' </summary>
    <Column(Storage:="_CartaoVisaModoOperacao", CanBeNull:=False, DbType:="NVarChar(512) NOT NULL")> _
    Public Property CartaoVisaModoOperacao() As String
        Get
            Return Me._CartaoVisaModoOperacao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CartaoVisaModoOperacao, value) = False) Then
                Me._CartaoVisaModoOperacao = value
            End If
        End Set
    End Property

    <Column(Storage:="_CartaoMasterCardModoOperacao", CanBeNull:=False, DbType:="NVarChar(512) NOT NULL")> _
    Public Property CartaoMasterCardModoOperacao() As String
        Get
            Return Me._CartaoMasterCardModoOperacao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CartaoMasterCardModoOperacao, value) = False) Then
                Me._CartaoMasterCardModoOperacao = value
            End If
        End Set
    End Property

    <Column(Storage:="_CartaoDinersModoOperacao", CanBeNull:=False, DbType:="NVarChar(512) NOT NULL")> _
    Public Property CartaoDinersModoOperacao() As String
        Get
            Return Me._CartaoDinersModoOperacao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CartaoDinersModoOperacao, value) = False) Then
                Me._CartaoDinersModoOperacao = value
            End If
        End Set
    End Property

    <Column(Storage:="_CartaoAmexModoOperacao", CanBeNull:=False, DbType:="NVarChar(512) NOT NULL")> _
    Public Property CartaoAmexModoOperacao() As String
        Get
            Return Me._CartaoAmexModoOperacao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CartaoAmexModoOperacao, value) = False) Then
                Me._CartaoAmexModoOperacao = value
            End If
        End Set
    End Property

    <Column(Storage:="_CartaoHipercardModoOperacao", CanBeNull:=False, DbType:="NVarChar(512) NOT NULL")> _
    Public Property CartaoHipercardModoOperacao() As String
        Get
            Return Me._CartaoHipercardModoOperacao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CartaoHipercardModoOperacao, value) = False) Then
                Me._CartaoHipercardModoOperacao = value
            End If
        End Set
    End Property

    <Column(Storage:="_CartaoAuraModoOperacao", CanBeNull:=False, DbType:="NVarChar(512) NOT NULL")> _
    Public Property CartaoAuraModoOperacao() As String
        Get
            Return Me._CartaoAuraModoOperacao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CartaoAuraModoOperacao, value) = False) Then
                Me._CartaoAuraModoOperacao = value
            End If
        End Set
    End Property

    <Column(Storage:="_CartaoProprioModoOperacao", CanBeNull:=False, DbType:="NVarChar(512) NOT NULL")> _
    Public Property CartaoProprioModoOperacao() As String
        Get
            Return Me._CartaoProprioModoOperacao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._CartaoProprioModoOperacao, value) = False) Then
                Me._CartaoProprioModoOperacao = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as VarChar(10) text, so a numeric error code such as 05 keeps its leading zero and
    ''' does not equal "5".
    ''' </summary>
    <Column(Storage:="_pedidoPagtoOnlineCodigoErro", CanBeNull:=False, DbType:="VarChar(10) NOT NULL")> _
    Public Property pedidoPagtoOnlineCodigoErro() As String
        Get
            Return Me._pedidoPagtoOnlineCodigoErro
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOnlineCodigoErro, value) = False) Then
                Me._pedidoPagtoOnlineCodigoErro = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOnlineDescricaoErro", CanBeNull:=False, DbType:="VarChar(100) NOT NULL")> _
    Public Property pedidoPagtoOnlineDescricaoErro() As String
        Get
            Return Me._pedidoPagtoOnlineDescricaoErro
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOnlineDescricaoErro, value) = False) Then
                Me._pedidoPagtoOnlineDescricaoErro = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A VarChar(20) string rather than Money, so "10.0" and "10.00" are different values here,
    ''' unlike the Decimal columns where they compare equal.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoOnlinePrice", CanBeNull:=False, DbType:="VarChar(20) NOT NULL")> _
    Public Property pedidoPagtoOnlinePrice() As String
        Get
            Return Me._pedidoPagtoOnlinePrice
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOnlinePrice, value) = False) Then
                Me._pedidoPagtoOnlinePrice = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOnlineAuthent", CanBeNull:=False, DbType:="VarChar(10) NOT NULL")> _
    Public Property pedidoPagtoOnlineAuthent() As String
        Get
            Return Me._pedidoPagtoOnlineAuthent
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOnlineAuthent, value) = False) Then
                Me._pedidoPagtoOnlineAuthent = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOnlineCodigoAutorizacao", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoPagtoOnlineCodigoAutorizacao() As String
        Get
            Return Me._pedidoPagtoOnlineCodigoAutorizacao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOnlineCodigoAutorizacao, value) = False) Then
                Me._pedidoPagtoOnlineCodigoAutorizacao = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOnlineCapturaCodigo", CanBeNull:=False, DbType:="VarChar(10) NOT NULL")> _
    Public Property pedidoPagtoOnlineCapturaCodigo() As String
        Get
            Return Me._pedidoPagtoOnlineCapturaCodigo
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOnlineCapturaCodigo, value) = False) Then
                Me._pedidoPagtoOnlineCapturaCodigo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(150), Unicode like pedidoPagtoOnlineCapturaCap and pedidoPagtoOnlineTipo, while the
    ''' other pedidoPagtoOnline... text columns are VarChar.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoOnlineCapturaDescricao", CanBeNull:=False, DbType:="NVarChar(150) NOT NULL")> _
    Public Property pedidoPagtoOnlineCapturaDescricao() As String
        Get
            Return Me._pedidoPagtoOnlineCapturaDescricao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOnlineCapturaDescricao, value) = False) Then
                Me._pedidoPagtoOnlineCapturaDescricao = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOnlineCapturaCap", CanBeNull:=False, DbType:="NVarChar(50) NOT NULL")> _
    Public Property pedidoPagtoOnlineCapturaCap() As String
        Get
            Return Me._pedidoPagtoOnlineCapturaCap
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOnlineCapturaCap, value) = False) Then
                Me._pedidoPagtoOnlineCapturaCap = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOnlineTipo", CanBeNull:=False, DbType:="NVarChar(50) NOT NULL")> _
    Public Property pedidoPagtoOnlineTipo() As String
        Get
            Return Me._pedidoPagtoOnlineTipo
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOnlineTipo, value) = False) Then
                Me._pedidoPagtoOnlineTipo = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOnlineVisaTID", CanBeNull:=False, DbType:="VarChar(30) NOT NULL")> _
    Public Property pedidoPagtoOnlineVisaTID() As String
        Get
            Return Me._pedidoPagtoOnlineVisaTID
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOnlineVisaTID, value) = False) Then
                Me._pedidoPagtoOnlineVisaTID = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOnlineVisaBank", CanBeNull:=False, DbType:="VarChar(20) NOT NULL")> _
    Public Property pedidoPagtoOnlineVisaBank() As String
        Get
            Return Me._pedidoPagtoOnlineVisaBank
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOnlineVisaBank, value) = False) Then
                Me._pedidoPagtoOnlineVisaBank = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOnlineVisaHash", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoPagtoOnlineVisaHash() As String
        Get
            Return Me._pedidoPagtoOnlineVisaHash
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOnlineVisaHash, value) = False) Then
                Me._pedidoPagtoOnlineVisaHash = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The seven pedidoPagtoOffline... properties all map VarChar(255) NOT NULL columns to strings,
    ''' with no processing in the getter or setter.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoOfflineCCH", CanBeNull:=False, DbType:="VarChar(255) NOT NULL")> _
    Public Property pedidoPagtoOfflineCCH() As String
        Get
            Return Me._pedidoPagtoOfflineCCH
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOfflineCCH, value) = False) Then
                Me._pedidoPagtoOfflineCCH = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOfflineCCT", CanBeNull:=False, DbType:="VarChar(255) NOT NULL")> _
    Public Property pedidoPagtoOfflineCCT() As String
        Get
            Return Me._pedidoPagtoOfflineCCT
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOfflineCCT, value) = False) Then
                Me._pedidoPagtoOfflineCCT = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOfflineCCD", CanBeNull:=False, DbType:="VarChar(255) NOT NULL")> _
    Public Property pedidoPagtoOfflineCCD() As String
        Get
            Return Me._pedidoPagtoOfflineCCD
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOfflineCCD, value) = False) Then
                Me._pedidoPagtoOfflineCCD = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOfflineCCN", CanBeNull:=False, DbType:="VarChar(255) NOT NULL")> _
    Public Property pedidoPagtoOfflineCCN() As String
        Get
            Return Me._pedidoPagtoOfflineCCN
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOfflineCCN, value) = False) Then
                Me._pedidoPagtoOfflineCCN = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOfflineCCS", CanBeNull:=False, DbType:="VarChar(255) NOT NULL")> _
    Public Property pedidoPagtoOfflineCCS() As String
        Get
            Return Me._pedidoPagtoOfflineCCS
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOfflineCCS, value) = False) Then
                Me._pedidoPagtoOfflineCCS = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOfflineCCE", CanBeNull:=False, DbType:="VarChar(255) NOT NULL")> _
    Public Property pedidoPagtoOfflineCCE() As String
        Get
            Return Me._pedidoPagtoOfflineCCE
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOfflineCCE, value) = False) Then
                Me._pedidoPagtoOfflineCCE = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOfflineCCPF", CanBeNull:=False, DbType:="VarChar(255) NOT NULL")> _
    Public Property pedidoPagtoOfflineCCPF() As String
        Get
            Return Me._pedidoPagtoOfflineCCPF
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoOfflineCCPF, value) = False) Then
                Me._pedidoPagtoOfflineCCPF = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The pedidoPagtoSPS... text properties use VarChar(50) NOT NULL, except
    ''' pedidoPagtoSPSassinatura (300), pedidoPagtoSPSprotocoloFin (10) and pedidoPagtoSPSboletoFin
    ''' (50).
    ''' </summary>
    <Column(Storage:="_pedidoPagtoSPSmerchantid", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoPagtoSPSmerchantid() As String
        Get
            Return Me._pedidoPagtoSPSmerchantid
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoSPSmerchantid, value) = False) Then
                Me._pedidoPagtoSPSmerchantid = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoSPScod", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoPagtoSPScod() As String
        Get
            Return Me._pedidoPagtoSPScod
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoSPScod, value) = False) Then
                Me._pedidoPagtoSPScod = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoSPScctype", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoPagtoSPScctype() As String
        Get
            Return Me._pedidoPagtoSPScctype
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoSPScctype, value) = False) Then
                Me._pedidoPagtoSPScctype = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoSPSccname", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoPagtoSPSccname() As String
        Get
            Return Me._pedidoPagtoSPSccname
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoSPSccname, value) = False) Then
                Me._pedidoPagtoSPSccname = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoSPSccemail", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoPagtoSPSccemail() As String
        Get
            Return Me._pedidoPagtoSPSccemail
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoSPSccemail, value) = False) Then
                Me._pedidoPagtoSPSccemail = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL; 0 is a stored value here, not a missing one.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoSPSnumparc", DbType:="Int NOT NULL")> _
    Public Property pedidoPagtoSPSnumparc() As Integer
        Get
            Return Me._pedidoPagtoSPSnumparc
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoPagtoSPSnumparc = value) = False) Then
                Me._pedidoPagtoSPSnumparc = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' pedidoPagtoSPSvalparc, pedidoPagtoSPSvaltotal and pedidoPagtoSPSnumparc are separate Money
    ''' and Int columns; no code here checks any product or sum among them.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoSPSvalparc", DbType:="Money NOT NULL")> _
    Public Property pedidoPagtoSPSvalparc() As Decimal
        Get
            Return Me._pedidoPagtoSPSvalparc
        End Get
        Set(ByVal value As Decimal)
            If ((Me._pedidoPagtoSPSvalparc = value) = False) Then
                Me._pedidoPagtoSPSvalparc = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoSPSvaltotal", DbType:="Money NOT NULL")> _
    Public Property pedidoPagtoSPSvaltotal() As Decimal
        Get
            Return Me._pedidoPagtoSPSvaltotal
        End Get
        Set(ByVal value As Decimal)
            If ((Me._pedidoPagtoSPSvaltotal = value) = False) Then
                Me._pedidoPagtoSPSvaltotal = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoSPSprazo", DbType:="Int NOT NULL")> _
    Public Property pedidoPagtoSPSprazo() As Integer
        Get
            Return Me._pedidoPagtoSPSprazo
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoPagtoSPSprazo = value) = False) Then
                Me._pedidoPagtoSPSprazo = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoSPStipopagto", DbType:="Int NOT NULL")> _
    Public Property pedidoPagtoSPStipopagto() As Integer
        Get
            Return Me._pedidoPagtoSPStipopagto
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoPagtoSPStipopagto = value) = False) Then
                Me._pedidoPagtoSPStipopagto = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoSPSassinatura", CanBeNull:=False, DbType:="VarChar(300) NOT NULL")> _
    Public Property pedidoPagtoSPSassinatura() As String
        Get
            Return Me._pedidoPagtoSPSassinatura
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoSPSassinatura, value) = False) Then
                Me._pedidoPagtoSPSassinatura = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoSPSmetodoPagto", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoPagtoSPSmetodoPagto() As String
        Get
            Return Me._pedidoPagtoSPSmetodoPagto
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoSPSmetodoPagto, value) = False) Then
                Me._pedidoPagtoSPSmetodoPagto = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime NOT NULL, so the value is minute-precise and always present in a row.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoSPSdatacompra", DbType:="SmallDateTime NOT NULL")> _
    Public Property pedidoPagtoSPSdatacompra() As System.DateTime
        Get
            Return Me._pedidoPagtoSPSdatacompra
        End Get
        Set(ByVal value As System.DateTime)
            If (Date.Compare(Me._pedidoPagtoSPSdatacompra, value) = 0) = False Then
                Me._pedidoPagtoSPSdatacompra = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL stored as a raw number; this class defines no names for its values.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoSPSstatus", DbType:="Int NOT NULL")> _
    Public Property pedidoPagtoSPSstatus() As Integer
        Get
            Return Me._pedidoPagtoSPSstatus
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoPagtoSPSstatus = value) = False) Then
                Me._pedidoPagtoSPSstatus = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoSPSprotocoloFin", CanBeNull:=False, DbType:="VarChar(10) NOT NULL")> _
    Public Property pedidoPagtoSPSprotocoloFin() As String
        Get
            Return Me._pedidoPagtoSPSprotocoloFin
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoSPSprotocoloFin, value) = False) Then
                Me._pedidoPagtoSPSprotocoloFin = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoSPSboletoFin", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoPagtoSPSboletoFin() As String
        Get
            Return Me._pedidoPagtoSPSboletoFin
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoSPSboletoFin, value) = False) Then
                Me._pedidoPagtoSPSboletoFin = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(8) text, not a DateTime; any date in it stays a string, and comparisons are
    ''' character by character.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoRC_DATA_TRAN", CanBeNull:=False, DbType:="VarChar(8) NOT NULL")> _
    Public Property pedidoPagtoRC_DATA_TRAN() As String
        Get
            Return Me._pedidoPagtoRC_DATA_TRAN
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_DATA_TRAN, value) = False) Then
                Me._pedidoPagtoRC_DATA_TRAN = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(16) NOT NULL text; the setter compares it ordinally like every other string here.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoRC_NRCARTAO", CanBeNull:=False, DbType:="VarChar(16) NOT NULL")> _
    Public Property pedidoPagtoRC_NRCARTAO() As String
        Get
            Return Me._pedidoPagtoRC_NRCARTAO
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_NRCARTAO, value) = False) Then
                Me._pedidoPagtoRC_NRCARTAO = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_ORIGEM_BIN", CanBeNull:=False, DbType:="VarChar(3) NOT NULL")> _
    Public Property pedidoPagtoRC_ORIGEM_BIN() As String
        Get
            Return Me._pedidoPagtoRC_ORIGEM_BIN
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_ORIGEM_BIN, value) = False) Then
                Me._pedidoPagtoRC_ORIGEM_BIN = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_NUMAUTOR", CanBeNull:=False, DbType:="VarChar(6) NOT NULL")> _
    Public Property pedidoPagtoRC_NUMAUTOR() As String
        Get
            Return Me._pedidoPagtoRC_NUMAUTOR
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_NUMAUTOR, value) = False) Then
                Me._pedidoPagtoRC_NUMAUTOR = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_NUMCV", CanBeNull:=False, DbType:="VarChar(9) NOT NULL")> _
    Public Property pedidoPagtoRC_NUMCV() As String
        Get
            Return Me._pedidoPagtoRC_NUMCV
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_NUMCV, value) = False) Then
                Me._pedidoPagtoRC_NUMCV = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_NUMAUTENT", CanBeNull:=False, DbType:="VarChar(27) NOT NULL")> _
    Public Property pedidoPagtoRC_NUMAUTENT() As String
        Get
            Return Me._pedidoPagtoRC_NUMAUTENT
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_NUMAUTENT, value) = False) Then
                Me._pedidoPagtoRC_NUMAUTENT = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_NUMSQN", CanBeNull:=False, DbType:="VarChar(12) NOT NULL")> _
    Public Property pedidoPagtoRC_NUMSQN() As String
        Get
            Return Me._pedidoPagtoRC_NUMSQN
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_NUMSQN, value) = False) Then
                Me._pedidoPagtoRC_NUMSQN = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_PAX1", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoPagtoRC_PAX1() As String
        Get
            Return Me._pedidoPagtoRC_PAX1
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_PAX1, value) = False) Then
                Me._pedidoPagtoRC_PAX1 = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The pedidoPagtoRC_... properties with VarChar(2) and VarChar(3) columns hold short codes as
    ''' text, so "01" and "1" are different values.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoRC_TRANSACAO", CanBeNull:=False, DbType:="VarChar(3) NOT NULL")> _
    Public Property pedidoPagtoRC_TRANSACAO() As String
        Get
            Return Me._pedidoPagtoRC_TRANSACAO
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_TRANSACAO, value) = False) Then
                Me._pedidoPagtoRC_TRANSACAO = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_TRANSORIG", CanBeNull:=False, DbType:="VarChar(2) NOT NULL")> _
    Public Property pedidoPagtoRC_TRANSORIG() As String
        Get
            Return Me._pedidoPagtoRC_TRANSORIG
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_TRANSORIG, value) = False) Then
                Me._pedidoPagtoRC_TRANSORIG = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_PARCELAS", CanBeNull:=False, DbType:="VarChar(2) NOT NULL")> _
    Public Property pedidoPagtoRC_PARCELAS() As String
        Get
            Return Me._pedidoPagtoRC_PARCELAS
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_PARCELAS, value) = False) Then
                Me._pedidoPagtoRC_PARCELAS = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_DISTRIBUIDOR", CanBeNull:=False, DbType:="VarChar(9) NOT NULL")> _
    Public Property pedidoPagtoRC_DISTRIBUIDOR() As String
        Get
            Return Me._pedidoPagtoRC_DISTRIBUIDOR
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_DISTRIBUIDOR, value) = False) Then
                Me._pedidoPagtoRC_DISTRIBUIDOR = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(15) text, so an amount here is not a Decimal: "100" and "100.00" differ, and
    ''' arithmetic needs an explicit parse.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoRC_TOTAL", CanBeNull:=False, DbType:="VarChar(15) NOT NULL")> _
    Public Property pedidoPagtoRC_TOTAL() As String
        Get
            Return Me._pedidoPagtoRC_TOTAL
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_TOTAL, value) = False) Then
                Me._pedidoPagtoRC_TOTAL = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_CODRET", CanBeNull:=False, DbType:="VarChar(3) NOT NULL")> _
    Public Property pedidoPagtoRC_CODRET() As String
        Get
            Return Me._pedidoPagtoRC_CODRET
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_CODRET, value) = False) Then
                Me._pedidoPagtoRC_CODRET = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The only NVarChar column in the pedidoPagtoRC_... group; the rest are VarChar.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoRC_MSGRET", CanBeNull:=False, DbType:="NVarChar(200) NOT NULL")> _
    Public Property pedidoPagtoRC_MSGRET() As String
        Get
            Return Me._pedidoPagtoRC_MSGRET
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_MSGRET, value) = False) Then
                Me._pedidoPagtoRC_MSGRET = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_DATA_EXPI", CanBeNull:=False, DbType:="VarChar(8) NOT NULL")> _
    Public Property pedidoPagtoRC_DATA_EXPI() As String
        Get
            Return Me._pedidoPagtoRC_DATA_EXPI
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_DATA_EXPI, value) = False) Then
                Me._pedidoPagtoRC_DATA_EXPI = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_RESPAVS", CanBeNull:=False, DbType:="VarChar(2) NOT NULL")> _
    Public Property pedidoPagtoRC_RESPAVS() As String
        Get
            Return Me._pedidoPagtoRC_RESPAVS
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_RESPAVS, value) = False) Then
                Me._pedidoPagtoRC_RESPAVS = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoRC_MSGAVS", CanBeNull:=False, DbType:="VarChar(200) NOT NULL")> _
    Public Property pedidoPagtoRC_MSGAVS() As String
        Get
            Return Me._pedidoPagtoRC_MSGAVS
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoPagtoRC_MSGAVS, value) = False) Then
                Me._pedidoPagtoRC_MSGAVS = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL flags; pedidoPagtoFinalizado and pedidoPagtoOnline are independent columns with
    ''' no rule linking them here.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoFinalizado", DbType:="Bit NOT NULL")> _
    Public Property pedidoPagtoFinalizado() As Boolean
        Get
            Return Me._pedidoPagtoFinalizado
        End Get
        Set(ByVal value As Boolean)
            If ((Me._pedidoPagtoFinalizado = value) = False) Then
                Me._pedidoPagtoFinalizado = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoOnline", DbType:="Bit NOT NULL")> _
    Public Property pedidoPagtoOnline() As Boolean
        Get
            Return Me._pedidoPagtoOnline
        End Get
        Set(ByVal value As Boolean)
            If ((Me._pedidoPagtoOnline = value) = False) Then
                Me._pedidoPagtoOnline = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money NOT NULL: an amount with up to four decimal places, stored apart from
    ''' pedidoPagtoParcelas; the class does not compute one from the other.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoParcelaValor", DbType:="Money NOT NULL")> _
    Public Property pedidoPagtoParcelaValor() As Decimal
        Get
            Return Me._pedidoPagtoParcelaValor
        End Get
        Set(ByVal value As Decimal)
            If ((Me._pedidoPagtoParcelaValor = value) = False) Then
                Me._pedidoPagtoParcelaValor = value
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoPagtoParcelas", DbType:="Int NOT NULL")> _
    Public Property pedidoPagtoParcelas() As Integer
        Get
            Return Me._pedidoPagtoParcelas
        End Get
        Set(ByVal value As Integer)
            If ((Me._pedidoPagtoParcelas = value) = False) Then
                Me._pedidoPagtoParcelas = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Mapped as Money, so a rate keeps four decimal places as a Decimal: 1.99 reads as 1.9900 and
    ''' compares equal to 1.99.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoTaxaJuros", DbType:="Money NOT NULL")> _
    Public Property pedidoPagtoTaxaJuros() As Decimal
        Get
            Return Me._pedidoPagtoTaxaJuros
        End Get
        Set(ByVal value As Decimal)
            If ((Me._pedidoPagtoTaxaJuros = value) = False) Then
                Me._pedidoPagtoTaxaJuros = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL; pagtoNome above comes from the same row.
    ''' </summary>
    <Column(Storage:="_pagtoID", DbType:="Int NOT NULL")> _
    Public Property pagtoID() As Integer
        Get
            Return Me._pagtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._pagtoID = value) = False) Then
                Me._pagtoID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable(Of Integer) from an Int column without NOT NULL; a row with no value here gives
    ''' Nothing rather than 0, so sums must skip or replace it.
    ''' </summary>
    <Column(Storage:="_itemPesoTotal", DbType:="Int")> _
    Public Property itemPesoTotal() As Nullable(Of Integer)
        Get
            Return Me._itemPesoTotal
        End Get
        Set(ByVal value As Nullable(Of Integer))
            If (Me._itemPesoTotal.Equals(value) = False) Then
                Me._itemPesoTotal = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable(Of Char) for a nullable Char(1) column; like clienteTipoPessoa it may lack a value.
    ''' </summary>
    <Column(Storage:="_clienteSexo", DbType:="Char(1)")> _
    Public Property clienteSexo() As Nullable(Of Char)
        Get
            Return Me._clienteSexo
        End Get
        Set(ByVal value As Nullable(Of Char))
            If (Me._clienteSexo.Equals(value) = False) Then
                Me._clienteSexo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(50) NOT NULL, a longer limit than clienteIP's 20 characters.
    ''' </summary>
    <Column(Storage:="_pedidoIPaddress", CanBeNull:=False, DbType:="VarChar(50) NOT NULL")> _
    Public Property pedidoIPaddress() As String
        Get
            Return Me._pedidoIPaddress
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoIPaddress, value) = False) Then
                Me._pedidoIPaddress = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(512) NOT NULL, the same size as the ...ModoOperacao columns; the text is stored and
    ''' returned as given.
    ''' </summary>
    <Column(Storage:="_pedidoMsgCartao", CanBeNull:=False, DbType:="NVarChar(512) NOT NULL")> _
    Public Property pedidoMsgCartao() As String
        Get
            Return Me._pedidoMsgCartao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoMsgCartao, value) = False) Then
                Me._pedidoMsgCartao = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The last mapped property: Nullable(Of DateTime) for a SmallDateTime column without NOT NULL,
    ''' so a row can lack this date.
    ''' </summary>
    <Column(Storage:="_pedidoPagtoBoletoVencimento", DbType:="SmallDateTime")> _
    Public Property pedidoPagtoBoletoVencimento() As Nullable(Of DateTime)
        Get
            Return Me._pedidoPagtoBoletoVencimento
        End Get
        Set(ByVal value As Nullable(Of DateTime))
            ' Nullable.Equals uses DateTime.Equals on present values, comparing Ticks only; a
            ' missing value against any date is unequal, so setting a date on a Nothing field
            ' always assigns.
            If (Me._pedidoPagtoBoletoVencimento.Equals(value) = False) Then
                Me._pedidoPagtoBoletoVencimento = value
            End If
        End Set
    End Property
End Class
