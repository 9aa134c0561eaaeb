' Maps one row of dbo.Tb_Clientes_Change_Log to an object for LINQ to SQL, with one property per
' column, each backed by a private field. Every setter compares the incoming value with the stored
' one and, only when they differ, raises PropertyChanging, assigns the field, then raises
' PropertyChanged with the property's name. A DataContext listens to these events to learn which
' entities changed and need an UPDATE on SubmitChanges. The database generates two columns, the
' identity key and the rowversion, and writes them back into the object. Optimistic concurrency
' relies on the rowversion alone, because every other column is marked UpdateCheck.Never.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


''' <summary>
''' The Table attribute sets the schema-qualified name that LINQ to SQL places in the SQL it
''' generates. Without it, the mapping would fall back to the class name with no schema.
''' </summary>
<Table(Name:="dbo.Tb_Clientes_Change_Log")> _
Public Class Tb_Clientes_Change_Log
	Implements INotifyPropertyChanging, INotifyPropertyChanged

	''' <summary>
	''' A single shared instance with an empty property name is reused by every entity and every
	''' setter, so raising PropertyChanging allocates nothing. The change tracker only needs to know
	''' that the object is about to change, not which member.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

	''' <summary>
	''' Holds 0 on a new instance until an insert is submitted and the identity value is read back
	''' into it.
	''' </summary>
	Private _clienteChangeLogID As Integer

	''' <summary>
	''' In the Nullable fields, Nothing stands for SQL NULL. In the String fields, Nothing likewise
	''' maps to NULL, while an empty string is stored as an empty value and is not NULL.
	''' </summary>
	Private _clienteID As System.Nullable(Of Integer)

	Private _clienteEmail As String

	Private _clientePswd As String

	Private _clienteTipoPessoa As System.Nullable(Of Char)

	Private _clienteNome As String

	Private _clienteApelido As String

	Private _clienteNomeFantasia As String

	Private _clienteContato As String

	Private _clienteCpfCnpj As String

	Private _clienteRgIE As String

	Private _clienteSexo As System.Nullable(Of Char)

	Private _clienteNascimento As System.Nullable(Of Date)

	Private _clienteEndTipo As System.Nullable(Of Char)

	Private _clienteEndRua As String

	Private _clienteEndNumero As String

	Private _clienteEndCompl As String

	Private _clienteEndBairro As String

	Private _clienteEndCidade As String

	Private _clienteEndUF As String

	Private _clienteEndPais As String

	Private _clienteEndCEP As String

	Private _clienteEndCEPvalido As System.Nullable(Of Boolean)

	Private _clienteFoneRes As String

	Private _clienteFoneCel As String

	Private _clienteFoneCom As String

	Private _clienteSessionID As String

	Private _clienteTextoApoio As String

	Private _clienteInfoAdicional As String

	Private _clienteDataCad As System.Nullable(Of Date)

	Private _clienteDataAlt As System.Nullable(Of Date)

	Private _clienteDataAcesso As System.Nullable(Of Date)

	Private _clienteBloqueado As System.Nullable(Of Boolean)

	Private _clienteMotivoBloqueio As String

	Private _clienteAnuncioID As System.Nullable(Of Integer)

	Private _profissaoID As System.Nullable(Of Integer)

	Private _clientePerfilID As System.Nullable(Of Integer)

	Private _clienteParceiroID As System.Nullable(Of Integer)

	Private _clienteOrigemCad As System.Nullable(Of Integer)

	Private _clienteAgLembrar As System.Nullable(Of Boolean)

	Private _clienteAgLembrarDias As System.Nullable(Of Integer)

	Private _clienteEnviarNews As System.Nullable(Of Boolean)

	Private _clienteEnviarSms As System.Nullable(Of Boolean)

	Private _clienteTipoTributacao As System.Nullable(Of Boolean)

	Private _clienteFoto As String

	Private _clienteIP As String

	Private _empresarioClienteCod As String

	''' <summary>
	''' A plain Integer cannot hold Nothing, matching its NOT NULL column. A new instance holds 0
	''' and inserts 0 unless a caller sets it first.
	''' </summary>
	Private _voa_version As Integer

	''' <summary>
	''' Receives the rowversion bytes from the database. It stays Nothing on an object that has
	''' never been inserted or loaded.
	''' </summary>
	Private _verCol As System.Data.Linq.Binary

	''' <summary>
	''' Sets no defaults, so every field starts as Nothing or 0 until a caller or a query fills it.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub

	''' <summary>
	''' IsDbGenerated keeps this value out of the INSERT column list. AutoSync.OnInsert makes LINQ
	''' to SQL read the new identity back after the insert, so the property changes from 0 to the
	''' database value during SubmitChanges. IsPrimaryKey is what lets the DataContext track
	''' identity and build the WHERE clause for updates and deletes.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteChangeLogID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteChangeLogID() As Integer
		Get
			Return Me._clienteChangeLogID
		End Get
		Set
			' Writing the value already held raises no events, so assigning 5 over 5 leaves the
			' entity unmarked as modified.
			If ((Me._clienteChangeLogID = value)  _
						= false) Then
				' PropertyChanging must fire before the field is overwritten, so a tracker can
				' copy the original state first. Reversing these steps would hand it the new value
				' as the original and lose the change.
				Me.SendPropertyChanging
				Me._clienteChangeLogID = value
				Me.SendPropertyChanged("clienteChangeLogID")
			End If
		End Set
	End Property

	''' <summary>
	''' With UpdateCheck.Never, this column's old value is never added to the WHERE clause of an
	''' UPDATE. A concurrent edit to it alone therefore does not cause a conflict, and only verCol
	''' is checked.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteID() As System.Nullable(Of Integer)
		Get
			Return Me._clienteID
		End Get
		Set
			' Nullable Equals treats two Nothing values as equal. Changing Nothing to 7 compares
			' unequal and raises both events. Setting Nothing again over Nothing does neither.
			If (Me._clienteID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteID = value
				Me.SendPropertyChanged("clienteID")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEmail", DbType:="NVarChar(100)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEmail() As String
		Get
			Return Me._clienteEmail
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side and compares ordinally with
			' case. Changing "a@x" to "A@x" therefore counts as a change, and so does changing
			' Nothing to "".
			If (String.Equals(Me._clienteEmail, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEmail = value
				Me.SendPropertyChanged("clienteEmail")
			End If
		End Set
	End Property

	''' <summary>
	''' Nothing here checks the length against the VarChar(300) declared for the column. The setter
	''' stores any string it is given, however long.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clientePswd", DbType:="VarChar(300)", UpdateCheck:=UpdateCheck.Never)>  _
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
	''' Char(1) maps to a single nullable Char. Nothing means NULL, and the setter accepts any
	''' character without checking it against a set of codes.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteTipoPessoa", DbType:="Char(1)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteTipoPessoa() As System.Nullable(Of Char)
		Get
			Return Me._clienteTipoPessoa
		End Get
		Set
			If (Me._clienteTipoPessoa.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteTipoPessoa = value
				Me.SendPropertyChanged("clienteTipoPessoa")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteNome", DbType:="NVarChar(100)", UpdateCheck:=UpdateCheck.Never)>  _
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
	''' VarChar is non-Unicode, unlike the NVarChar columns around it. Characters the column's code
	''' page cannot represent may be replaced when saved, and the value then read back differs from
	''' the one set.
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

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteSexo", DbType:="Char(1)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteSexo() As System.Nullable(Of Char)
		Get
			Return Me._clienteSexo
		End Get
		Set
			If (Me._clienteSexo.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteSexo = value
				Me.SendPropertyChanged("clienteSexo")
			End If
		End Set
	End Property

	''' <summary>
	''' SmallDateTime holds dates from 1900-01-01 to 2079-06-06, rounded to the minute. A Date
	''' outside that range fails when submitted. 10:15:40 is stored as 10:16, and because AutoSync
	''' is not set, the object keeps 10:15:40 until it is reloaded.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteNascimento", DbType:="SmallDateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteNascimento() As System.Nullable(Of Date)
		Get
			Return Me._clienteNascimento
		End Get
		Set
			If (Me._clienteNascimento.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteNascimento = value
				Me.SendPropertyChanged("clienteNascimento")
			End If
		End Set
	End Property

	''' <summary>
	''' This is the same Char(1) and Nullable(Of Char) pattern as clienteTipoPessoa. Any single
	''' character, or Nothing, is accepted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndTipo", DbType:="Char(1)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndTipo() As System.Nullable(Of Char)
		Get
			Return Me._clienteEndTipo
		End Get
		Set
			If (Me._clienteEndTipo.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEndTipo = value
				Me.SendPropertyChanged("clienteEndTipo")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndRua", DbType:="NVarChar(110)", UpdateCheck:=UpdateCheck.Never)>  _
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

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndNumero", DbType:="VarChar(11)", UpdateCheck:=UpdateCheck.Never)>  _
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

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndCidade", DbType:="NVarChar(72)", UpdateCheck:=UpdateCheck.Never)>  _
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

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndUF", DbType:="NVarChar(30)", UpdateCheck:=UpdateCheck.Never)>  _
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
	''' Char(3) is fixed length, so SQL Server pads shorter values with spaces. "BR" is saved and
	''' later read back as "BR ". Setting "BR" again on the loaded object then compares unequal and
	''' marks it modified.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndPais", DbType:="Char(3)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndPais() As String
		Get
			Return Me._clienteEndPais
		End Get
		Set
			If (String.Equals(Me._clienteEndPais, value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEndPais = value
				Me.SendPropertyChanged("clienteEndPais")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndCEP", DbType:="VarChar(15)", UpdateCheck:=UpdateCheck.Never)>  _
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
	''' Bit maps to a nullable Boolean, so the column can be True, False or NULL. Nothing here
	''' derives it from clienteEndCEP.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndCEPvalido", DbType:="Bit", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEndCEPvalido() As System.Nullable(Of Boolean)
		Get
			Return Me._clienteEndCEPvalido
		End Get
		Set
			If (Me._clienteEndCEPvalido.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEndCEPvalido = value
				Me.SendPropertyChanged("clienteEndCEPvalido")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteFoneRes", DbType:="VarChar(25)", UpdateCheck:=UpdateCheck.Never)>  _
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

	''' <summary>
	''' NVarChar keeps Unicode text, but as with the other string columns, the 30-character limit is
	''' not enforced in the setter.
	''' </summary>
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

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteDataCad", DbType:="SmallDateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteDataCad() As System.Nullable(Of Date)
		Get
			Return Me._clienteDataCad
		End Get
		Set
			' Nullable(Of Date) Equals compares both HasValue and the exact ticks. Two times that
			' round to the same SmallDateTime minute still count as different here and raise both
			' events.
			If (Me._clienteDataCad.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteDataCad = value
				Me.SendPropertyChanged("clienteDataCad")
			End If
		End Set
	End Property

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

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteDataAcesso", DbType:="SmallDateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteDataAcesso() As System.Nullable(Of Date)
		Get
			Return Me._clienteDataAcesso
		End Get
		Set
			If (Me._clienteDataAcesso.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteDataAcesso = value
				Me.SendPropertyChanged("clienteDataAcesso")
			End If
		End Set
	End Property

	''' <summary>
	''' This flag and clienteMotivoBloqueio are independent columns. Nothing in this class requires
	''' a reason when the flag is True, or clears the reason when it is False.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteBloqueado", DbType:="Bit", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteBloqueado() As System.Nullable(Of Boolean)
		Get
			Return Me._clienteBloqueado
		End Get
		Set
			If (Me._clienteBloqueado.Equals(value) = false) Then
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
	''' These Int columns are stored as plain nullable numbers. This mapping declares no association
	''' to other tables, so nothing here checks that a referenced row exists.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteAnuncioID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteAnuncioID() As System.Nullable(Of Integer)
		Get
			Return Me._clienteAnuncioID
		End Get
		Set
			If (Me._clienteAnuncioID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteAnuncioID = value
				Me.SendPropertyChanged("clienteAnuncioID")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_profissaoID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property profissaoID() As System.Nullable(Of Integer)
		Get
			Return Me._profissaoID
		End Get
		Set
			If (Me._profissaoID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._profissaoID = value
				Me.SendPropertyChanged("profissaoID")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clientePerfilID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clientePerfilID() As System.Nullable(Of Integer)
		Get
			Return Me._clientePerfilID
		End Get
		Set
			If (Me._clientePerfilID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clientePerfilID = value
				Me.SendPropertyChanged("clientePerfilID")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteParceiroID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteParceiroID() As System.Nullable(Of Integer)
		Get
			Return Me._clienteParceiroID
		End Get
		Set
			If (Me._clienteParceiroID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteParceiroID = value
				Me.SendPropertyChanged("clienteParceiroID")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteOrigemCad", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteOrigemCad() As System.Nullable(Of Integer)
		Get
			Return Me._clienteOrigemCad
		End Get
		Set
			If (Me._clienteOrigemCad.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteOrigemCad = value
				Me.SendPropertyChanged("clienteOrigemCad")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteAgLembrar", DbType:="Bit", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteAgLembrar() As System.Nullable(Of Boolean)
		Get
			Return Me._clienteAgLembrar
		End Get
		Set
			If (Me._clienteAgLembrar.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteAgLembrar = value
				Me.SendPropertyChanged("clienteAgLembrar")
			End If
		End Set
	End Property

	''' <summary>
	''' No range is enforced, so the setter accepts zero or negative day counts, as well as a count
	''' while clienteAgLembrar is False or Nothing.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteAgLembrarDias", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteAgLembrarDias() As System.Nullable(Of Integer)
		Get
			Return Me._clienteAgLembrarDias
		End Get
		Set
			If (Me._clienteAgLembrarDias.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteAgLembrarDias = value
				Me.SendPropertyChanged("clienteAgLembrarDias")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEnviarNews", DbType:="Bit", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEnviarNews() As System.Nullable(Of Boolean)
		Get
			Return Me._clienteEnviarNews
		End Get
		Set
			If (Me._clienteEnviarNews.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEnviarNews = value
				Me.SendPropertyChanged("clienteEnviarNews")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEnviarSms", DbType:="Bit", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteEnviarSms() As System.Nullable(Of Boolean)
		Get
			Return Me._clienteEnviarSms
		End Get
		Set
			If (Me._clienteEnviarSms.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteEnviarSms = value
				Me.SendPropertyChanged("clienteEnviarSms")
			End If
		End Set
	End Property

	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteTipoTributacao", DbType:="Bit", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteTipoTributacao() As System.Nullable(Of Boolean)
		Get
			Return Me._clienteTipoTributacao
		End Get
		Set
			If (Me._clienteTipoTributacao.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._clienteTipoTributacao = value
				Me.SendPropertyChanged("clienteTipoTributacao")
			End If
		End Set
	End Property

	''' <summary>
	''' This is a VarChar(50) like the other short codes. The setter stores whatever text it
	''' receives without checking its format.
	''' </summary>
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

	''' <summary>
	''' The 20-character VarChar limit is declared for the database but is not checked by the
	''' setter.
	''' </summary>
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

	''' <summary>
	''' This value is neither generated by the database nor marked IsVersion, so LINQ to SQL uses it
	''' for nothing beyond ordinary storage. Its value changes only when a caller sets it, and it is
	''' never refreshed after a submit.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property voa_version() As Integer
		Get
			Return Me._voa_version
		End Get
		Set
			' Plain Integer equality applies here, since the type cannot hold Nothing. Setting 0
			' on a new instance raises no events.
			If ((Me._voa_version = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property

	''' <summary>
	''' IsVersion makes LINQ to SQL add this column's current value to the WHERE clause of each
	''' UPDATE and DELETE. If another writer changed the row, no row matches and SubmitChanges
	''' reports a concurrency conflict. AutoSync.Always reloads the new rowversion after every
	''' insert and update, so the next submit compares against the latest value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Shared Object.Equals handles Nothing on either side before calling Binary's own
			' Equals, which compares contents, not references. Reassigning an equal byte sequence
			' raises no events.
			If (System.Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property

	''' <summary>
	''' The DataContext subscribes to this event on attached entities to learn that an object is
	''' about to change. It fires with an empty property name.
	''' </summary>
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

	''' <summary>
	''' Binding code and other listeners receive the exact property name here. Renaming a property
	''' without changing its string literal in the setter would send notifications under a stale
	''' name.
	''' </summary>
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

	''' <summary>
	''' PropertyChangingEvent is the delegate field Visual Basic creates behind the event. It is
	''' Nothing when there are no subscribers, as on a detached object, and then nothing is raised.
	''' Being Overridable, a derived class can add work before or after each change.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub

	''' <summary>
	''' Unlike SendPropertyChanging, this allocates new arguments on every call, because each call
	''' carries the specific property name. With no subscribers, nothing is allocated or raised.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
