' Maps each row of the dbo.Tb_Pedidos_Pagamentos_Log table to one LINQ to SQL entity object, with
' one private field per column and a public property that its Column attribute ties to that field
' through Storage. Every setter follows the same path: compare the new value with the stored one,
' call SendPropertyChanging, write the field, then call SendPropertyChanged with the property's
' name, so a DataContext listening on PropertyChanging can mark the entity as modified before the
' first write lands. Each column is marked UpdateCheck.Never and verCol is flagged IsVersion, so
' conflict detection on update and delete compares the primary key and the row version rather than
' each column's original value. No property checks ranges, lengths or formats; those limits are
' met only when the database accepts the row.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

''' <summary>
''' The Table attribute binds the class to the named table, and only members that carry a Column
''' attribute take part in queries, inserts and updates through a DataContext, for example via
''' GetTable(Of Tb_Pedidos_Pagamentos_Log).
''' </summary>
<Table(Name:="dbo.Tb_Pedidos_Pagamentos_Log")> _
Public Class Tb_Pedidos_Pagamentos_Log
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' One shared instance with an empty property name is handed to every PropertyChanging
	''' listener, so no allocation happens per change; a listener cannot learn from it which
	''' property is about to change and must rely on PropertyChanged for the name.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Holds 0 on a new object until the database assigns the identity on insert.
	''' </summary>
	Private _id As Long
	
	''' <summary>
	''' A Date cannot be Nothing, so a new object starts at Date.MinValue; that is below the
	''' SmallDateTime lower bound of 1900-01-01, so this field must be given a value in range before
	''' the row is inserted.
	''' </summary>
	Private _pedidoLogDateDeleted As Date
	
	''' <summary>
	''' Like the other Nullable fields, starts as Nothing, which LINQ to SQL writes as NULL when the
	''' row is inserted.
	''' </summary>
	Private _pedidoID As System.Nullable(Of Long)
	
	Private _pagtoID As System.Nullable(Of Integer)
	
	Private _pedidoPagtoParcelas As System.Nullable(Of Integer)
	
	Private _pedidoPagtoParcelaValor As System.Nullable(Of Decimal)
	
	Private _pedidoPagtoTaxaJuros As System.Nullable(Of Decimal)
	
	Private _pedidoPagtoOnline As System.Nullable(Of Boolean)
	
	''' <summary>
	''' Like the other String fields, starts as Nothing, so an insert without a value writes NULL
	''' rather than an empty string.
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
	
	Private _pedidoPagtoOfflineCCH As String
	
	Private _pedidoPagtoOfflineCCT As String
	
	Private _pedidoPagtoOfflineCCD As String
	
	Private _pedidoPagtoOfflineCCN As String
	
	Private _pedidoPagtoOfflineCCS As String
	
	Private _pedidoPagtoOfflineCCE As String
	
	Private _pedidoPagtoOfflineCCPF As String
	
	Private _pedidoPagtoSPSmerchantid As String
	
	Private _pedidoPagtoSPScod As String
	
	Private _pedidoPagtoSPScctype As String
	
	Private _pedidoPagtoSPSccname As String
	
	Private _pedidoPagtoSPSccemail As String
	
	Private _pedidoPagtoSPSnumparc As System.Nullable(Of Integer)
	
	Private _pedidoPagtoSPSvalparc As System.Nullable(Of Decimal)
	
	Private _pedidoPagtoSPSvaltotal As System.Nullable(Of Decimal)
	
	Private _pedidoPagtoSPSprazo As System.Nullable(Of Integer)
	
	Private _pedidoPagtoSPStipopagto As System.Nullable(Of Integer)
	
	Private _pedidoPagtoSPSassinatura As String
	
	Private _pedidoPagtoSPSmetodoPagto As String
	
	Private _pedidoPagtoSPSdatacompra As System.Nullable(Of Date)
	
	Private _pedidoPagtoSPSstatus As System.Nullable(Of Integer)
	
	Private _pedidoPagtoSPSprotocoloFin As String
	
	Private _pedidoPagtoSPSboletoFin As String
	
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
	
	Private _pedidoPagtoDepositoBanco As System.Nullable(Of Integer)
	
	Private _pedidoPagtoDepositoIdentificado As System.Nullable(Of Integer)
	
	Private _pedidoPagtoContraEntrega As System.Nullable(Of Integer)
	
	Private _pedidoPagtoBoletoBanco As System.Nullable(Of Integer)
	
	Private _pedidoNumeroBoleto As System.Nullable(Of Integer)
	
	Private _pedidoPagtoBoletoVencimento As System.Nullable(Of Date)
	
	Private _pedidoPagtoBancoBrasilIdConv As System.Nullable(Of Integer)
	
	Private _pedidoPagtoBancoBrasilTipo As System.Nullable(Of Integer)
	
	Private _pedidoPagtoFinalizado As System.Nullable(Of Boolean)
	
	Private _pedidoPagtoDataCad As System.Nullable(Of Date)
	
	Private _pedidoIPaddress As String
	
	''' <summary>
	''' A plain Integer defaulting to 0; the column is NOT NULL, and since the field can never be
	''' Nothing, an unset value is inserted as 0 rather than rejected.
	''' </summary>
	Private _voa_version As Integer
	
	''' <summary>
	''' Holds the row version read from the database; it stays Nothing on a new object until the
	''' first insert reads it back.
	''' </summary>
	Private _verCol As System.Data.Linq.Binary
	
	''' <summary>
	''' Raised before a column value changes; a DataContext uses it to capture the entity's original
	''' state before the field is overwritten.
	''' </summary>
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	''' <summary>
	''' Raised after a column value changes, carrying the property name, for binding and any other
	''' listener.
	''' </summary>
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' No field is initialised here, so the defaults described on the fields are what an insert
	''' sees for any property left unset.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' The database generates this BigInt identity, so LINQ to SQL leaves it out of the INSERT and,
	''' through AutoSync.OnInsert, writes the new value back into _id afterwards. Because Storage
	''' names the field, that write-back and query materialisation bypass the setter and raise no
	''' events. As the primary key it identifies the object in the DataContext identity cache, and
	''' LINQ to SQL refuses to submit a change to it on an entity it already tracks.
	''' </summary>
	<Column(Storage:="_id", AutoSync:=AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property id() As Long
		Get
			Return Me._id
		End Get
		Set
			' Plain equality on a Long; assigning the value already held, such as 0 on a new
			' object, fires no events and leaves the entity unmarked.
			If ((Me._id = value)  _
						= false) Then
				' Must come before the assignment so a change tracker can still see the old value.
				Me.SendPropertyChanging
				Me._id = value
				Me.SendPropertyChanged("id")
			End If
		End Set
	End Property
	
	''' <summary>
	''' SmallDateTime keeps minutes only, so a value set to 14:35:29 is stored as 14:35 and 14:35:31
	''' as 14:36; the object keeps the seconds until the row is read again, because this column is
	''' not AutoSync.
	''' </summary>
	<Column(Storage:="_pedidoLogDateDeleted", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoLogDateDeleted() As Date
		Get
			Return Me._pedidoLogDateDeleted
		End Get
		Set
			' Date equality compares ticks only, so two values that differ just in DateTimeKind
			' count as equal and raise no events.
			If ((Me._pedidoLogDateDeleted = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._pedidoLogDateDeleted = value
				Me.SendPropertyChanged("pedidoLogDateDeleted")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable BigInt, so Nothing maps to NULL; no relationship is declared on it here, so LINQ to
	''' SQL does not load or check any related row through this value.
	''' </summary>
	<Column(Storage:="_pedidoID", DbType:="BigInt", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoID() As System.Nullable(Of Long)
		Get
			Return Me._pedidoID
		End Get
		Set
			' Nullable(Of Long).Equals treats Nothing and Nothing as equal and a value against
			' Nothing as different; for example, stored 42 and new Nothing raises both events and
			' clears the field, which is then written as NULL.
			If (Me._pedidoID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoID = value
				Me.SendPropertyChanged("pedidoID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable Int column; the same Nothing-to-NULL mapping and Equals comparison apply as for
	''' pedidoID.
	''' </summary>
	<Column(Storage:="_pagtoID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pagtoID() As System.Nullable(Of Integer)
		Get
			Return Me._pagtoID
		End Get
		Set
			If (Me._pagtoID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pagtoID = value
				Me.SendPropertyChanged("pagtoID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Any Integer, including zero or negative, is accepted as is; only the Int range applies.
	''' </summary>
	<Column(Storage:="_pedidoPagtoParcelas", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoParcelas() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoParcelas
		End Get
		Set
			If (Me._pedidoPagtoParcelas.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoParcelas = value
				Me.SendPropertyChanged("pedidoPagtoParcelas")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The Money column keeps four decimal places and spans roughly plus or minus 922 trillion, so
	''' a Decimal with more places does not come back unchanged after the row is reloaded.
	''' </summary>
	<Column(Storage:="_pedidoPagtoParcelaValor", DbType:="Money", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoParcelaValor() As System.Nullable(Of Decimal)
		Get
			Return Me._pedidoPagtoParcelaValor
		End Get
		Set
			' Decimal equality ignores scale, so with 2.5 stored, assigning 2.50 raises no events
			' and the field keeps 2.5.
			If (Me._pedidoPagtoParcelaValor.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoParcelaValor = value
				Me.SendPropertyChanged("pedidoPagtoParcelaValor")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Same Money storage and scale-insensitive comparison as pedidoPagtoParcelaValor.
	''' </summary>
	<Column(Storage:="_pedidoPagtoTaxaJuros", DbType:="Money", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoTaxaJuros() As System.Nullable(Of Decimal)
		Get
			Return Me._pedidoPagtoTaxaJuros
		End Get
		Set
			If (Me._pedidoPagtoTaxaJuros.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoTaxaJuros = value
				Me.SendPropertyChanged("pedidoPagtoTaxaJuros")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable Boolean on a Bit column gives three states: True, False and Nothing, the last
	''' written as NULL.
	''' </summary>
	<Column(Storage:="_pedidoPagtoOnline", DbType:="Bit", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnline() As System.Nullable(Of Boolean)
		Get
			Return Me._pedidoPagtoOnline
		End Get
		Set
			' Equals distinguishes Nothing from False, so changing from Nothing to False counts as
			' a change and raises both events.
			If (Me._pedidoPagtoOnline.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnline = value
				Me.SendPropertyChanged("pedidoPagtoOnline")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(10) allows ten characters; the setter neither trims nor checks length, so a longer
	''' string is only refused when the database writes the row.
	''' </summary>
	<Column(Storage:="_pedidoPagtoOnlineCodigoErro", DbType:="VarChar(10)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnlineCodigoErro() As String
		Get
			Return Me._pedidoPagtoOnlineCodigoErro
		End Get
		Set
			' String.Equals is ordinal and case-sensitive and treats Nothing and empty as
			' different, so replacing Nothing with an empty string, or "abc" with "ABC", raises
			' both events.
			If (String.Equals(Me._pedidoPagtoOnlineCodigoErro, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnlineCodigoErro = value
				Me.SendPropertyChanged("pedidoPagtoOnlineCodigoErro")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(100) is a non-Unicode column, so characters outside the database code page may not
	''' survive storage even though the comparison here saw them as a change.
	''' </summary>
	<Column(Storage:="_pedidoPagtoOnlineDescricaoErro", DbType:="VarChar(100)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnlineDescricaoErro() As String
		Get
			Return Me._pedidoPagtoOnlineDescricaoErro
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOnlineDescricaoErro, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnlineDescricaoErro = value
				Me.SendPropertyChanged("pedidoPagtoOnlineDescricaoErro")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Kept as text in a VarChar(20) column; nothing here parses or validates it as a number.
	''' </summary>
	<Column(Storage:="_pedidoPagtoOnlinePrice", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnlinePrice() As String
		Get
			Return Me._pedidoPagtoOnlinePrice
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOnlinePrice, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnlinePrice = value
				Me.SendPropertyChanged("pedidoPagtoOnlinePrice")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoOnlineAuthent", DbType:="VarChar(10)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnlineAuthent() As String
		Get
			Return Me._pedidoPagtoOnlineAuthent
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOnlineAuthent, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnlineAuthent = value
				Me.SendPropertyChanged("pedidoPagtoOnlineAuthent")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoOnlineCodigoAutorizacao", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnlineCodigoAutorizacao() As String
		Get
			Return Me._pedidoPagtoOnlineCodigoAutorizacao
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOnlineCodigoAutorizacao, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnlineCodigoAutorizacao = value
				Me.SendPropertyChanged("pedidoPagtoOnlineCodigoAutorizacao")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoOnlineCapturaCodigo", DbType:="VarChar(10)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnlineCapturaCodigo() As String
		Get
			Return Me._pedidoPagtoOnlineCapturaCodigo
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOnlineCapturaCodigo, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnlineCapturaCodigo = value
				Me.SendPropertyChanged("pedidoPagtoOnlineCapturaCodigo")
			End If
		End Set
	End Property
	
	''' <summary>
	''' NVarChar(150) stores Unicode, unlike the VarChar columns above, so any character set here
	''' survives the round trip.
	''' </summary>
	<Column(Storage:="_pedidoPagtoOnlineCapturaDescricao", DbType:="NVarChar(150)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnlineCapturaDescricao() As String
		Get
			Return Me._pedidoPagtoOnlineCapturaDescricao
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOnlineCapturaDescricao, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnlineCapturaDescricao = value
				Me.SendPropertyChanged("pedidoPagtoOnlineCapturaDescricao")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoOnlineCapturaCap", DbType:="NVarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnlineCapturaCap() As String
		Get
			Return Me._pedidoPagtoOnlineCapturaCap
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOnlineCapturaCap, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnlineCapturaCap = value
				Me.SendPropertyChanged("pedidoPagtoOnlineCapturaCap")
			End If
		End Set
	End Property
	
	''' <summary>
	''' NVarChar(50): 50 Unicode characters at most, not checked in the setter.
	''' </summary>
	<Column(Storage:="_pedidoPagtoOnlineTipo", DbType:="NVarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnlineTipo() As String
		Get
			Return Me._pedidoPagtoOnlineTipo
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOnlineTipo, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnlineTipo = value
				Me.SendPropertyChanged("pedidoPagtoOnlineTipo")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(30); the same ordinal comparison and unchecked length as the other string columns.
	''' </summary>
	<Column(Storage:="_pedidoPagtoOnlineVisaTID", DbType:="VarChar(30)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnlineVisaTID() As String
		Get
			Return Me._pedidoPagtoOnlineVisaTID
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOnlineVisaTID, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnlineVisaTID = value
				Me.SendPropertyChanged("pedidoPagtoOnlineVisaTID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoOnlineVisaBank", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnlineVisaBank() As String
		Get
			Return Me._pedidoPagtoOnlineVisaBank
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOnlineVisaBank, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnlineVisaBank = value
				Me.SendPropertyChanged("pedidoPagtoOnlineVisaBank")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoOnlineVisaHash", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOnlineVisaHash() As String
		Get
			Return Me._pedidoPagtoOnlineVisaHash
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOnlineVisaHash, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOnlineVisaHash = value
				Me.SendPropertyChanged("pedidoPagtoOnlineVisaHash")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One of seven VarChar(255) columns in this group; a longer string passes the setter and is
	''' only refused by the database.
	''' </summary>
	<Column(Storage:="_pedidoPagtoOfflineCCH", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOfflineCCH() As String
		Get
			Return Me._pedidoPagtoOfflineCCH
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOfflineCCH, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOfflineCCH = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCH")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoOfflineCCT", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOfflineCCT() As String
		Get
			Return Me._pedidoPagtoOfflineCCT
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOfflineCCT, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOfflineCCT = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCT")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoOfflineCCD", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOfflineCCD() As String
		Get
			Return Me._pedidoPagtoOfflineCCD
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOfflineCCD, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOfflineCCD = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCD")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoOfflineCCN", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOfflineCCN() As String
		Get
			Return Me._pedidoPagtoOfflineCCN
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOfflineCCN, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOfflineCCN = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCN")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoOfflineCCS", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOfflineCCS() As String
		Get
			Return Me._pedidoPagtoOfflineCCS
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOfflineCCS, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOfflineCCS = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCS")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoOfflineCCE", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOfflineCCE() As String
		Get
			Return Me._pedidoPagtoOfflineCCE
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOfflineCCE, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOfflineCCE = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCE")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Last VarChar(255) column of the group; same unchecked length and ordinal comparison.
	''' </summary>
	<Column(Storage:="_pedidoPagtoOfflineCCPF", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoOfflineCCPF() As String
		Get
			Return Me._pedidoPagtoOfflineCCPF
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoOfflineCCPF, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoOfflineCCPF = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCPF")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Starts the VarChar(50) group; each setter in it compares ordinally and leaves length to the
	''' database.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSmerchantid", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSmerchantid() As String
		Get
			Return Me._pedidoPagtoSPSmerchantid
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoSPSmerchantid, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSmerchantid = value
				Me.SendPropertyChanged("pedidoPagtoSPSmerchantid")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoSPScod", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPScod() As String
		Get
			Return Me._pedidoPagtoSPScod
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoSPScod, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPScod = value
				Me.SendPropertyChanged("pedidoPagtoSPScod")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoSPScctype", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPScctype() As String
		Get
			Return Me._pedidoPagtoSPScctype
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoSPScctype, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPScctype = value
				Me.SendPropertyChanged("pedidoPagtoSPScctype")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoSPSccname", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSccname() As String
		Get
			Return Me._pedidoPagtoSPSccname
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoSPSccname, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSccname = value
				Me.SendPropertyChanged("pedidoPagtoSPSccname")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoSPSccemail", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSccemail() As String
		Get
			Return Me._pedidoPagtoSPSccemail
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoSPSccemail, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSccemail = value
				Me.SendPropertyChanged("pedidoPagtoSPSccemail")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable Int, so Nothing, 0 and any other Integer are three distinct states to the
	''' comparison.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSnumparc", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSnumparc() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoSPSnumparc
		End Get
		Set
			If (Me._pedidoPagtoSPSnumparc.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSnumparc = value
				Me.SendPropertyChanged("pedidoPagtoSPSnumparc")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Money column with four-decimal storage and scale-insensitive comparison, as in
	''' pedidoPagtoParcelaValor.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSvalparc", DbType:="Money", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSvalparc() As System.Nullable(Of Decimal)
		Get
			Return Me._pedidoPagtoSPSvalparc
		End Get
		Set
			If (Me._pedidoPagtoSPSvalparc.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSvalparc = value
				Me.SendPropertyChanged("pedidoPagtoSPSvalparc")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Kept separately from pedidoPagtoSPSvalparc and pedidoPagtoSPSnumparc; nothing here derives
	''' one from the others or checks that they agree.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSvaltotal", DbType:="Money", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSvaltotal() As System.Nullable(Of Decimal)
		Get
			Return Me._pedidoPagtoSPSvaltotal
		End Get
		Set
			If (Me._pedidoPagtoSPSvaltotal.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSvaltotal = value
				Me.SendPropertyChanged("pedidoPagtoSPSvaltotal")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable Int with no range check; negative or zero values pass unchanged.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSprazo", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSprazo() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoSPSprazo
		End Get
		Set
			If (Me._pedidoPagtoSPSprazo.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSprazo = value
				Me.SendPropertyChanged("pedidoPagtoSPSprazo")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoSPStipopagto", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPStipopagto() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoSPStipopagto
		End Get
		Set
			If (Me._pedidoPagtoSPStipopagto.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPStipopagto = value
				Me.SendPropertyChanged("pedidoPagtoSPStipopagto")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The widest VarChar in the class at 300 characters; still not checked before the database
	''' write.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSassinatura", DbType:="VarChar(300)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSassinatura() As String
		Get
			Return Me._pedidoPagtoSPSassinatura
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoSPSassinatura, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSassinatura = value
				Me.SendPropertyChanged("pedidoPagtoSPSassinatura")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoSPSmetodoPagto", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSmetodoPagto() As String
		Get
			Return Me._pedidoPagtoSPSmetodoPagto
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoSPSmetodoPagto, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSmetodoPagto = value
				Me.SendPropertyChanged("pedidoPagtoSPSmetodoPagto")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable SmallDateTime: Nothing writes NULL, and any set value must lie between 1900-01-01
	''' and 2079-06-06 and is rounded to the minute when stored.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSdatacompra", DbType:="SmallDateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSdatacompra() As System.Nullable(Of Date)
		Get
			Return Me._pedidoPagtoSPSdatacompra
		End Get
		Set
			' Nullable(Of Date).Equals compares ticks, so a value that differs only in seconds
			' still counts as a change here even though storage may round both to the same minute.
			If (Me._pedidoPagtoSPSdatacompra.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSdatacompra = value
				Me.SendPropertyChanged("pedidoPagtoSPSdatacompra")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable Int; the class attaches no meaning or allowed set to the numbers stored here.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSstatus", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSstatus() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoSPSstatus
		End Get
		Set
			If (Me._pedidoPagtoSPSstatus.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSstatus = value
				Me.SendPropertyChanged("pedidoPagtoSPSstatus")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(10); same ordinal comparison and unchecked length as the other string columns.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSprotocoloFin", DbType:="VarChar(10)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSprotocoloFin() As String
		Get
			Return Me._pedidoPagtoSPSprotocoloFin
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoSPSprotocoloFin, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSprotocoloFin = value
				Me.SendPropertyChanged("pedidoPagtoSPSprotocoloFin")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoSPSboletoFin", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoSPSboletoFin() As String
		Get
			Return Me._pedidoPagtoSPSboletoFin
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoSPSboletoFin, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoSPSboletoFin = value
				Me.SendPropertyChanged("pedidoPagtoSPSboletoFin")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Held as an eight-character string, not a Date, so no date parsing or range check happens
	''' here or in the database type.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_DATA_TRAN", DbType:="VarChar(8)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_DATA_TRAN() As String
		Get
			Return Me._pedidoPagtoRC_DATA_TRAN
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_DATA_TRAN, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_DATA_TRAN = value
				Me.SendPropertyChanged("pedidoPagtoRC_DATA_TRAN")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(16) caps this column at 16 characters; longer input is refused by the database
	''' rather than here.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_NRCARTAO", DbType:="VarChar(16)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_NRCARTAO() As String
		Get
			Return Me._pedidoPagtoRC_NRCARTAO
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_NRCARTAO, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_NRCARTAO = value
				Me.SendPropertyChanged("pedidoPagtoRC_NRCARTAO")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(3); three characters at most.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_ORIGEM_BIN", DbType:="VarChar(3)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_ORIGEM_BIN() As String
		Get
			Return Me._pedidoPagtoRC_ORIGEM_BIN
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_ORIGEM_BIN, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_ORIGEM_BIN = value
				Me.SendPropertyChanged("pedidoPagtoRC_ORIGEM_BIN")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoRC_NUMAUTOR", DbType:="VarChar(6)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_NUMAUTOR() As String
		Get
			Return Me._pedidoPagtoRC_NUMAUTOR
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_NUMAUTOR, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_NUMAUTOR = value
				Me.SendPropertyChanged("pedidoPagtoRC_NUMAUTOR")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Each RC column in this run has its own small VarChar length, from 2 to 27; the class
	''' enforces none of them.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_NUMCV", DbType:="VarChar(9)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_NUMCV() As String
		Get
			Return Me._pedidoPagtoRC_NUMCV
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_NUMCV, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_NUMCV = value
				Me.SendPropertyChanged("pedidoPagtoRC_NUMCV")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(27), the longest of the short RC columns.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_NUMAUTENT", DbType:="VarChar(27)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_NUMAUTENT() As String
		Get
			Return Me._pedidoPagtoRC_NUMAUTENT
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_NUMAUTENT, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_NUMAUTENT = value
				Me.SendPropertyChanged("pedidoPagtoRC_NUMAUTENT")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoRC_NUMSQN", DbType:="VarChar(12)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_NUMSQN() As String
		Get
			Return Me._pedidoPagtoRC_NUMSQN
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_NUMSQN, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_NUMSQN = value
				Me.SendPropertyChanged("pedidoPagtoRC_NUMSQN")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(50); wider than the neighbouring RC columns.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_PAX1", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_PAX1() As String
		Get
			Return Me._pedidoPagtoRC_PAX1
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_PAX1, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_PAX1 = value
				Me.SendPropertyChanged("pedidoPagtoRC_PAX1")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoRC_TRANSACAO", DbType:="VarChar(3)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_TRANSACAO() As String
		Get
			Return Me._pedidoPagtoRC_TRANSACAO
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_TRANSACAO, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_TRANSACAO = value
				Me.SendPropertyChanged("pedidoPagtoRC_TRANSACAO")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoRC_TRANSORIG", DbType:="VarChar(2)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_TRANSORIG() As String
		Get
			Return Me._pedidoPagtoRC_TRANSORIG
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_TRANSORIG, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_TRANSORIG = value
				Me.SendPropertyChanged("pedidoPagtoRC_TRANSORIG")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoRC_PARCELAS", DbType:="VarChar(2)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_PARCELAS() As String
		Get
			Return Me._pedidoPagtoRC_PARCELAS
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_PARCELAS, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_PARCELAS = value
				Me.SendPropertyChanged("pedidoPagtoRC_PARCELAS")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoRC_DISTRIBUIDOR", DbType:="VarChar(9)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_DISTRIBUIDOR() As String
		Get
			Return Me._pedidoPagtoRC_DISTRIBUIDOR
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_DISTRIBUIDOR, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_DISTRIBUIDOR = value
				Me.SendPropertyChanged("pedidoPagtoRC_DISTRIBUIDOR")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Stored as text of up to 15 characters, not as Money, so no numeric rounding or range applies
	''' and comparison is by exact characters.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_TOTAL", DbType:="VarChar(15)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_TOTAL() As String
		Get
			Return Me._pedidoPagtoRC_TOTAL
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_TOTAL, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_TOTAL = value
				Me.SendPropertyChanged("pedidoPagtoRC_TOTAL")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoRC_CODRET", DbType:="VarChar(3)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_CODRET() As String
		Get
			Return Me._pedidoPagtoRC_CODRET
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_CODRET, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_CODRET = value
				Me.SendPropertyChanged("pedidoPagtoRC_CODRET")
			End If
		End Set
	End Property
	
	''' <summary>
	''' NVarChar(200) keeps Unicode text, while pedidoPagtoRC_MSGAVS below is VarChar(200) and does
	''' not.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_MSGRET", DbType:="NVarChar(200)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_MSGRET() As String
		Get
			Return Me._pedidoPagtoRC_MSGRET
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_MSGRET, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_MSGRET = value
				Me.SendPropertyChanged("pedidoPagtoRC_MSGRET")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Another eight-character text column; no date handling is applied to it.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_DATA_EXPI", DbType:="VarChar(8)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_DATA_EXPI() As String
		Get
			Return Me._pedidoPagtoRC_DATA_EXPI
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_DATA_EXPI, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_DATA_EXPI = value
				Me.SendPropertyChanged("pedidoPagtoRC_DATA_EXPI")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(2); two characters at most.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_RESPAVS", DbType:="VarChar(2)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_RESPAVS() As String
		Get
			Return Me._pedidoPagtoRC_RESPAVS
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_RESPAVS, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_RESPAVS = value
				Me.SendPropertyChanged("pedidoPagtoRC_RESPAVS")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoRC_MSGAVS", DbType:="VarChar(200)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoRC_MSGAVS() As String
		Get
			Return Me._pedidoPagtoRC_MSGAVS
		End Get
		Set
			If (String.Equals(Me._pedidoPagtoRC_MSGAVS, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoRC_MSGAVS = value
				Me.SendPropertyChanged("pedidoPagtoRC_MSGAVS")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable Int; Nothing and 0 are distinct and both pass the setter.
	''' </summary>
	<Column(Storage:="_pedidoPagtoDepositoBanco", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoDepositoBanco() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoDepositoBanco
		End Get
		Set
			If (Me._pedidoPagtoDepositoBanco.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoDepositoBanco = value
				Me.SendPropertyChanged("pedidoPagtoDepositoBanco")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoDepositoIdentificado", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoDepositoIdentificado() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoDepositoIdentificado
		End Get
		Set
			If (Me._pedidoPagtoDepositoIdentificado.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoDepositoIdentificado = value
				Me.SendPropertyChanged("pedidoPagtoDepositoIdentificado")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoContraEntrega", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoContraEntrega() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoContraEntrega
		End Get
		Set
			If (Me._pedidoPagtoContraEntrega.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoContraEntrega = value
				Me.SendPropertyChanged("pedidoPagtoContraEntrega")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoBoletoBanco", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoBoletoBanco() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoBoletoBanco
		End Get
		Set
			If (Me._pedidoPagtoBoletoBanco.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoBoletoBanco = value
				Me.SendPropertyChanged("pedidoPagtoBoletoBanco")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable Int, so any number beyond the Int range cannot be held here at all.
	''' </summary>
	<Column(Storage:="_pedidoNumeroBoleto", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoNumeroBoleto() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoNumeroBoleto
		End Get
		Set
			If (Me._pedidoNumeroBoleto.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoNumeroBoleto = value
				Me.SendPropertyChanged("pedidoNumeroBoleto")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable SmallDateTime with the same range and minute rounding as pedidoPagtoSPSdatacompra.
	''' </summary>
	<Column(Storage:="_pedidoPagtoBoletoVencimento", DbType:="SmallDateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoBoletoVencimento() As System.Nullable(Of Date)
		Get
			Return Me._pedidoPagtoBoletoVencimento
		End Get
		Set
			If (Me._pedidoPagtoBoletoVencimento.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoBoletoVencimento = value
				Me.SendPropertyChanged("pedidoPagtoBoletoVencimento")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoBancoBrasilIdConv", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoBancoBrasilIdConv() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoBancoBrasilIdConv
		End Get
		Set
			If (Me._pedidoPagtoBancoBrasilIdConv.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoBancoBrasilIdConv = value
				Me.SendPropertyChanged("pedidoPagtoBancoBrasilIdConv")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoPagtoBancoBrasilTipo", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoBancoBrasilTipo() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoBancoBrasilTipo
		End Get
		Set
			If (Me._pedidoPagtoBancoBrasilTipo.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoBancoBrasilTipo = value
				Me.SendPropertyChanged("pedidoPagtoBancoBrasilTipo")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable Bit: True, False or Nothing, each distinct to the comparison.
	''' </summary>
	<Column(Storage:="_pedidoPagtoFinalizado", DbType:="Bit", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoFinalizado() As System.Nullable(Of Boolean)
		Get
			Return Me._pedidoPagtoFinalizado
		End Get
		Set
			If (Me._pedidoPagtoFinalizado.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoFinalizado = value
				Me.SendPropertyChanged("pedidoPagtoFinalizado")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nullable SmallDateTime; nothing fills it automatically, so it stays NULL unless set before
	''' insert.
	''' </summary>
	<Column(Storage:="_pedidoPagtoDataCad", DbType:="SmallDateTime", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoPagtoDataCad() As System.Nullable(Of Date)
		Get
			Return Me._pedidoPagtoDataCad
		End Get
		Set
			If (Me._pedidoPagtoDataCad.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoPagtoDataCad = value
				Me.SendPropertyChanged("pedidoPagtoDataCad")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(50) text; no address format is checked here.
	''' </summary>
	<Column(Storage:="_pedidoIPaddress", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoIPaddress() As String
		Get
			Return Me._pedidoIPaddress
		End Get
		Set
			If (String.Equals(Me._pedidoIPaddress, value) = false) Then
				Me.SendPropertyChanging
				Me._pedidoIPaddress = value
				Me.SendPropertyChanged("pedidoIPaddress")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Int NOT NULL with no IsVersion or IsDbGenerated flag, so LINQ to SQL treats it as an
	''' ordinary column that it neither increments nor uses for conflict detection.
	''' </summary>
	<Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property voa_version() As Integer
		Get
			Return Me._voa_version
		End Get
		Set
			' Plain Integer equality; assigning the current value raises no events.
			If ((Me._voa_version = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property
	
	''' <summary>
	''' IsVersion makes this rowversion the concurrency token: LINQ to SQL leaves it out of INSERT
	''' and UPDATE, adds its current value to the WHERE clause of UPDATE and DELETE, and through
	''' AutoSync.Always reads the new value back after both insert and update. If another write has
	''' changed the row since it was read, no row matches and SubmitChanges raises
	''' ChangeConflictException.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Object.Equals returns True when both are Nothing and otherwise defers to the Binary
			' instance's own Equals, so two Binary objects with the same bytes compare equal.
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Protected Overridable so a subclass can extend it; an override that stops raising
	''' PropertyChanging leaves a DataContext unable to see changes made through the setters.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging() 
		' PropertyChangingEvent is the hidden delegate field Visual Basic creates for the event;
		' it is Nothing when no handler is attached, and then nothing is raised.
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			' Reuses the shared empty-name args, so the only information passed is which object is
			' about to change.
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
		
	End Sub
	
	''' <summary>
	''' Called by every setter after the field is written; like SendPropertyChanging, an override
	''' should keep raising the event.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String) 
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			' A new args object is created per call because each carries the specific property
			' name.
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
		
	End Sub
	
End Class
