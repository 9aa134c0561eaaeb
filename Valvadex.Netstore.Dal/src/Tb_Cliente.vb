' Maps each row of dbo.Tb_Clientes to a LINQ to SQL entity. Every column property reads and writes
' a private backing field. When the value actually changes, the setter raises PropertyChanging
' before the write and PropertyChanged after it, so a DataContext can track edits. All columns use
' UpdateCheck.Never, which leaves the rowversion column verCol as the only concurrency check.
' Child tables hang off EntitySet collections, whose attach and detach callbacks point each
' child's Tb_Cliente back at this object. Parent tables sit in EntityRef fields whose setters keep
' the foreign key fields and the parent's Tb_Clientes collection in step, and the foreign key
' properties refuse edits once their reference is loaded or assigned.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' The table name binds the class to dbo.Tb_Clientes. The Column attributes below carry no Name, so
''' each column name comes from its property name, and renaming a property renames the column it
''' maps to.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Clientes")>  _
Public Class Tb_Cliente
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Backing field for the identity key. It holds 0 until something assigns it or until an insert
	''' copies the database-generated value back.
	''' </summary>
	Private _clienteID As Integer
	
	Private _UserId As System.Guid
	
	Private _clienteEmail As String
	
	Private _clientePswd As String
	
	Private _clienteTipoPessoa As Char
	
	Private _clienteNome As String
	
	Private _clienteApelido As String
	
	Private _clienteNomeFantasia As String
	
	Private _clienteContato As String
	
	Private _clienteCpfCnpj As String
	
	Private _clienteRgIE As String
	
	Private _clienteSexo As Char
	
	''' <summary>
	''' Nullable wrappers are used only for columns without NOT NULL. Nothing in such a field is
	''' written as SQL NULL.
	''' </summary>
	Private _clienteNascimento As System.Nullable(Of Date)
	
	Private _clienteEndTipo As Char
	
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
	
	Private _clienteSessionID As String
	
	Private _clienteTextoApoio As String
	
	Private _clienteInfoAdicional As String
	
	''' <summary>
	''' A non-nullable Date. Unless assigned, it holds Date.MinValue, which lies outside the
	''' SmallDateTime range of its column, so an insert needs a real value here; the same holds for
	''' _clienteDataAcesso.
	''' </summary>
	Private _clienteDataCad As Date
	
	Private _clienteDataAlt As System.Nullable(Of Date)
	
	Private _clienteDataAcesso As Date
	
	Private _clienteBloqueado As Boolean
	
	Private _clienteMotivoBloqueio As String
	
	Private _clienteAnuncioID As Integer
	
	Private _profissaoID As Integer
	
	Private _clientePerfilID As Integer
	
	Private _clienteParceiroID As Integer
	
	Private _clienteOrigemCad As Integer
	
	Private _clienteAgLembrar As Boolean
	
	Private _clienteAgLembrarDias As Integer
	
	Private _clienteEnviarNews As Boolean
	
	Private _clienteEnviarSms As Boolean
	
	Private _clienteTipoTributacao As Boolean
	
	Private _clienteFoto As String
	
	Private _clienteIP As String
	
	''' <summary>
	''' Nullable Guid, because its uniqueidentifier column allows NULL, unlike the one behind
	''' _UserId.
	''' </summary>
	Private _clienteAccessControler As System.Nullable(Of System.Guid)
	
	Private _empresarioClienteCod As String
	
	Private _clienteAprovado As Boolean
	
	Private _voa_version As Integer
	
	''' <summary>
	''' Holds the row version as a LINQ Binary. The database produces it, and it is the value LINQ
	''' to SQL compares to detect concurrent edits.
	''' </summary>
	Private _verCol As System.Data.Linq.Binary
	
	''' <summary>
	''' One EntitySet per child table that refers to this row. The child's key is clienteID for
	''' every set except the newsletter log, which uses newsClienteID. Each set is created in the
	''' constructor together with its own attach and detach callbacks.
	''' </summary>
	Private _Tb_CallCenter_Controls As EntitySet(Of Tb_CallCenter_Control)
	
	Private _Tb_Clientes_Agendas As EntitySet(Of Tb_Clientes_Agenda)
	
	Private _Tb_Clientes_Comentarios As EntitySet(Of Tb_Clientes_Comentario)
	
	Private _Tb_Clientes_Enderecos_Entregas As EntitySet(Of Tb_Clientes_Enderecos_Entrega)
	
	Private _Tb_Clientes_Logs As EntitySet(Of Tb_Clientes_Log)
	
	Private _Tb_Cms_TagCloud_Clientes As EntitySet(Of Tb_Cms_TagCloud_Cliente)
	
	Private _Tb_Cms_Votes As EntitySet(Of Tb_Cms_Vote)
	
	Private _Tb_Mailer_Nivers As EntitySet(Of Tb_Mailer_Niver)
	
	Private _Tb_Newsletters_Send_Logs As EntitySet(Of Tb_Newsletters_Send_Log)
	
	Private _Tb_Noticias_TagCloud_Clientes As EntitySet(Of Tb_Noticias_TagCloud_Cliente)
	
	Private _Tb_Noticias_Votes As EntitySet(Of Tb_Noticias_Vote)
	
	Private _Tb_Pedidos As EntitySet(Of Tb_Pedido)
	
	Private _Tb_Produtos_Comentarios As EntitySet(Of Tb_Produtos_Comentario)
	
	Private _Tb_Produtos_TagCloud_Clientes As EntitySet(Of Tb_Produtos_TagCloud_Cliente)
	
	''' <summary>
	''' EntityRef fields for the parent rows this row points to through clienteAnuncioID,
	''' clientePerfilID, profissaoID, clienteEndPais and clienteParceiroID. Each is empty until
	''' loaded from the database or assigned in code.
	''' </summary>
	Private _Tb_Anuncios_Midia As EntityRef(Of Tb_Anuncios_Midia)
	
	Private _Tb_Clientes_Perfi As EntityRef(Of Tb_Clientes_Perfi)
	
	Private _Tb_Clientes_Profissoe As EntityRef(Of Tb_Clientes_Profissoe)
	
	Private _Tb_Country As EntityRef(Of Tb_Country)
	
	Private _Tb_Parceiro As EntityRef(Of Tb_Parceiro)
	
	''' <summary>
	''' Raised with an empty property name just before any field or link changes. LINQ to SQL's
	''' change tracker listens to it to capture the entity's state before its first modification.
	''' </summary>
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	''' <summary>
	''' Raised after a change, carrying the name of the property that changed, for data binding and
	''' other listeners.
	''' </summary>
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' A single shared argument object with no property name. Every SendPropertyChanging call
	''' reuses it, so raising the changing event allocates nothing.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Creates every association container up front, so none of the association properties ever
	''' returns Nothing. Each EntitySet receives this object's attach and detach methods, which the
	''' set calls as items are added or removed.
	''' </summary>
	Public Sub New()
		MyBase.New
		' The first AddressOf runs when a child is added to the set, the second when one is
		' removed. Both must take the set's element type.
		Me._Tb_CallCenter_Controls = New EntitySet(Of Tb_CallCenter_Control)(AddressOf Me.attach_Tb_CallCenter_Controls, AddressOf Me.detach_Tb_CallCenter_Controls)
		Me._Tb_Clientes_Agendas = New EntitySet(Of Tb_Clientes_Agenda)(AddressOf Me.attach_Tb_Clientes_Agendas, AddressOf Me.detach_Tb_Clientes_Agendas)
		Me._Tb_Clientes_Comentarios = New EntitySet(Of Tb_Clientes_Comentario)(AddressOf Me.attach_Tb_Clientes_Comentarios, AddressOf Me.detach_Tb_Clientes_Comentarios)
		Me._Tb_Clientes_Enderecos_Entregas = New EntitySet(Of Tb_Clientes_Enderecos_Entrega)(AddressOf Me.attach_Tb_Clientes_Enderecos_Entregas, AddressOf Me.detach_Tb_Clientes_Enderecos_Entregas)
		Me._Tb_Clientes_Logs = New EntitySet(Of Tb_Clientes_Log)(AddressOf Me.attach_Tb_Clientes_Logs, AddressOf Me.detach_Tb_Clientes_Logs)
		Me._Tb_Cms_TagCloud_Clientes = New EntitySet(Of Tb_Cms_TagCloud_Cliente)(AddressOf Me.attach_Tb_Cms_TagCloud_Clientes, AddressOf Me.detach_Tb_Cms_TagCloud_Clientes)
		Me._Tb_Cms_Votes = New EntitySet(Of Tb_Cms_Vote)(AddressOf Me.attach_Tb_Cms_Votes, AddressOf Me.detach_Tb_Cms_Votes)
		Me._Tb_Mailer_Nivers = New EntitySet(Of Tb_Mailer_Niver)(AddressOf Me.attach_Tb_Mailer_Nivers, AddressOf Me.detach_Tb_Mailer_Nivers)
		Me._Tb_Newsletters_Send_Logs = New EntitySet(Of Tb_Newsletters_Send_Log)(AddressOf Me.attach_Tb_Newsletters_Send_Logs, AddressOf Me.detach_Tb_Newsletters_Send_Logs)
		Me._Tb_Noticias_TagCloud_Clientes = New EntitySet(Of Tb_Noticias_TagCloud_Cliente)(AddressOf Me.attach_Tb_Noticias_TagCloud_Clientes, AddressOf Me.detach_Tb_Noticias_TagCloud_Clientes)
		Me._Tb_Noticias_Votes = New EntitySet(Of Tb_Noticias_Vote)(AddressOf Me.attach_Tb_Noticias_Votes, AddressOf Me.detach_Tb_Noticias_Votes)
		Me._Tb_Pedidos = New EntitySet(Of Tb_Pedido)(AddressOf Me.attach_Tb_Pedidos, AddressOf Me.detach_Tb_Pedidos)
		Me._Tb_Produtos_Comentarios = New EntitySet(Of Tb_Produtos_Comentario)(AddressOf Me.attach_Tb_Produtos_Comentarios, AddressOf Me.detach_Tb_Produtos_Comentarios)
		Me._Tb_Produtos_TagCloud_Clientes = New EntitySet(Of Tb_Produtos_TagCloud_Cliente)(AddressOf Me.attach_Tb_Produtos_TagCloud_Clientes, AddressOf Me.detach_Tb_Produtos_TagCloud_Clientes)
		' EntityRefs start with no loaded or assigned value. That is what lets the matching
		' foreign key properties accept direct edits until a parent object is set or loaded.
		Me._Tb_Anuncios_Midia = New EntityRef(Of Tb_Anuncios_Midia)
		Me._Tb_Clientes_Perfi = New EntityRef(Of Tb_Clientes_Perfi)
		Me._Tb_Clientes_Profissoe = New EntityRef(Of Tb_Clientes_Profissoe)
		Me._Tb_Country = New EntityRef(Of Tb_Country)
		Me._Tb_Parceiro = New EntityRef(Of Tb_Parceiro)
	End Sub
	
	''' <summary>
	''' Primary key produced by the IDENTITY column. IsDbGenerated keeps it out of INSERT
	''' statements, and AutoSync.OnInsert reads the new value back after SubmitChanges, which is
	''' when the child associations keyed on clienteID first see the real key.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteID() As Integer
		Get
			Return Me._clienteID
		End Get
		Set
			' Like every scalar setter here, this one compares the old and new values first.
			' Re-assigning the same value therefore raises no events and does not mark the entity
			' as modified.
			If ((Me._clienteID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteID = value
				Me.SendPropertyChanged("clienteID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Guid is a value type, so this NOT NULL column can never be sent as NULL. The equality test
	''' compares the whole Guid value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UserId", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property UserId() As System.Guid
		Get
			Return Me._UserId
		End Get
		Set
			If ((Me._UserId = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._UserId = value
				Me.SendPropertyChanged("UserId")
			End If
		End Set
	End Property
	
	''' <summary>
	''' NOT NULL with CanBeNull false, yet the setter still accepts Nothing. A value must be
	''' supplied before the row is submitted, or the database refuses the NULL.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEmail", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEmail() As String
		Get
			Return Me._clienteEmail
		End Get
		Set
			' The shared String.Equals tolerates Nothing on either side and compares ordinally. A
			' change in letter case alone therefore counts as a change and raises both events.
			If (String.Equals(Me._clienteEmail, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEmail = value
				Me.SendPropertyChanged("clienteEmail")
			End If
		End Set
	End Property
	
	''' <summary>
	''' A non-Unicode VarChar column capped at 300 characters. As with the other string properties,
	''' the setter enforces no length; the limit is applied only by the database on submit.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clientePswd", DbType:="VarChar(300) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clientePswd() As String
		Get
			Return Me._clientePswd
		End Get
		Set
			If (String.Equals(Me._clientePswd, value) = false) Then
				Me.SendPropertyChanging
				Me._clientePswd = value
				Me.SendPropertyChanged("clientePswd")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Char(1) NOT NULL maps to a .NET Char, so exactly one character is stored and Nothing is
	''' impossible. The comparison below is a plain character equality.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteTipoPessoa", DbType:="Char(1) NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteTipoPessoa() As Char
		Get
			Return Me._clienteTipoPessoa
		End Get
		Set
			If ((Me._clienteTipoPessoa = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteTipoPessoa = value
				Me.SendPropertyChanged("clienteTipoPessoa")
			End If
		End Set
	End Property
	
	''' <summary>
	''' NVarChar(100) NOT NULL. A longer string passes the setter unchanged and fails only when
	''' SubmitChanges sends it to the database.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteNome", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteNome() As String
		Get
			Return Me._clienteNome
		End Get
		Set
			If (String.Equals(Me._clienteNome, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteNome = value
				Me.SendPropertyChanged("clienteNome")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Columns without NOT NULL, like this one, accept Nothing and store it as SQL NULL.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteApelido", DbType:="NVarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteApelido() As String
		Get
			Return Me._clienteApelido
		End Get
		Set
			If (String.Equals(Me._clienteApelido, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteApelido = value
				Me.SendPropertyChanged("clienteApelido")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteNomeFantasia", DbType:="NVarChar(100)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteNomeFantasia() As String
		Get
			Return Me._clienteNomeFantasia
		End Get
		Set
			If (String.Equals(Me._clienteNomeFantasia, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteNomeFantasia = value
				Me.SendPropertyChanged("clienteNomeFantasia")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteContato", DbType:="NVarChar(100)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteContato() As String
		Get
			Return Me._clienteContato
		End Get
		Set
			If (String.Equals(Me._clienteContato, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteContato = value
				Me.SendPropertyChanged("clienteContato")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Kept as text of up to 30 characters. Whatever separators or formatting a caller includes are
	''' stored exactly as given, since no normalising happens here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteCpfCnpj", DbType:="VarChar(30)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteCpfCnpj() As String
		Get
			Return Me._clienteCpfCnpj
		End Get
		Set
			If (String.Equals(Me._clienteCpfCnpj, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteCpfCnpj = value
				Me.SendPropertyChanged("clienteCpfCnpj")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteRgIE", DbType:="VarChar(30)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteRgIE() As String
		Get
			Return Me._clienteRgIE
		End Get
		Set
			If (String.Equals(Me._clienteRgIE, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteRgIE = value
				Me.SendPropertyChanged("clienteRgIE")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Another single-character NOT NULL column. The setter accepts any Char, and no set of allowed
	''' letters is checked in this class.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteSexo", DbType:="Char(1) NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteSexo() As Char
		Get
			Return Me._clienteSexo
		End Get
		Set
			If ((Me._clienteSexo = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteSexo = value
				Me.SendPropertyChanged("clienteSexo")
			End If
		End Set
	End Property
	
	''' <summary>
	''' A nullable SmallDateTime. Nothing becomes NULL, and a stored value is rounded by the column
	''' to the minute, so seconds do not survive a round trip.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteNascimento", DbType:="SmallDateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteNascimento() As System.Nullable(Of Date)
		Get
			Return Me._clienteNascimento
		End Get
		Set
			' Nullable.Equals treats two Nothing values as equal and Nothing versus a date as
			' different. Clearing a set date therefore raises the events, while clearing an
			' already empty one does not.
			If (Me._clienteNascimento.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteNascimento = value
				Me.SendPropertyChanged("clienteNascimento")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndTipo", DbType:="Char(1) NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndTipo() As Char
		Get
			Return Me._clienteEndTipo
		End Get
		Set
			If ((Me._clienteEndTipo = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteEndTipo = value
				Me.SendPropertyChanged("clienteEndTipo")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Street text, NVarChar(110) NOT NULL. Like the other required strings, it must be filled
	''' before insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndRua", DbType:="NVarChar(110) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndRua() As String
		Get
			Return Me._clienteEndRua
		End Get
		Set
			If (String.Equals(Me._clienteEndRua, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEndRua = value
				Me.SendPropertyChanged("clienteEndRua")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The house number is text, not an integer. Values such as letter suffixes fit, up to 11
	''' non-Unicode characters.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndNumero", DbType:="VarChar(11) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndNumero() As String
		Get
			Return Me._clienteEndNumero
		End Get
		Set
			If (String.Equals(Me._clienteEndNumero, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEndNumero = value
				Me.SendPropertyChanged("clienteEndNumero")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndCompl", DbType:="NVarChar(100)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndCompl() As String
		Get
			Return Me._clienteEndCompl
		End Get
		Set
			If (String.Equals(Me._clienteEndCompl, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEndCompl = value
				Me.SendPropertyChanged("clienteEndCompl")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndBairro", DbType:="NVarChar(72)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndBairro() As String
		Get
			Return Me._clienteEndBairro
		End Get
		Set
			If (String.Equals(Me._clienteEndBairro, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEndBairro = value
				Me.SendPropertyChanged("clienteEndBairro")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndCidade", DbType:="NVarChar(72) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndCidade() As String
		Get
			Return Me._clienteEndCidade
		End Get
		Set
			If (String.Equals(Me._clienteEndCidade, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEndCidade = value
				Me.SendPropertyChanged("clienteEndCidade")
			End If
		End Set
	End Property
	
	''' <summary>
	''' NVarChar(30) NOT NULL, although the name suggests a short code. The column length is the
	''' only limit, and it applies only on submit.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndUF", DbType:="NVarChar(30) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndUF() As String
		Get
			Return Me._clienteEndUF
		End Get
		Set
			If (String.Equals(Me._clienteEndUF, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEndUF = value
				Me.SendPropertyChanged("clienteEndUF")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Char(3) foreign key to Tb_Country.countryCode. SQL Server pads shorter values with spaces to
	''' three characters, so a two-letter code comes back with a trailing space.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndPais", DbType:="Char(3)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndPais() As String
		Get
			Return Me._clienteEndPais
		End Get
		Set
			If (String.Equals(Me._clienteEndPais, value) = false) Then
				' Once Tb_Country has been loaded or assigned, this key may change only through
				' that reference, and a direct write throws
				' ForeignKeyReferenceAlreadyHasValueException. The check runs before
				' SendPropertyChanging, so a refused change sends no notification and leaves the
				' field untouched.
				If Me._Tb_Country.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._clienteEndPais = value
				Me.SendPropertyChanged("clienteEndPais")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndCEP", DbType:="VarChar(15) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndCEP() As String
		Get
			Return Me._clienteEndCEP
		End Get
		Set
			If (String.Equals(Me._clienteEndCEP, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEndCEP = value
				Me.SendPropertyChanged("clienteEndCEP")
			End If
		End Set
	End Property
	
	''' <summary>
	''' A Bit column mapped to Boolean. Its default of False stands until a caller sets it, because
	''' nothing in this class derives it from clienteEndCEP.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndCEPvalido", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndCEPvalido() As Boolean
		Get
			Return Me._clienteEndCEPvalido
		End Get
		Set
			If ((Me._clienteEndCEPvalido = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteEndCEPvalido = value
				Me.SendPropertyChanged("clienteEndCEPvalido")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Required text phone column. The two other phone properties below are nullable.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteFoneRes", DbType:="VarChar(25) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteFoneRes() As String
		Get
			Return Me._clienteFoneRes
		End Get
		Set
			If (String.Equals(Me._clienteFoneRes, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteFoneRes = value
				Me.SendPropertyChanged("clienteFoneRes")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteFoneCel", DbType:="VarChar(25)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteFoneCel() As String
		Get
			Return Me._clienteFoneCel
		End Get
		Set
			If (String.Equals(Me._clienteFoneCel, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteFoneCel = value
				Me.SendPropertyChanged("clienteFoneCel")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteFoneCom", DbType:="VarChar(25)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteFoneCom() As String
		Get
			Return Me._clienteFoneCom
		End Get
		Set
			If (String.Equals(Me._clienteFoneCom, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteFoneCom = value
				Me.SendPropertyChanged("clienteFoneCom")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Plain VarChar(50) text. No logic here reads or refreshes it.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteSessionID", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteSessionID() As String
		Get
			Return Me._clienteSessionID
		End Get
		Set
			If (String.Equals(Me._clienteSessionID, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteSessionID = value
				Me.SendPropertyChanged("clienteSessionID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteTextoApoio", DbType:="NVarChar(30)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteTextoApoio() As String
		Get
			Return Me._clienteTextoApoio
		End Get
		Set
			If (String.Equals(Me._clienteTextoApoio, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteTextoApoio = value
				Me.SendPropertyChanged("clienteTextoApoio")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteInfoAdicional", DbType:="NVarChar(255)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteInfoAdicional() As String
		Get
			Return Me._clienteInfoAdicional
		End Get
		Set
			If (String.Equals(Me._clienteInfoAdicional, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteInfoAdicional = value
				Me.SendPropertyChanged("clienteInfoAdicional")
			End If
		End Set
	End Property
	
	''' <summary>
	''' SmallDateTime NOT NULL mapped to a non-nullable Date. An unassigned value is outside the
	''' column's range and fails on insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteDataCad", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteDataCad() As Date
		Get
			Return Me._clienteDataCad
		End Get
		Set
			' Date equality compares the full value down to ticks. Setting a date that differs
			' only in sub-minute parts still counts as a change, even though the column will round
			' it away.
			If ((Me._clienteDataCad = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteDataCad = value
				Me.SendPropertyChanged("clienteDataCad")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable SmallDateTime, so Nothing is a legal state and is saved as NULL. It is compared the
	''' same way as clienteNascimento.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteDataAlt", DbType:="SmallDateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteDataAlt() As System.Nullable(Of Date)
		Get
			Return Me._clienteDataAlt
		End Get
		Set
			If (Me._clienteDataAlt.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteDataAlt = value
				Me.SendPropertyChanged("clienteDataAlt")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Another required SmallDateTime. It needs an in-range value before insert, exactly like
	''' clienteDataCad.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteDataAcesso", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteDataAcesso() As Date
		Get
			Return Me._clienteDataAcesso
		End Get
		Set
			If ((Me._clienteDataAcesso = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteDataAcesso = value
				Me.SendPropertyChanged("clienteDataAcesso")
			End If
		End Set
	End Property
	
	''' <summary>
	''' A Bit column mapped to Boolean. Nothing in this class ties it to clienteMotivoBloqueio; each
	''' is set on its own.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteBloqueado", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteBloqueado() As Boolean
		Get
			Return Me._clienteBloqueado
		End Get
		Set
			If ((Me._clienteBloqueado = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteBloqueado = value
				Me.SendPropertyChanged("clienteBloqueado")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteMotivoBloqueio", DbType:="NVarChar(200)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteMotivoBloqueio() As String
		Get
			Return Me._clienteMotivoBloqueio
		End Get
		Set
			If (String.Equals(Me._clienteMotivoBloqueio, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteMotivoBloqueio = value
				Me.SendPropertyChanged("clienteMotivoBloqueio")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Int NOT NULL foreign key to Tb_Anuncios_Midia.anuncioID. Without a nullable type, the "no
	''' parent" state is stored as 0 when the reference is cleared.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteAnuncioID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteAnuncioID() As Integer
		Get
			Return Me._clienteAnuncioID
		End Get
		Set
			If ((Me._clienteAnuncioID = value)  _
						= false) Then
				' The guard stops a direct key edit once the Tb_Anuncios_Midia reference holds a
				' value. Changes must then go through the reference property so key and reference
				' stay equal.
				If Me._Tb_Anuncios_Midia.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._clienteAnuncioID = value
				Me.SendPropertyChanged("clienteAnuncioID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Foreign key to Tb_Clientes_Profissoe.profissaoID. The same guard applies as on the other
	''' integer keys.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_profissaoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property profissaoID() As Integer
		Get
			Return Me._profissaoID
		End Get
		Set
			If ((Me._profissaoID = value)  _
						= false) Then
				If Me._Tb_Clientes_Profissoe.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._profissaoID = value
				Me.SendPropertyChanged("profissaoID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Foreign key to Tb_Clientes_Perfi.clientePerfilID. It can be set directly only while that
	''' reference is still empty.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clientePerfilID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clientePerfilID() As Integer
		Get
			Return Me._clientePerfilID
		End Get
		Set
			If ((Me._clientePerfilID = value)  _
						= false) Then
				If Me._Tb_Clientes_Perfi.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._clientePerfilID = value
				Me.SendPropertyChanged("clientePerfilID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Foreign key to Tb_Parceiro.parceiroID. It is guarded below against changes once Tb_Parceiro
	''' is loaded or assigned.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteParceiroID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteParceiroID() As Integer
		Get
			Return Me._clienteParceiroID
		End Get
		Set
			If ((Me._clienteParceiroID = value)  _
						= false) Then
				If Me._Tb_Parceiro.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._clienteParceiroID = value
				Me.SendPropertyChanged("clienteParceiroID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteOrigemCad", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteOrigemCad() As Integer
		Get
			Return Me._clienteOrigemCad
		End Get
		Set
			If ((Me._clienteOrigemCad = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteOrigemCad = value
				Me.SendPropertyChanged("clienteOrigemCad")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteAgLembrar", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteAgLembrar() As Boolean
		Get
			Return Me._clienteAgLembrar
		End Get
		Set
			If ((Me._clienteAgLembrar = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteAgLembrar = value
				Me.SendPropertyChanged("clienteAgLembrar")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Stored independently of clienteAgLembrar. No range check or link between the two exists in
	''' this class.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteAgLembrarDias", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteAgLembrarDias() As Integer
		Get
			Return Me._clienteAgLembrarDias
		End Get
		Set
			If ((Me._clienteAgLembrarDias = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteAgLembrarDias = value
				Me.SendPropertyChanged("clienteAgLembrarDias")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEnviarNews", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEnviarNews() As Boolean
		Get
			Return Me._clienteEnviarNews
		End Get
		Set
			If ((Me._clienteEnviarNews = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteEnviarNews = value
				Me.SendPropertyChanged("clienteEnviarNews")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEnviarSms", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEnviarSms() As Boolean
		Get
			Return Me._clienteEnviarSms
		End Get
		Set
			If ((Me._clienteEnviarSms = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteEnviarSms = value
				Me.SendPropertyChanged("clienteEnviarSms")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteTipoTributacao", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteTipoTributacao() As Boolean
		Get
			Return Me._clienteTipoTributacao
		End Get
		Set
			If ((Me._clienteTipoTributacao = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteTipoTributacao = value
				Me.SendPropertyChanged("clienteTipoTributacao")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteFoto", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteFoto() As String
		Get
			Return Me._clienteFoto
		End Get
		Set
			If (String.Equals(Me._clienteFoto, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteFoto = value
				Me.SendPropertyChanged("clienteFoto")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteIP", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteIP() As String
		Get
			Return Me._clienteIP
		End Get
		Set
			If (String.Equals(Me._clienteIP, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteIP = value
				Me.SendPropertyChanged("clienteIP")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteAccessControler", DbType:="UniqueIdentifier", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteAccessControler() As System.Nullable(Of System.Guid)
		Get
			Return Me._clienteAccessControler
		End Get
		Set
			If (Me._clienteAccessControler.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteAccessControler = value
				Me.SendPropertyChanged("clienteAccessControler")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_empresarioClienteCod", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property empresarioClienteCod() As String
		Get
			Return Me._empresarioClienteCod
		End Get
		Set
			If (String.Equals(Me._empresarioClienteCod, value) = false) Then
				Me.SendPropertyChanging
				Me._empresarioClienteCod = value
				Me.SendPropertyChanged("empresarioClienteCod")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteAprovado", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteAprovado() As Boolean
		Get
			Return Me._clienteAprovado
		End Get
		Set
			If ((Me._clienteAprovado = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteAprovado = value
				Me.SendPropertyChanged("clienteAprovado")
			End If
		End Set
	End Property
	
	''' <summary>
	''' An ordinary Int column with no IsVersion flag, so it plays no part in concurrency checks.
	''' Callers set it like any other field.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property voa_version() As Integer
		Get
			Return Me._voa_version
		End Get
		Set
			If ((Me._voa_version = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property
	
	''' <summary>
	''' rowversion column. IsDbGenerated keeps it out of INSERT and UPDATE statements, and IsVersion
	''' makes LINQ to SQL compare it in the WHERE clause of updates and deletes. AutoSync.Always
	''' reloads it after each write, and a mismatch surfaces as a ChangeConflictException.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Object.Equals handles Nothing on either side before deferring to Binary's own
			' equality, which compares contents rather than references.
			If (System.Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Child rows are joined on clienteID here and clienteID in the child. The setter copies the
	''' given items into the existing set with Assign instead of swapping the instance, so the
	''' attach and detach callbacks stay wired.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_CallCenter_Control", Storage:="_Tb_CallCenter_Controls", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_CallCenter_Controls() As EntitySet(Of Tb_CallCenter_Control)
		Get
			Return Me._Tb_CallCenter_Controls
		End Get
		Set
			Me._Tb_CallCenter_Controls.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' Same pattern as above: the getter returns the set built in the constructor, and the setter
	''' only replaces its contents.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Clientes_Agenda", Storage:="_Tb_Clientes_Agendas", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_Clientes_Agendas() As EntitySet(Of Tb_Clientes_Agenda)
		Get
			Return Me._Tb_Clientes_Agendas
		End Get
		Set
			Me._Tb_Clientes_Agendas.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Clientes_Comentario", Storage:="_Tb_Clientes_Comentarios", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_Clientes_Comentarios() As EntitySet(Of Tb_Clientes_Comentario)
		Get
			Return Me._Tb_Clientes_Comentarios
		End Get
		Set
			Me._Tb_Clientes_Comentarios.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' Delivery addresses are joined on clienteID. Adding one to this set runs
	''' attach_Tb_Clientes_Enderecos_Entregas, which links the child back to this row.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Clientes_Enderecos_Entrega", Storage:="_Tb_Clientes_Enderecos_Entregas", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_Clientes_Enderecos_Entregas() As EntitySet(Of Tb_Clientes_Enderecos_Entrega)
		Get
			Return Me._Tb_Clientes_Enderecos_Entregas
		End Get
		Set
			Me._Tb_Clientes_Enderecos_Entregas.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Clientes_Log", Storage:="_Tb_Clientes_Logs", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_Clientes_Logs() As EntitySet(Of Tb_Clientes_Log)
		Get
			Return Me._Tb_Clientes_Logs
		End Get
		Set
			Me._Tb_Clientes_Logs.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Cms_TagCloud_Cliente", Storage:="_Tb_Cms_TagCloud_Clientes", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_Cms_TagCloud_Clientes() As EntitySet(Of Tb_Cms_TagCloud_Cliente)
		Get
			Return Me._Tb_Cms_TagCloud_Clientes
		End Get
		Set
			Me._Tb_Cms_TagCloud_Clientes.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Cms_Vote", Storage:="_Tb_Cms_Votes", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_Cms_Votes() As EntitySet(Of Tb_Cms_Vote)
		Get
			Return Me._Tb_Cms_Votes
		End Get
		Set
			Me._Tb_Cms_Votes.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Mailer_Niver", Storage:="_Tb_Mailer_Nivers", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_Mailer_Nivers() As EntitySet(Of Tb_Mailer_Niver)
		Get
			Return Me._Tb_Mailer_Nivers
		End Get
		Set
			Me._Tb_Mailer_Nivers.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' The only child association that joins on a differently named column. This row's clienteID
	''' matches newsClienteID in the log table.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Newsletters_Send_Log", Storage:="_Tb_Newsletters_Send_Logs", ThisKey:="clienteID", OtherKey:="newsClienteID")>  _
	Public Property Tb_Newsletters_Send_Logs() As EntitySet(Of Tb_Newsletters_Send_Log)
		Get
			Return Me._Tb_Newsletters_Send_Logs
		End Get
		Set
			Me._Tb_Newsletters_Send_Logs.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Noticias_TagCloud_Cliente", Storage:="_Tb_Noticias_TagCloud_Clientes", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_Noticias_TagCloud_Clientes() As EntitySet(Of Tb_Noticias_TagCloud_Cliente)
		Get
			Return Me._Tb_Noticias_TagCloud_Clientes
		End Get
		Set
			Me._Tb_Noticias_TagCloud_Clientes.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Noticias_Vote", Storage:="_Tb_Noticias_Votes", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_Noticias_Votes() As EntitySet(Of Tb_Noticias_Vote)
		Get
			Return Me._Tb_Noticias_Votes
		End Get
		Set
			Me._Tb_Noticias_Votes.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' On an entity attached to a DataContext with deferred loading, the first enumeration of this
	''' set queries the matching rows. Adding or removing items goes through the attach and detach
	''' callbacks.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Pedido", Storage:="_Tb_Pedidos", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_Pedidos() As EntitySet(Of Tb_Pedido)
		Get
			Return Me._Tb_Pedidos
		End Get
		Set
			Me._Tb_Pedidos.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Produtos_Comentario", Storage:="_Tb_Produtos_Comentarios", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_Produtos_Comentarios() As EntitySet(Of Tb_Produtos_Comentario)
		Get
			Return Me._Tb_Produtos_Comentarios
		End Get
		Set
			Me._Tb_Produtos_Comentarios.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' The last child collection. Its setter, like the others, keeps the instance and replaces only
	''' the contents.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Produtos_TagCloud_Cliente", Storage:="_Tb_Produtos_TagCloud_Clientes", ThisKey:="clienteID", OtherKey:="clienteID")>  _
	Public Property Tb_Produtos_TagCloud_Clientes() As EntitySet(Of Tb_Produtos_TagCloud_Cliente)
		Get
			Return Me._Tb_Produtos_TagCloud_Clientes
		End Get
		Set
			Me._Tb_Produtos_TagCloud_Clientes.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' IsForeignKey marks this side as the child of the link. clienteAnuncioID here points at
	''' anuncioID in Tb_Anuncios_Midia.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Anuncios_Midia_Tb_Cliente", Storage:="_Tb_Anuncios_Midia", ThisKey:="clienteAnuncioID", OtherKey:="anuncioID", IsForeignKey:=true, DeleteRule:="SET DEFAULT")>  _
	Public Property Tb_Anuncios_Midia() As Tb_Anuncios_Midia
		Get
			Return Me._Tb_Anuncios_Midia.Entity
		End Get
		Set
			' Capture the current parent before anything changes, so it can be unlinked below.
			Dim previousValue As Tb_Anuncios_Midia = Me._Tb_Anuncios_Midia.Entity
			' Runs when the parent really changes, or on the first assignment even if the value
			' equals the current empty one. Assigning Nothing to a never-loaded reference
			' therefore still marks it as assigned and switches on the guard in clienteAnuncioID.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Anuncios_Midia.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' The reference is cleared before this row is removed from the old parent's
				' Tb_Clientes. A call that comes back into this setter from that collection then
				' finds no previous parent and Nothing as the value, and stops at the test above.
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Anuncios_Midia.Entity = Nothing
					previousValue.Tb_Clientes.Remove(Me)
				End If
				' Storing the new reference before Add means a call back from the new parent's
				' collection sees the same entity already set and returns without repeating the
				' work.
				Me._Tb_Anuncios_Midia.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Clientes.Add(Me)
					' The backing field is written directly because the clienteAnuncioID setter
					' would throw now that the reference holds a value. Only PropertyChanged for
					' Tb_Anuncios_Midia is raised, not for clienteAnuncioID.
					Me._clienteAnuncioID = value.anuncioID
				Else
					' With no parent, CType(Nothing, Integer) yields 0. For example, a row linked
					' to anuncio 12 and then set to Nothing leaves that parent's Tb_Clientes and
					' is saved with clienteAnuncioID 0.
					Me._clienteAnuncioID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Anuncios_Midia")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Parent profile link, built the same way as Tb_Anuncios_Midia: clientePerfilID here matches
	''' clientePerfilID in Tb_Clientes_Perfi.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Clientes_Perfi_Tb_Cliente", Storage:="_Tb_Clientes_Perfi", ThisKey:="clientePerfilID", OtherKey:="clientePerfilID", IsForeignKey:=true, DeleteRule:="SET DEFAULT")>  _
	Public Property Tb_Clientes_Perfi() As Tb_Clientes_Perfi
		Get
			Return Me._Tb_Clientes_Perfi.Entity
		End Get
		Set
			Dim previousValue As Tb_Clientes_Perfi = Me._Tb_Clientes_Perfi.Entity
			' Same test as the other parent setters: a real change, or the very first assignment
			' of this reference.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Clientes_Perfi.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' The old profile loses this row only after the reference is cleared, so any
				' re-entrant call finds nothing left to undo.
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Clientes_Perfi.Entity = Nothing
					previousValue.Tb_Clientes.Remove(Me)
				End If
				Me._Tb_Clientes_Perfi.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Clientes.Add(Me)
					' For example, assigning a profile whose clientePerfilID is 3 adds this row to
					' that profile's Tb_Clientes and sets _clientePerfilID to 3, bypassing the
					' guarded property.
					Me._clientePerfilID = value.clientePerfilID
				Else
					Me._clientePerfilID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Clientes_Perfi")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Parent link keyed on profissaoID on both sides. Once set or loaded, it locks the profissaoID
	''' property against direct edits.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Clientes_Profissoe_Tb_Cliente", Storage:="_Tb_Clientes_Profissoe", ThisKey:="profissaoID", OtherKey:="profissaoID", IsForeignKey:=true, DeleteRule:="SET DEFAULT")>  _
	Public Property Tb_Clientes_Profissoe() As Tb_Clientes_Profissoe
		Get
			Return Me._Tb_Clientes_Profissoe.Entity
		End Get
		Set
			Dim previousValue As Tb_Clientes_Profissoe = Me._Tb_Clientes_Profissoe.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Clientes_Profissoe.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Clientes_Profissoe.Entity = Nothing
					previousValue.Tb_Clientes.Remove(Me)
				End If
				' The reference is stored before the Add call so a call back from the new parent's
				' collection stops early.
				Me._Tb_Clientes_Profissoe.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Clientes.Add(Me)
					Me._profissaoID = value.profissaoID
				Else
					' Clearing the link writes 0 into the NOT NULL profissaoID field.
					Me._profissaoID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Clientes_Profissoe")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Country link keyed on text: clienteEndPais matches countryCode in Tb_Country. Unlike the
	''' other parent links, its attribute declares no DeleteRule.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Country_Tb_Cliente", Storage:="_Tb_Country", ThisKey:="clienteEndPais", OtherKey:="countryCode", IsForeignKey:=true)>  _
	Public Property Tb_Country() As Tb_Country
		Get
			Return Me._Tb_Country.Entity
		End Get
		Set
			Dim previousValue As Tb_Country = Me._Tb_Country.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Country.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Country.Entity = Nothing
					previousValue.Tb_Clientes.Remove(Me)
				End If
				Me._Tb_Country.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Clientes.Add(Me)
					' The three-character code is copied straight from the assigned country,
					' replacing whatever clienteEndPais held before.
					Me._clienteEndPais = value.countryCode
				Else
					' Clearing the country sets the code to Nothing, which the nullable Char(3)
					' column stores as NULL. The integer keys fall back to 0 instead, because
					' their columns are NOT NULL.
					Me._clienteEndPais = CType(Nothing,String)
				End If
				Me.SendPropertyChanged("Tb_Country")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Partner link: clienteParceiroID here matches parceiroID in Tb_Parceiro.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Parceiro_Tb_Cliente", Storage:="_Tb_Parceiro", ThisKey:="clienteParceiroID", OtherKey:="parceiroID", IsForeignKey:=true, DeleteRule:="SET DEFAULT")>  _
	Public Property Tb_Parceiro() As Tb_Parceiro
		Get
			Return Me._Tb_Parceiro.Entity
		End Get
		Set
			Dim previousValue As Tb_Parceiro = Me._Tb_Parceiro.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Parceiro.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' Unlink from the previous partner first, clearing the reference before Remove,
				' for the same re-entrancy reason as the other parent setters.
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Parceiro.Entity = Nothing
					previousValue.Tb_Clientes.Remove(Me)
				End If
				Me._Tb_Parceiro.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Clientes.Add(Me)
					' For example, assigning a partner whose parceiroID is 7 moves this row into
					' that partner's Tb_Clientes and writes 7 to _clienteParceiroID. Listeners are
					' told only that Tb_Parceiro changed.
					Me._clienteParceiroID = value.parceiroID
				Else
					Me._clienteParceiroID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Parceiro")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Overridable, so a subclass can intercept change notifications. Every scalar and parent
	''' setter calls it before writing, and every attach and detach callback calls it before
	''' touching the child.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		' PropertyChangingEvent is the implicit delegate field behind the event; it stays Nothing
		' while no one subscribes, and then nothing is raised.
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, Tb_Cliente.emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Builds fresh arguments carrying the property name on each call, unlike the shared nameless
	''' arguments used for the changing notification.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Callback for Tb_CallCenter_Controls.Add. It announces a pending change on this entity, then
	''' points the added child's Tb_Cliente at this row so the child's side of the link names this
	''' object.
	''' </summary>
	Private Sub attach_Tb_CallCenter_Controls(ByVal entity As Tb_CallCenter_Control)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	''' <summary>
	''' Callback for Tb_CallCenter_Controls.Remove. It announces a change and clears the child's
	''' Tb_Cliente; whatever that does to the child's key column is decided by the child's own
	''' setter.
	''' </summary>
	Private Sub detach_Tb_CallCenter_Controls(ByVal entity As Tb_CallCenter_Control)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	''' <summary>
	''' Add callback for agenda rows, raising the change notice before linking the child to this
	''' row.
	''' </summary>
	Private Sub attach_Tb_Clientes_Agendas(ByVal entity As Tb_Clientes_Agenda)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	''' <summary>
	''' Remove callback for agenda rows; the child ends up with no Tb_Cliente reference.
	''' </summary>
	Private Sub detach_Tb_Clientes_Agendas(ByVal entity As Tb_Clientes_Agenda)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	Private Sub attach_Tb_Clientes_Comentarios(ByVal entity As Tb_Clientes_Comentario)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	Private Sub detach_Tb_Clientes_Comentarios(ByVal entity As Tb_Clientes_Comentario)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	''' <summary>
	''' Add callback for delivery addresses, same two steps as the other attach handlers.
	''' </summary>
	Private Sub attach_Tb_Clientes_Enderecos_Entregas(ByVal entity As Tb_Clientes_Enderecos_Entrega)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	Private Sub detach_Tb_Clientes_Enderecos_Entregas(ByVal entity As Tb_Clientes_Enderecos_Entrega)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	''' <summary>
	''' Add callback for log rows. The order is kept: notify first, then set the child's reference.
	''' </summary>
	Private Sub attach_Tb_Clientes_Logs(ByVal entity As Tb_Clientes_Log)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	Private Sub detach_Tb_Clientes_Logs(ByVal entity As Tb_Clientes_Log)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	Private Sub attach_Tb_Cms_TagCloud_Clientes(ByVal entity As Tb_Cms_TagCloud_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	Private Sub detach_Tb_Cms_TagCloud_Clientes(ByVal entity As Tb_Cms_TagCloud_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	Private Sub attach_Tb_Cms_Votes(ByVal entity As Tb_Cms_Vote)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	Private Sub detach_Tb_Cms_Votes(ByVal entity As Tb_Cms_Vote)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	Private Sub attach_Tb_Mailer_Nivers(ByVal entity As Tb_Mailer_Niver)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	Private Sub detach_Tb_Mailer_Nivers(ByVal entity As Tb_Mailer_Niver)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	''' <summary>
	''' Add callback for newsletter send logs. The child's Tb_Cliente is the side of the link joined
	''' through newsClienteID.
	''' </summary>
	Private Sub attach_Tb_Newsletters_Send_Logs(ByVal entity As Tb_Newsletters_Send_Log)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	''' <summary>
	''' Remove callback for newsletter send logs; it clears the child's reference to this row.
	''' </summary>
	Private Sub detach_Tb_Newsletters_Send_Logs(ByVal entity As Tb_Newsletters_Send_Log)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	Private Sub attach_Tb_Noticias_TagCloud_Clientes(ByVal entity As Tb_Noticias_TagCloud_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	Private Sub detach_Tb_Noticias_TagCloud_Clientes(ByVal entity As Tb_Noticias_TagCloud_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	Private Sub attach_Tb_Noticias_Votes(ByVal entity As Tb_Noticias_Vote)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	Private Sub detach_Tb_Noticias_Votes(ByVal entity As Tb_Noticias_Vote)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	''' <summary>
	''' Add callback for Tb_Pedido rows, so anything added to Tb_Pedidos reports this row as its
	''' Tb_Cliente.
	''' </summary>
	Private Sub attach_Tb_Pedidos(ByVal entity As Tb_Pedido)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	''' <summary>
	''' Remove callback for Tb_Pedido rows. After it runs, the removed row no longer references this
	''' entity.
	''' </summary>
	Private Sub detach_Tb_Pedidos(ByVal entity As Tb_Pedido)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	Private Sub attach_Tb_Produtos_Comentarios(ByVal entity As Tb_Produtos_Comentario)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	Private Sub detach_Tb_Produtos_Comentarios(ByVal entity As Tb_Produtos_Comentario)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
	
	''' <summary>
	''' Add callback for product tag-cloud rows, following the same notify-then-link order.
	''' </summary>
	Private Sub attach_Tb_Produtos_TagCloud_Clientes(ByVal entity As Tb_Produtos_TagCloud_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Me
	End Sub
	
	''' <summary>
	''' Remove callback for product tag-cloud rows, the last of the detach handlers; it leaves the
	''' child with no Tb_Cliente.
	''' </summary>
	Private Sub detach_Tb_Produtos_TagCloud_Clientes(ByVal entity As Tb_Produtos_TagCloud_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Cliente = Nothing
	End Sub
End Class
