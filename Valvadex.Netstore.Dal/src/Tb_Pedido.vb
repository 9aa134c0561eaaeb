''' <summary>
''' Maps one row of dbo.Tb_Pedidos to an object for LINQ to SQL. Each private field backs a
''' column-mapped property, three EntityRef fields hold the parent rows reached through clienteID,
''' transID and statusID, and ten EntitySet fields hold child rows whose pedidoID matches this one.
''' Every scalar setter compares the new value with the stored one and, only when they differ,
''' raises PropertyChanging, writes the field, then raises PropertyChanged, which is the sequence a
''' change-tracking DataContext listens to. The three parent properties keep the key field and the
''' parent's Tb_Pedidos collection in step. The raw key setters refuse changes once the matching
''' parent has been loaded or assigned. Conflict detection rests on the rowversion column verCol,
''' since every other column is mapped with UpdateCheck.Never.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Pedidos")> _
Public Class Tb_Pedido
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

	''' <summary>
	''' Shared by all instances and all properties. Its PropertyName is String.Empty, so a
	''' PropertyChanging handler learns that this object is about to change but not which member;
	''' only PropertyChanged carries the name.
	''' </summary>
	Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

	''' <summary>
	''' Identity key. On a new object it is zero until the insert is submitted, when
	''' AutoSync.OnInsert copies the generated value back; every child association below joins on
	''' it.
	''' </summary>
	Private _pedidoID As Long

	Private _pedidoCodigo As System.Guid

	Private _pedidoData As Date

	''' <summary>
	''' Nullable because the column is Int without NOT NULL. Nothing means no Tb_Cliente row is
	''' linked, and the value is kept in step with the Tb_Cliente property.
	''' </summary>
	Private _clienteID As System.Nullable(Of Integer)

	''' <summary>
	''' Plain Integer column with no association in this class, so its setter has no foreign-key
	''' guard, unlike transID and statusID.
	''' </summary>
	Private _parceiroID As Integer

	''' <summary>
	''' Key pointing at Tb_Frete_Transportadora.transID. It is written either through transID, while
	''' that association is untouched, or as a side effect of assigning Tb_Frete_Transportadora.
	''' </summary>
	Private _transID As Integer

	''' <summary>
	''' Key pointing at Tb_Pedidos_Status.statusID, guarded and synchronised the same way as
	''' transID.
	''' </summary>
	Private _statusID As Integer

	Private _pedidoStatusDate As Date

	Private _pedidoSessionID As String

	Private _pedidoDataEnvio As Date

	Private _pedidoCupom As String

	Private _pedidoVendedor As String

	''' <summary>
	''' A new instance starts at Chr(0) until a character is assigned.
	''' </summary>
	Private _endEntregaTipo As Char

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

	Private _endEntregaCEPvalido As Boolean

	Private _endEntregaReferencia As String

	Private _endEntregaTelefone As String

	Private _endEntregaCodIbge As String

	Private _pedidoMsgCartao As String

	Private _pedidoTrackingID As String

	Private _pedidoEntregaPrazo As Integer

	Private _pedidoEntregaData As Date

	Private _pedidoEntregaPeriodo As String

	Private _pedidoTextoApoio As String

	Private _pedidoExibirPostIt As Boolean

	Private _pedidoInfoAdicionais As String

	Private _pedidoReciboCliente As Boolean

	Private _pedidoOrigem As Integer

	Private _pedidoNFemitida As Boolean

	Private _pedidoNFdataEmissao As Date

	Private _pedidoNFnumero As String

	Private _pedidoNFpresente As Boolean

	Private _pedidoEmitirNF As Boolean

	Private _pedidoEmitirNFDesconto As Boolean

	Private _pedidoCodigoFiscal As String

	Private _pedidoContribuinte As Integer

	Private _impostoValor As Decimal

	Private _impostoDeducao As Decimal

	Private _pedidoCodigoTemp As String

	Private _voa_version As Integer

	''' <summary>
	''' Row version bytes filled by the database. The verCol mapping below explains how they drive
	''' update checks.
	''' </summary>
	Private _verCol As System.Data.Linq.Binary

	''' <summary>
	''' Child collections. Each is created once in the constructor with its own attach and detach
	''' callbacks and is never replaced, only refilled through Assign.
	''' </summary>
	Private _Tb_CallCenter_Controls As System.Data.Linq.EntitySet(Of Tb_CallCenter_Control)

	Private _Tb_Pedidos_Adicionais As System.Data.Linq.EntitySet(Of Tb_Pedidos_Adicionai)

	Private _Tb_Pedidos_Controles As System.Data.Linq.EntitySet(Of Tb_Pedidos_Controle)

	Private _Tb_Pedidos_Dados_Acessos As System.Data.Linq.EntitySet(Of Tb_Pedidos_Dados_Acesso)

	Private _Tb_Pedidos_Descontos As System.Data.Linq.EntitySet(Of Tb_Pedidos_Desconto)

	Private _Tb_Pedidos_Detalhes As System.Data.Linq.EntitySet(Of Tb_Pedidos_Detalhe)

	Private _Tb_Pedidos_Itens As System.Data.Linq.EntitySet(Of Tb_Pedidos_Iten)

	Private _Tb_Pedidos_Logs As System.Data.Linq.EntitySet(Of Tb_Pedidos_Log)

	Private _Tb_Pedidos_Pagamentos As System.Data.Linq.EntitySet(Of Tb_Pedidos_Pagamento)

	Private _Tb_Pedidos_Pagamentos_Cheques As System.Data.Linq.EntitySet(Of Tb_Pedidos_Pagamentos_Cheque)

	''' <summary>
	''' Parent references. A fresh EntityRef reports no loaded or assigned value, which is what lets
	''' the raw key setters run until the parent is read or set.
	''' </summary>
	Private _Tb_Frete_Transportadora As System.Data.Linq.EntityRef(Of Tb_Frete_Transportadora)

	Private _Tb_Pedidos_Status As System.Data.Linq.EntityRef(Of Tb_Pedidos_Status)

	Private _Tb_Cliente As System.Data.Linq.EntityRef(Of Tb_Cliente)

	Public Sub New()
		' Passing attach and detach delegates makes each Add or Remove on the set call back into
		' this object. The child's Tb_Pedido side is then updated without the caller touching it.
		Me._Tb_CallCenter_Controls = New System.Data.Linq.EntitySet(Of Tb_CallCenter_Control)(AddressOf Me.attach_Tb_CallCenter_Controls, AddressOf Me.detach_Tb_CallCenter_Controls)
		Me._Tb_Pedidos_Adicionais = New System.Data.Linq.EntitySet(Of Tb_Pedidos_Adicionai)(AddressOf Me.attach_Tb_Pedidos_Adicionais, AddressOf Me.detach_Tb_Pedidos_Adicionais)
		Me._Tb_Pedidos_Controles = New System.Data.Linq.EntitySet(Of Tb_Pedidos_Controle)(AddressOf Me.attach_Tb_Pedidos_Controles, AddressOf Me.detach_Tb_Pedidos_Controles)
		Me._Tb_Pedidos_Dados_Acessos = New System.Data.Linq.EntitySet(Of Tb_Pedidos_Dados_Acesso)(AddressOf Me.attach_Tb_Pedidos_Dados_Acessos, AddressOf Me.detach_Tb_Pedidos_Dados_Acessos)
		Me._Tb_Pedidos_Descontos = New System.Data.Linq.EntitySet(Of Tb_Pedidos_Desconto)(AddressOf Me.attach_Tb_Pedidos_Descontos, AddressOf Me.detach_Tb_Pedidos_Descontos)
		Me._Tb_Pedidos_Detalhes = New System.Data.Linq.EntitySet(Of Tb_Pedidos_Detalhe)(AddressOf Me.attach_Tb_Pedidos_Detalhes, AddressOf Me.detach_Tb_Pedidos_Detalhes)
		Me._Tb_Pedidos_Itens = New System.Data.Linq.EntitySet(Of Tb_Pedidos_Iten)(AddressOf Me.attach_Tb_Pedidos_Itens, AddressOf Me.detach_Tb_Pedidos_Itens)
		Me._Tb_Pedidos_Logs = New System.Data.Linq.EntitySet(Of Tb_Pedidos_Log)(AddressOf Me.attach_Tb_Pedidos_Logs, AddressOf Me.detach_Tb_Pedidos_Logs)
		Me._Tb_Pedidos_Pagamentos = New System.Data.Linq.EntitySet(Of Tb_Pedidos_Pagamento)(AddressOf Me.attach_Tb_Pedidos_Pagamentos, AddressOf Me.detach_Tb_Pedidos_Pagamentos)
		Me._Tb_Pedidos_Pagamentos_Cheques = New System.Data.Linq.EntitySet(Of Tb_Pedidos_Pagamentos_Cheque)(AddressOf Me.attach_Tb_Pedidos_Pagamentos_Cheques, AddressOf Me.detach_Tb_Pedidos_Pagamentos_Cheques)
		' These are created empty rather than left Nothing because the key setters and association
		' properties read HasLoadedOrAssignedValue and Entity on them.
		Me._Tb_Frete_Transportadora = New System.Data.Linq.EntityRef(Of Tb_Frete_Transportadora)()
		Me._Tb_Pedidos_Status = New System.Data.Linq.EntityRef(Of Tb_Pedidos_Status)()
		Me._Tb_Cliente = New System.Data.Linq.EntityRef(Of Tb_Cliente)()
	End Sub

	''' <summary>
	''' The database generates this value and AutoSync.OnInsert reads it back after insert, so code
	''' should not rely on it before SubmitChanges. UpdateCheck.Never keeps it out of conflict
	''' checks, like every other column here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoID() As Long
		Get
			Return Me._pedidoID
		End Get
		Set(ByVal value As Long)
			' Skipping equal values means no notifications and nothing recorded as changed. For
			' example, setting 42 when the field already holds 42 raises neither event.
			If (Me._pedidoID <> value) Then
				' Raised before the write so a listener can capture the old value; raising it
				' after the assignment would expose only the new one.
				Me.SendPropertyChanging()
				Me._pedidoID = value
				Me.SendPropertyChanged("pedidoID")
			End If
		End Set
	End Property

	''' <summary>
	''' The class does not generate this Guid, so a new object holds Guid.Empty until one is
	''' assigned. The comparison below is by value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoCodigo", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoCodigo() As System.Guid
		Get
			Return Me._pedidoCodigo
		End Get
		Set(ByVal value As System.Guid)
			If (Me._pedidoCodigo <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoCodigo = value
				Me.SendPropertyChanged("pedidoCodigo")
			End If
		End Set
	End Property

	''' <summary>
	''' SmallDateTime holds dates from 1900-01-01 to 2079-06-06 at minute precision. Seconds are
	''' dropped on save, and an unset Date (year 1) lies outside that range and cannot be stored.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoData", DbType:="SmallDateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoData() As Date
		Get
			Return Me._pedidoData
		End Get
		Set(ByVal value As Date)
			If (Me._pedidoData <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoData = value
				Me.SendPropertyChanged("pedidoData")
			End If
		End Set
	End Property

	''' <summary>
	''' The mapping has no NOT NULL and no CanBeNull override, so Nothing is written as SQL NULL.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteID", DbType:="Int", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property clienteID() As System.Nullable(Of Integer)
		Get
			Return Me._clienteID
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			' Nullable.Equals treats two Nothing values as equal and Nothing versus a value as
			' different. Clearing a set key therefore raises the events, while clearing an already
			' empty key does not.
			If (Me._clienteID.Equals(value) = false) Then
				' Once Tb_Cliente has been read or assigned, the key must be changed through that
				' property. Writing the number here would leave the loaded entity and the key
				' disagreeing, so the setter throws ForeignKeyReferenceAlreadyHasValueException
				' instead.
				If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging()
				Me._clienteID = value
				Me.SendPropertyChanged("clienteID")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_parceiroID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property parceiroID() As Integer
		Get
			Return Me._parceiroID
		End Get
		Set(ByVal value As Integer)
			If (Me._parceiroID <> value) Then
				Me.SendPropertyChanging()
				Me._parceiroID = value
				Me.SendPropertyChanged("parceiroID")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_transID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property transID() As Integer
		Get
			Return Me._transID
		End Get
		Set(ByVal value As Integer)
			If (Me._transID <> value) Then
				' Same guard for the carrier link: after Tb_Frete_Transportadora is read or set,
				' assign a different entity there rather than a new transID.
				If Me._Tb_Frete_Transportadora.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging()
				Me._transID = value
				Me.SendPropertyChanged("transID")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_statusID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property statusID() As Integer
		Get
			Return Me._statusID
		End Get
		Set(ByVal value As Integer)
			If (Me._statusID <> value) Then
				' Under deferred loading, reading Tb_Pedidos_Status even once, for example to show
				' it, loads the reference and makes later writes to statusID throw.
				If Me._Tb_Pedidos_Status.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging()
				Me._statusID = value
				Me.SendPropertyChanged("statusID")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoStatusDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoStatusDate() As Date
		Get
			Return Me._pedidoStatusDate
		End Get
		Set(ByVal value As Date)
			If (Me._pedidoStatusDate <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoStatusDate = value
				Me.SendPropertyChanged("pedidoStatusDate")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoSessionID", DbType:="VarChar(50)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoSessionID() As String
		Get
			Return Me._pedidoSessionID
		End Get
		Set(ByVal value As String)
			' The shared String.Equals accepts Nothing on either side and compares ordinally with
			' case. Changing "abc" to "ABC" counts as a change, while Nothing to Nothing does not.
			If (String.Equals(Me._pedidoSessionID, value) = false) Then
				Me.SendPropertyChanging()
				Me._pedidoSessionID = value
				Me.SendPropertyChanged("pedidoSessionID")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoDataEnvio", DbType:="SmallDateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoDataEnvio() As Date
		Get
			Return Me._pedidoDataEnvio
		End Get
		Set(ByVal value As Date)
			If (Me._pedidoDataEnvio <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoDataEnvio = value
				Me.SendPropertyChanged("pedidoDataEnvio")
			End If
		End Set
	End Property

	''' <summary>
	''' CanBeNull false marks the column as NOT NULL in the mapping, so the property must hold a
	''' string, possibly empty, before the row is inserted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoCupom", DbType:="VarChar(30) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoCupom() As String
		Get
			Return Me._pedidoCupom
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoCupom, value) = false) Then
				Me.SendPropertyChanging()
				Me._pedidoCupom = value
				Me.SendPropertyChanged("pedidoCupom")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoVendedor", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoVendedor() As String
		Get
			Return Me._pedidoVendedor
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoVendedor, value) = false) Then
				Me.SendPropertyChanging()
				Me._pedidoVendedor = value
				Me.SendPropertyChanged("pedidoVendedor")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaTipo", DbType:="Char(1) NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaTipo() As Char
		Get
			Return Me._endEntregaTipo
		End Get
		Set(ByVal value As Char)
			If (Me._endEntregaTipo <> value) Then
				Me.SendPropertyChanging()
				Me._endEntregaTipo = value
				Me.SendPropertyChanged("endEntregaTipo")
			End If
		End Set
	End Property

	''' <summary>
	''' NVarChar stores Unicode text, unlike the VarChar columns such as endEntregaCpfCnpj. The
	''' length in DbType is enforced by the database, not checked by this setter.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaNome", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaNome() As String
		Get
			Return Me._endEntregaNome
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaNome, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaNome = value
				Me.SendPropertyChanged("endEntregaNome")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaRazaoSocial", DbType:="NVarChar(100)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaRazaoSocial() As String
		Get
			Return Me._endEntregaRazaoSocial
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaRazaoSocial, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaRazaoSocial = value
				Me.SendPropertyChanged("endEntregaRazaoSocial")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaCpfCnpj", DbType:="VarChar(30)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaCpfCnpj() As String
		Get
			Return Me._endEntregaCpfCnpj
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaCpfCnpj, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaCpfCnpj = value
				Me.SendPropertyChanged("endEntregaCpfCnpj")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaRgIe", DbType:="VarChar(30)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaRgIe() As String
		Get
			Return Me._endEntregaRgIe
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaRgIe, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaRgIe = value
				Me.SendPropertyChanged("endEntregaRgIe")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaRua", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaRua() As String
		Get
			Return Me._endEntregaRua
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaRua, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaRua = value
				Me.SendPropertyChanged("endEntregaRua")
			End If
		End Set
	End Property

	''' <summary>
	''' Declared as text, so values with non-digit characters fit; no numeric parsing happens here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaNumero", DbType:="NVarChar(11) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaNumero() As String
		Get
			Return Me._endEntregaNumero
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaNumero, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaNumero = value
				Me.SendPropertyChanged("endEntregaNumero")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaCompl", DbType:="NVarChar(110)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaCompl() As String
		Get
			Return Me._endEntregaCompl
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaCompl, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaCompl = value
				Me.SendPropertyChanged("endEntregaCompl")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaBairro", DbType:="NVarChar(72)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaBairro() As String
		Get
			Return Me._endEntregaBairro
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaBairro, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaBairro = value
				Me.SendPropertyChanged("endEntregaBairro")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaCidade", DbType:="NVarChar(72) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaCidade() As String
		Get
			Return Me._endEntregaCidade
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaCidade, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaCidade = value
				Me.SendPropertyChanged("endEntregaCidade")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaUF", DbType:="NVarChar(30) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaUF() As String
		Get
			Return Me._endEntregaUF
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaUF, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaUF = value
				Me.SendPropertyChanged("endEntregaUF")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaPais", DbType:="NVarChar(72) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaPais() As String
		Get
			Return Me._endEntregaPais
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaPais, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaPais = value
				Me.SendPropertyChanged("endEntregaPais")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaCEP", DbType:="VarChar(15) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaCEP() As String
		Get
			Return Me._endEntregaCEP
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaCEP, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaCEP = value
				Me.SendPropertyChanged("endEntregaCEP")
			End If
		End Set
	End Property

	''' <summary>
	''' Bit NOT NULL mapped to Boolean, so a new instance starts at False.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaCEPvalido", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaCEPvalido() As Boolean
		Get
			Return Me._endEntregaCEPvalido
		End Get
		Set(ByVal value As Boolean)
			If (Me._endEntregaCEPvalido <> value) Then
				Me.SendPropertyChanging()
				Me._endEntregaCEPvalido = value
				Me.SendPropertyChanged("endEntregaCEPvalido")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaReferencia", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaReferencia() As String
		Get
			Return Me._endEntregaReferencia
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaReferencia, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaReferencia = value
				Me.SendPropertyChanged("endEntregaReferencia")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaTelefone", DbType:="VarChar(25)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaTelefone() As String
		Get
			Return Me._endEntregaTelefone
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaTelefone, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaTelefone = value
				Me.SendPropertyChanged("endEntregaTelefone")
			End If
		End Set
	End Property

	''' <summary>
	''' Char(5) is fixed width, so a shorter value may come back padded with trailing spaces when
	''' re-read. The ordinal String.Equals check would then treat it as different from the unpadded
	''' text.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaCodIbge", DbType:="Char(5)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property endEntregaCodIbge() As String
		Get
			Return Me._endEntregaCodIbge
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._endEntregaCodIbge, value) = false) Then
				Me.SendPropertyChanging()
				Me._endEntregaCodIbge = value
				Me.SendPropertyChanged("endEntregaCodIbge")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoMsgCartao", DbType:="NVarChar(512)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoMsgCartao() As String
		Get
			Return Me._pedidoMsgCartao
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoMsgCartao, value) = false) Then
				Me.SendPropertyChanging()
				Me._pedidoMsgCartao = value
				Me.SendPropertyChanged("pedidoMsgCartao")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoTrackingID", DbType:="VarChar(25)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoTrackingID() As String
		Get
			Return Me._pedidoTrackingID
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoTrackingID, value) = false) Then
				Me.SendPropertyChanging()
				Me._pedidoTrackingID = value
				Me.SendPropertyChanged("pedidoTrackingID")
			End If
		End Set
	End Property

	''' <summary>
	''' Int NOT NULL with no range check in the setter; a new instance holds zero.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoEntregaPrazo", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoEntregaPrazo() As Integer
		Get
			Return Me._pedidoEntregaPrazo
		End Get
		Set(ByVal value As Integer)
			If (Me._pedidoEntregaPrazo <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoEntregaPrazo = value
				Me.SendPropertyChanged("pedidoEntregaPrazo")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoEntregaData", DbType:="SmallDateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoEntregaData() As Date
		Get
			Return Me._pedidoEntregaData
		End Get
		Set(ByVal value As Date)
			If (Me._pedidoEntregaData <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoEntregaData = value
				Me.SendPropertyChanged("pedidoEntregaData")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoEntregaPeriodo", DbType:="VarChar(15) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoEntregaPeriodo() As String
		Get
			Return Me._pedidoEntregaPeriodo
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoEntregaPeriodo, value) = false) Then
				Me.SendPropertyChanging()
				Me._pedidoEntregaPeriodo = value
				Me.SendPropertyChanged("pedidoEntregaPeriodo")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoTextoApoio", DbType:="NVarChar(30) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoTextoApoio() As String
		Get
			Return Me._pedidoTextoApoio
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoTextoApoio, value) = false) Then
				Me.SendPropertyChanging()
				Me._pedidoTextoApoio = value
				Me.SendPropertyChanged("pedidoTextoApoio")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoExibirPostIt", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoExibirPostIt() As Boolean
		Get
			Return Me._pedidoExibirPostIt
		End Get
		Set(ByVal value As Boolean)
			If (Me._pedidoExibirPostIt <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoExibirPostIt = value
				Me.SendPropertyChanged("pedidoExibirPostIt")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoInfoAdicionais", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoInfoAdicionais() As String
		Get
			Return Me._pedidoInfoAdicionais
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoInfoAdicionais, value) = false) Then
				Me.SendPropertyChanging()
				Me._pedidoInfoAdicionais = value
				Me.SendPropertyChanged("pedidoInfoAdicionais")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoReciboCliente", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoReciboCliente() As Boolean
		Get
			Return Me._pedidoReciboCliente
		End Get
		Set(ByVal value As Boolean)
			If (Me._pedidoReciboCliente <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoReciboCliente = value
				Me.SendPropertyChanged("pedidoReciboCliente")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoOrigem", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoOrigem() As Integer
		Get
			Return Me._pedidoOrigem
		End Get
		Set(ByVal value As Integer)
			If (Me._pedidoOrigem <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoOrigem = value
				Me.SendPropertyChanged("pedidoOrigem")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoNFemitida", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoNFemitida() As Boolean
		Get
			Return Me._pedidoNFemitida
		End Get
		Set(ByVal value As Boolean)
			If (Me._pedidoNFemitida <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoNFemitida = value
				Me.SendPropertyChanged("pedidoNFemitida")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoNFdataEmissao", DbType:="SmallDateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoNFdataEmissao() As Date
		Get
			Return Me._pedidoNFdataEmissao
		End Get
		Set(ByVal value As Date)
			If (Me._pedidoNFdataEmissao <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoNFdataEmissao = value
				Me.SendPropertyChanged("pedidoNFdataEmissao")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoNFnumero", DbType:="VarChar(30) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoNFnumero() As String
		Get
			Return Me._pedidoNFnumero
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoNFnumero, value) = false) Then
				Me.SendPropertyChanging()
				Me._pedidoNFnumero = value
				Me.SendPropertyChanged("pedidoNFnumero")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoNFpresente", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoNFpresente() As Boolean
		Get
			Return Me._pedidoNFpresente
		End Get
		Set(ByVal value As Boolean)
			If (Me._pedidoNFpresente <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoNFpresente = value
				Me.SendPropertyChanged("pedidoNFpresente")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoEmitirNF", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoEmitirNF() As Boolean
		Get
			Return Me._pedidoEmitirNF
		End Get
		Set(ByVal value As Boolean)
			If (Me._pedidoEmitirNF <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoEmitirNF = value
				Me.SendPropertyChanged("pedidoEmitirNF")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoEmitirNFDesconto", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoEmitirNFDesconto() As Boolean
		Get
			Return Me._pedidoEmitirNFDesconto
		End Get
		Set(ByVal value As Boolean)
			If (Me._pedidoEmitirNFDesconto <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoEmitirNFDesconto = value
				Me.SendPropertyChanged("pedidoEmitirNFDesconto")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoCodigoFiscal", DbType:="VarChar(6) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoCodigoFiscal() As String
		Get
			Return Me._pedidoCodigoFiscal
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoCodigoFiscal, value) = false) Then
				Me.SendPropertyChanging()
				Me._pedidoCodigoFiscal = value
				Me.SendPropertyChanged("pedidoCodigoFiscal")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoContribuinte", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoContribuinte() As Integer
		Get
			Return Me._pedidoContribuinte
		End Get
		Set(ByVal value As Integer)
			If (Me._pedidoContribuinte <> value) Then
				Me.SendPropertyChanging()
				Me._pedidoContribuinte = value
				Me.SendPropertyChanged("pedidoContribuinte")
			End If
		End Set
	End Property

	''' <summary>
	''' Money keeps four decimal places, so a Decimal such as 10.123456 is stored as 10.1235. This
	''' field keeps all the digits until the entity is refreshed, since no AutoSync is set.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_impostoValor", DbType:="Money NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property impostoValor() As Decimal
		Get
			Return Me._impostoValor
		End Get
		Set(ByVal value As Decimal)
			If (Me._impostoValor <> value) Then
				Me.SendPropertyChanging()
				Me._impostoValor = value
				Me.SendPropertyChanged("impostoValor")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_impostoDeducao", DbType:="Money NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property impostoDeducao() As Decimal
		Get
			Return Me._impostoDeducao
		End Get
		Set(ByVal value As Decimal)
			If (Me._impostoDeducao <> value) Then
				Me.SendPropertyChanging()
				Me._impostoDeducao = value
				Me.SendPropertyChanged("impostoDeducao")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoCodigoTemp", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property pedidoCodigoTemp() As String
		Get
			Return Me._pedidoCodigoTemp
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoCodigoTemp, value) = false) Then
				Me.SendPropertyChanging()
				Me._pedidoCodigoTemp = value
				Me.SendPropertyChanged("pedidoCodigoTemp")
			End If
		End Set
	End Property

	''' <summary>
	''' An ordinary Int column here. Only verCol is flagged IsVersion, so changing this value plays
	''' no part in conflict detection.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property voa_version() As Integer
		Get
			Return Me._voa_version
		End Get
		Set(ByVal value As Integer)
			If (Me._voa_version <> value) Then
				Me.SendPropertyChanging()
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property

	''' <summary>
	''' IsVersion makes LINQ to SQL detect conflicts with this column instead of the others, which
	''' are all UpdateCheck.Never. An update or delete whose stored version no longer matches ends
	''' in a ChangeConflictException, and AutoSync.Always reloads the new version after each insert
	''' or update.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)> _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set(ByVal value As System.Data.Linq.Binary)
			' Binary overrides Equals to compare contents, so two instances with identical bytes
			' count as unchanged.
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging()
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property

	''' <summary>
	''' One-to-many link to children whose pedidoID equals this pedidoID. The setter keeps the
	''' existing EntitySet and copies the given items into it, so the callbacks wired in the
	''' constructor still run.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_CallCenter_Control", Storage:="_Tb_CallCenter_Controls", ThisKey:="pedidoID", OtherKey:="pedidoID")> _
	Public Property Tb_CallCenter_Controls() As System.Data.Linq.EntitySet(Of Tb_CallCenter_Control)
		Get
			Return Me._Tb_CallCenter_Controls
		End Get
		Set(ByVal value As System.Data.Linq.EntitySet(Of Tb_CallCenter_Control))
			Me._Tb_CallCenter_Controls.Assign(value)
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_Pedidos_Adicionai", Storage:="_Tb_Pedidos_Adicionais", ThisKey:="pedidoID", OtherKey:="pedidoID")> _
	Public Property Tb_Pedidos_Adicionais() As System.Data.Linq.EntitySet(Of Tb_Pedidos_Adicionai)
		Get
			Return Me._Tb_Pedidos_Adicionais
		End Get
		Set(ByVal value As System.Data.Linq.EntitySet(Of Tb_Pedidos_Adicionai))
			Me._Tb_Pedidos_Adicionais.Assign(value)
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_Pedidos_Controle", Storage:="_Tb_Pedidos_Controles", ThisKey:="pedidoID", OtherKey:="pedidoID")> _
	Public Property Tb_Pedidos_Controles() As System.Data.Linq.EntitySet(Of Tb_Pedidos_Controle)
		Get
			Return Me._Tb_Pedidos_Controles
		End Get
		Set(ByVal value As System.Data.Linq.EntitySet(Of Tb_Pedidos_Controle))
			Me._Tb_Pedidos_Controles.Assign(value)
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_Pedidos_Dados_Acesso", Storage:="_Tb_Pedidos_Dados_Acessos", ThisKey:="pedidoID", OtherKey:="pedidoID")> _
	Public Property Tb_Pedidos_Dados_Acessos() As System.Data.Linq.EntitySet(Of Tb_Pedidos_Dados_Acesso)
		Get
			Return Me._Tb_Pedidos_Dados_Acessos
		End Get
		Set(ByVal value As System.Data.Linq.EntitySet(Of Tb_Pedidos_Dados_Acesso))
			Me._Tb_Pedidos_Dados_Acessos.Assign(value)
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_Pedidos_Desconto", Storage:="_Tb_Pedidos_Descontos", ThisKey:="pedidoID", OtherKey:="pedidoID")> _
	Public Property Tb_Pedidos_Descontos() As System.Data.Linq.EntitySet(Of Tb_Pedidos_Desconto)
		Get
			Return Me._Tb_Pedidos_Descontos
		End Get
		Set(ByVal value As System.Data.Linq.EntitySet(Of Tb_Pedidos_Desconto))
			Me._Tb_Pedidos_Descontos.Assign(value)
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_Pedidos_Detalhe", Storage:="_Tb_Pedidos_Detalhes", ThisKey:="pedidoID", OtherKey:="pedidoID")> _
	Public Property Tb_Pedidos_Detalhes() As System.Data.Linq.EntitySet(Of Tb_Pedidos_Detalhe)
		Get
			Return Me._Tb_Pedidos_Detalhes
		End Get
		Set(ByVal value As System.Data.Linq.EntitySet(Of Tb_Pedidos_Detalhe))
			Me._Tb_Pedidos_Detalhes.Assign(value)
		End Set
	End Property

	''' <summary>
	''' Like the other child sets, reading this on an object attached to a DataContext may trigger a
	''' deferred load of the items.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_Pedidos_Iten", Storage:="_Tb_Pedidos_Itens", ThisKey:="pedidoID", OtherKey:="pedidoID")> _
	Public Property Tb_Pedidos_Itens() As System.Data.Linq.EntitySet(Of Tb_Pedidos_Iten)
		Get
			Return Me._Tb_Pedidos_Itens
		End Get
		Set(ByVal value As System.Data.Linq.EntitySet(Of Tb_Pedidos_Iten))
			Me._Tb_Pedidos_Itens.Assign(value)
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_Pedidos_Log", Storage:="_Tb_Pedidos_Logs", ThisKey:="pedidoID", OtherKey:="pedidoID")> _
	Public Property Tb_Pedidos_Logs() As System.Data.Linq.EntitySet(Of Tb_Pedidos_Log)
		Get
			Return Me._Tb_Pedidos_Logs
		End Get
		Set(ByVal value As System.Data.Linq.EntitySet(Of Tb_Pedidos_Log))
			Me._Tb_Pedidos_Logs.Assign(value)
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_Pedidos_Pagamento", Storage:="_Tb_Pedidos_Pagamentos", ThisKey:="pedidoID", OtherKey:="pedidoID")> _
	Public Property Tb_Pedidos_Pagamentos() As System.Data.Linq.EntitySet(Of Tb_Pedidos_Pagamento)
		Get
			Return Me._Tb_Pedidos_Pagamentos
		End Get
		Set(ByVal value As System.Data.Linq.EntitySet(Of Tb_Pedidos_Pagamento))
			Me._Tb_Pedidos_Pagamentos.Assign(value)
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_Pedidos_Pagamentos_Cheque", Storage:="_Tb_Pedidos_Pagamentos_Cheques", ThisKey:="pedidoID", OtherKey:="pedidoID")> _
	Public Property Tb_Pedidos_Pagamentos_Cheques() As System.Data.Linq.EntitySet(Of Tb_Pedidos_Pagamentos_Cheque)
		Get
			Return Me._Tb_Pedidos_Pagamentos_Cheques
		End Get
		Set(ByVal value As System.Data.Linq.EntitySet(Of Tb_Pedidos_Pagamentos_Cheque))
			Me._Tb_Pedidos_Pagamentos_Cheques.Assign(value)
		End Set
	End Property

	''' <summary>
	''' IsForeignKey puts the key on this side: transID here refers to transID on
	''' Tb_Frete_Transportadora, and setting this property rewrites that key.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Frete_Transportadora_Tb_Pedido", Storage:="_Tb_Frete_Transportadora", ThisKey:="transID", OtherKey:="transID", IsForeignKey:=true)> _
	Public Property Tb_Frete_Transportadora() As Tb_Frete_Transportadora
		Get
			Return Me._Tb_Frete_Transportadora.Entity
		End Get
		Set(ByVal value As Tb_Frete_Transportadora)
			' Entity is read before any change so the old parent can be unlinked below.
			Dim previousValue As Tb_Frete_Transportadora = Me._Tb_Frete_Transportadora.Entity
			' The second test lets the first assignment through even when both sides are Nothing,
			' which marks the reference as assigned. For example, setting Nothing on a fresh
			' object still runs the block and sets transID to 0.
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._Tb_Frete_Transportadora.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging()
				If (Not (previousValue) Is Nothing) Then
					' Entity is cleared before Remove. If the parent's removal comes back into
					' this setter with Nothing, the equality test sees no change on an assigned
					' reference, and the call ends there instead of recursing.
					Me._Tb_Frete_Transportadora.Entity = Nothing
					previousValue.Tb_Pedidos.Remove(Me)
				End If
				Me._Tb_Frete_Transportadora.Entity = value
				If (Not (value) Is Nothing) Then
					' Adding to the new parent's Tb_Pedidos keeps both ends of the link consistent
					' in memory before any save.
					value.Tb_Pedidos.Add(Me)
					' Written to the field directly because the transID setter would now throw,
					' the reference being assigned. No transID notification is raised, only the
					' one for the association.
					Me._transID = value.transID
				Else
					' CType(Nothing, Integer) is 0, so clearing the carrier leaves transID at 0
					' rather than a missing value, matching the NOT NULL column.
					Me._transID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("Tb_Frete_Transportadora")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedidos_Status_Tb_Pedido", Storage:="_Tb_Pedidos_Status", ThisKey:="statusID", OtherKey:="statusID", IsForeignKey:=true)> _
	Public Property Tb_Pedidos_Status() As Tb_Pedidos_Status
		Get
			Return Me._Tb_Pedidos_Status.Entity
		End Get
		Set(ByVal value As Tb_Pedidos_Status)
			Dim previousValue As Tb_Pedidos_Status = Me._Tb_Pedidos_Status.Entity
			' Same two-part test as the carrier setter, so a first assignment of Nothing still
			' marks this reference as assigned.
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._Tb_Pedidos_Status.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging()
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Pedidos_Status.Entity = Nothing
					' Drops this object from the list kept by the status it pointed at, after the
					' reference was already cleared.
					previousValue.Tb_Pedidos.Remove(Me)
				End If
				Me._Tb_Pedidos_Status.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Pedidos.Add(Me)
					Me._statusID = value.statusID
				Else
					' As with the carrier, clearing the status leaves statusID at 0.
					Me._statusID = CType(Nothing, Integer)
				End If
				Me.SendPropertyChanged("Tb_Pedidos_Status")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Pedido", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=true)> _
	Public Property Tb_Cliente() As Tb_Cliente
		Get
			Return Me._Tb_Cliente.Entity
		End Get
		Set(ByVal value As Tb_Cliente)
			Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
			If ((Object.Equals(previousValue, value) = false) _
						OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging()
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Cliente.Entity = Nothing
					previousValue.Tb_Pedidos.Remove(Me)
				End If
				Me._Tb_Cliente.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Pedidos.Add(Me)
					' The parent's key is copied into the nullable field; a parent whose clienteID
					' is 7 leaves this object's clienteID at 7.
					Me._clienteID = value.clienteID
				Else
					' Here Nothing yields an empty Nullable, so clearing the client stores SQL
					' NULL, unlike the two NOT NULL keys above.
					Me._clienteID = CType(Nothing, Nullable(Of Integer))
				End If
				' Only the association name is reported; listeners watching clienteID receive no
				' separate PropertyChanged for the key rewrite.
				Me.SendPropertyChanged("Tb_Cliente")
			End If
		End Set
	End Property

	''' <summary>
	''' Raised only by SendPropertyChanging, always with the shared empty-name args.
	''' </summary>
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

	''' <summary>
	''' The check reads the hidden PropertyChangingEvent field that VB creates for the event, so
	''' nothing is raised while no handler is attached. Being Overridable, a subclass can add its
	''' own steps.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub

	''' <summary>
	''' Unlike SendPropertyChanging, this builds new args on each call so the property name reaches
	''' the handler.
	''' </summary>
	Protected Overridable Overloads Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing) _
					= false) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub

	''' <summary>
	''' Called by _Tb_CallCenter_Controls when an item is added. It raises PropertyChanging on this
	''' object first, then points the child's Tb_Pedido at this object.
	''' </summary>
	Private Sub attach_Tb_CallCenter_Controls(ByVal entity As Tb_CallCenter_Control)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Me
	End Sub

	''' <summary>
	''' Called when an item leaves the set; clearing the child's Tb_Pedido unlinks it from this
	''' object.
	''' </summary>
	Private Sub detach_Tb_CallCenter_Controls(ByVal entity As Tb_CallCenter_Control)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Nothing
	End Sub

	Private Sub attach_Tb_Pedidos_Adicionais(ByVal entity As Tb_Pedidos_Adicionai)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Me
	End Sub

	Private Sub detach_Tb_Pedidos_Adicionais(ByVal entity As Tb_Pedidos_Adicionai)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Nothing
	End Sub

	''' <summary>
	''' Same pattern for the Tb_Pedidos_Controles set: the notification is raised on this parent,
	''' not on the child.
	''' </summary>
	Private Sub attach_Tb_Pedidos_Controles(ByVal entity As Tb_Pedidos_Controle)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Me
	End Sub

	Private Sub detach_Tb_Pedidos_Controles(ByVal entity As Tb_Pedidos_Controle)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Nothing
	End Sub

	Private Sub attach_Tb_Pedidos_Dados_Acessos(ByVal entity As Tb_Pedidos_Dados_Acesso)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Me
	End Sub

	Private Sub detach_Tb_Pedidos_Dados_Acessos(ByVal entity As Tb_Pedidos_Dados_Acesso)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Nothing
	End Sub

	Private Sub attach_Tb_Pedidos_Descontos(ByVal entity As Tb_Pedidos_Desconto)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Me
	End Sub

	Private Sub detach_Tb_Pedidos_Descontos(ByVal entity As Tb_Pedidos_Desconto)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Nothing
	End Sub

	Private Sub attach_Tb_Pedidos_Detalhes(ByVal entity As Tb_Pedidos_Detalhe)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Me
	End Sub

	Private Sub detach_Tb_Pedidos_Detalhes(ByVal entity As Tb_Pedidos_Detalhe)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Nothing
	End Sub

	''' <summary>
	''' Adding an item through Tb_Pedidos_Itens.Add runs this, so callers need not set the item's
	''' Tb_Pedido themselves.
	''' </summary>
	Private Sub attach_Tb_Pedidos_Itens(ByVal entity As Tb_Pedidos_Iten)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Me
	End Sub

	''' <summary>
	''' Removing an item from Tb_Pedidos_Itens only breaks the link by clearing its Tb_Pedido; this
	''' method issues no delete.
	''' </summary>
	Private Sub detach_Tb_Pedidos_Itens(ByVal entity As Tb_Pedidos_Iten)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Nothing
	End Sub

	Private Sub attach_Tb_Pedidos_Logs(ByVal entity As Tb_Pedidos_Log)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Me
	End Sub

	Private Sub detach_Tb_Pedidos_Logs(ByVal entity As Tb_Pedidos_Log)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Nothing
	End Sub

	''' <summary>
	''' Runs for each payment added to Tb_Pedidos_Pagamentos, including items copied in by that
	''' property's Assign.
	''' </summary>
	Private Sub attach_Tb_Pedidos_Pagamentos(ByVal entity As Tb_Pedidos_Pagamento)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Me
	End Sub

	Private Sub detach_Tb_Pedidos_Pagamentos(ByVal entity As Tb_Pedidos_Pagamento)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Nothing
	End Sub

	Private Sub attach_Tb_Pedidos_Pagamentos_Cheques(ByVal entity As Tb_Pedidos_Pagamentos_Cheque)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Me
	End Sub

	''' <summary>
	''' Last of the ten detach callbacks; like the others, it raises PropertyChanging on this object
	''' before clearing the child's reference.
	''' </summary>
	Private Sub detach_Tb_Pedidos_Pagamentos_Cheques(ByVal entity As Tb_Pedidos_Pagamentos_Cheque)
		Me.SendPropertyChanging()
		entity.Tb_Pedido = Nothing
	End Sub
End Class
