' Maps one row of the dbo.Tb_Pedidos_Pagamentos table to an object that LINQ to SQL can query,
' track and submit. Each column has a private field and a Column-attributed property, and two
' EntityRef-backed associations link the row to a Tb_Pedido and a Tb_Formas_Pagto. Every column
' setter runs the same steps in order: compare the new value with the stored one, raise
' PropertyChanging, write the field, then raise PropertyChanged with the property name. This order
' lets a DataContext tracking the object record the original value before it is overwritten. The
' two foreign key columns cannot be set directly once their association is loaded or assigned; the
' association setters keep the key, the parent's collection and the reference in step. Every
' column is marked UpdateCheck.Never, so optimistic concurrency rests on the rowversion column
' alone.
Option Explicit On
Option Infer Off


Imports System.Data.Linq.Mapping
Imports System.Data.Linq
Imports System.ComponentModel


#Region " Classe TbPedidosPagamento "


''' <summary>
''' The Table attribute binds the class to the table. Each Column attribute's Storage names the
''' private field that LINQ to SQL reads and writes directly when it materializes a row, so loading
''' from the database does not run these setters or raise their events.
''' </summary>
<Table(Name:="dbo.Tb_Pedidos_Pagamentos")> _
 Public Class Tb_Pedidos_Pagamento
	Implements INotifyPropertyChanging, INotifyPropertyChanged


#Region "Definicoes da classe"

	''' <summary>
	''' One shared instance with an empty property name is reused for every PropertyChanging event,
	''' so no allocation happens per change. Listeners learn only that the object is about to be
	''' modified, not which property.
	''' </summary>
	Private Shared emptyChangingEventArgs As New PropertyChangingEventArgs(String.Empty)

	''' <summary>
	''' Stays 0 on a new object until the database assigns the identity on insert and LINQ to SQL
	''' copies it back into this field.
	''' </summary>
	Private _pedidoPagtoID As Integer

	''' <summary>
	''' The pedidoID setter writes this field, and so does the Tb_Pedido association setter, which
	''' writes it directly; that is how the key and the reference are kept matching.
	''' </summary>
	Private _pedidoID As Long

	Private _pedidoPagtoDataCad As System.Nullable(Of Date)

	Private _pedidoPagtoFinalizado As System.Nullable(Of Boolean)

	''' <summary>
	''' Key of the related payment form. It is written both by the pagtoID setter and directly by
	''' the Tb_Formas_Pagto association setter.
	''' </summary>
	Private _pagtoID As Integer

	Private _pedidoPagtoParcelas As System.Nullable(Of Integer)

	Private _pedidoPagtoParcelaValor As System.Nullable(Of Decimal)

	Private _pedidoPagtoTaxaJuros As System.Nullable(Of Decimal)

	Private _pedidoPagtoOnline As System.Nullable(Of Boolean)

	''' <summary>
	''' This and the other String fields start as Nothing. Because the setters compare with
	''' String.Equals, changing Nothing to an empty string counts as a change, and the row is then
	''' written with an empty string instead of NULL.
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

	''' <summary>
	''' The nullable fields start without a value, which LINQ to SQL writes as NULL to the matching
	''' nullable column.
	''' </summary>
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

	''' <summary>
	''' The fields from here through _pedidoPagtoRC_MSGAVS are all strings mapped to VarChar or
	''' NVarChar columns of fixed width, from 2 to 200 characters. The class does no parsing,
	''' conversion or length checking on any of them.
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

	Private _pedidoPagtoDepositoBanco As System.Nullable(Of Integer)

	Private _pedidoPagtoDepositoIdentificado As System.Nullable(Of Integer)

	Private _pedidoPagtoContraEntrega As System.Nullable(Of Integer)

	Private _pedidoPagtoBoletoBanco As System.Nullable(Of Integer)

	Private _pedidoNumeroBoleto As System.Nullable(Of Integer)

	Private _pedidoPagtoBoletoVencimento As System.Nullable(Of Date)

	Private _pedidoPagtoBancoBrasilIdConv As System.Nullable(Of Integer)

	Private _pedidoPagtoBancoBrasilTipo As System.Nullable(Of Integer)

	Private _pedidoIPaddress As String

	Private _pedidoPagtoBoletoNumeroTitulo As String

	''' <summary>
	''' A plain NOT NULL integer that LINQ to SQL gives no version meaning. A new object carries 0
	''' unless the caller sets it.
	''' </summary>
	Private _voa_version As Integer

	''' <summary>
	''' Holds the database rowversion bytes. It is Nothing on a new object until the first insert
	''' returns the generated value.
	''' </summary>
	Private _verCol As System.Data.Linq.Binary

	''' <summary>
	''' Deferred reference to the payment form row. Its HasLoadedOrAssignedValue flag is what the
	''' pagtoID setter checks before it allows a direct key change.
	''' </summary>
	Private _Tb_Formas_Pagto As EntityRef(Of Tb_Formas_Pagto)

	''' <summary>
	''' Deferred reference to the parent order. The pedidoID setter checks its
	''' HasLoadedOrAssignedValue flag in the same way.
	''' </summary>
	Private _Tb_Pedido As EntityRef(Of Tb_Pedido)


#End Region

#Region "Construtor e propriedades"

	''' <summary>
	''' Starts both association references empty and unloaded. Until a DataContext attaches a loader
	''' or an association setter runs, HasLoadedOrAssignedValue stays False and both key properties
	''' can be set directly.
	''' </summary>
	Public Sub New()
		MyBase.New()
		Me._Tb_Formas_Pagto = New EntityRef(Of Tb_Formas_Pagto)
		Me._Tb_Pedido = New EntityRef(Of Tb_Pedido)
	End Sub

	''' <summary>
	''' IsDbGenerated with AutoSync.OnInsert means LINQ to SQL leaves this column out of the INSERT
	''' and refreshes the field from the generated identity afterwards. Changing it by hand on a
	''' tracked object changes a member that defines the object's identity, and LINQ to SQL refuses
	''' to submit that.
	''' </summary>
	<Column(Storage:="_pedidoPagtoID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoID() As Integer
		Get
			Return Me._pedidoPagtoID
		End Get
		Set(ByVal value As Integer)
			' Testing equality first means assigning the current value raises no events and does
			' not mark the object as modified; every setter below does the same.
			If ((Me._pedidoPagtoID = value) _
						= False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoID = value
				Me.SendPropertyChanged("pedidoPagtoID")
			End If
		End Set
	End Property

	''' <summary>
	''' BigInt maps to Long, so order keys beyond the Integer range still fit.
	''' </summary>
	<Column(Storage:="_pedidoID", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoID() As Long
		Get
			Return Me._pedidoID
		End Get
		Set(ByVal value As Long)
			If ((Me._pedidoID = value) _
						= False) Then
				' Once the parent reference is loaded or assigned, changing the raw key would
				' point it at a different row than the reference, so the setter throws instead. To
				' move this payment to another order, assign Tb_Pedido.
				If Me._Tb_Pedido.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging()
				Me._pedidoID = value
				Me.SendPropertyChanged("pedidoID")
			End If
		End Set
	End Property

	''' <summary>
	''' SmallDateTime keeps only whole minutes and covers a narrower range than Date. For example,
	''' 10:15:40 is stored as 10:16 and reads back that way after a reload.
	''' </summary>
	<Column(Storage:="_pedidoPagtoDataCad", DbType:="SmallDateTime", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoDataCad() As System.Nullable(Of Date)
		Get
			Return Me._pedidoPagtoDataCad
		End Get
		Set(ByVal value As System.Nullable(Of Date))
			' Nullable.Equals treats two missing values as equal and a missing value as different
			' from any date, so going from Nothing to a date, or back, raises both events.
			' DateTime equality compares ticks only, so the same instant with a different Kind is
			' not a change.
			If (Me._pedidoPagtoDataCad.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoDataCad = value
				Me.SendPropertyChanged("pedidoPagtoDataCad")
			End If
		End Set
	End Property

	''' <summary>
	''' A nullable Bit has three states, Nothing, True and False, and Nothing is saved as NULL
	''' rather than False.
	''' </summary>
	<Column(Storage:="_pedidoPagtoFinalizado", DbType:="Bit", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoFinalizado() As System.Nullable(Of Boolean)
		Get
			Return Me._pedidoPagtoFinalizado
		End Get
		Set(ByVal value As System.Nullable(Of Boolean))
			If (Me._pedidoPagtoFinalizado.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoFinalizado = value
				Me.SendPropertyChanged("pedidoPagtoFinalizado")
			End If
		End Set
	End Property

	''' <summary>
	''' The column is NOT NULL, so a new object that is never given a payment form is submitted with
	''' key 0.
	''' </summary>
	<Column(Storage:="_pagtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pagtoID() As Integer
		Get
			Return Me._pagtoID
		End Get
		Set(ByVal value As Integer)
			If ((Me._pagtoID = value) _
						= False) Then
				' Same guard as pedidoID: once the payment form reference is loaded or assigned,
				' the key can only change through Tb_Formas_Pagto.
				If Me._Tb_Formas_Pagto.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging()
				Me._pagtoID = value
				Me.SendPropertyChanged("pagtoID")
			End If
		End Set
	End Property

	''' <summary>
	''' Nothing here ties this count to pedidoPagtoParcelaValor or to any total; each is set on its
	''' own.
	''' </summary>
	<Column(Storage:="_pedidoPagtoParcelas", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoParcelas() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoParcelas
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._pedidoPagtoParcelas.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoParcelas = value
				Me.SendPropertyChanged("pedidoPagtoParcelas")
			End If
		End Set
	End Property

	''' <summary>
	''' Money keeps four decimal places, so a Decimal such as 12.34567 is stored as 12.3457 and
	''' reads back rounded.
	''' </summary>
	<Column(Storage:="_pedidoPagtoParcelaValor", DbType:="Money", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoParcelaValor() As System.Nullable(Of Decimal)
		Get
			Return Me._pedidoPagtoParcelaValor
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			' Decimal equality ignores trailing zeros, so assigning 10.00 over a stored 10.0 is
			' not a change and raises no events.
			If (Me._pedidoPagtoParcelaValor.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoParcelaValor = value
				Me.SendPropertyChanged("pedidoPagtoParcelaValor")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoTaxaJuros", DbType:="Money", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoTaxaJuros() As System.Nullable(Of Decimal)
		Get
			Return Me._pedidoPagtoTaxaJuros
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			' Stored as Money like the installment value, so the same four-place rounding applies
			' to this rate.
			If (Me._pedidoPagtoTaxaJuros.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoTaxaJuros = value
				Me.SendPropertyChanged("pedidoPagtoTaxaJuros")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOnline", DbType:="Bit", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnline() As System.Nullable(Of Boolean)
		Get
			Return Me._pedidoPagtoOnline
		End Get
		Set(ByVal value As System.Nullable(Of Boolean))
			' Same three-state comparison as pedidoPagtoFinalizado: Nothing to False is a change.
			If (Me._pedidoPagtoOnline.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnline = value
				Me.SendPropertyChanged("pedidoPagtoOnline")
			End If
		End Set
	End Property

	''' <summary>
	''' The setter accepts strings of any length. The ten-character limit of the column is not
	''' checked here; it only comes into play when the row is submitted.
	''' </summary>
	<Column(Storage:="_pedidoPagtoOnlineCodigoErro", DbType:="VarChar(10)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnlineCodigoErro() As String
		Get
			Return Me._pedidoPagtoOnlineCodigoErro
		End Get
		Set(ByVal value As String)
			' The shared String.Equals compares ordinally and case-sensitively and accepts Nothing
			' on either side, so "ABC" over "abc" is a change while Nothing over Nothing is not.
			If (String.Equals(Me._pedidoPagtoOnlineCodigoErro, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnlineCodigoErro = value
				Me.SendPropertyChanged("pedidoPagtoOnlineCodigoErro")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOnlineDescricaoErro", DbType:="VarChar(100)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnlineDescricaoErro() As String
		Get
			Return Me._pedidoPagtoOnlineDescricaoErro
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOnlineDescricaoErro, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnlineDescricaoErro = value
				Me.SendPropertyChanged("pedidoPagtoOnlineDescricaoErro")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOnlinePrice", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnlinePrice() As String
		Get
			Return Me._pedidoPagtoOnlinePrice
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOnlinePrice, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnlinePrice = value
				Me.SendPropertyChanged("pedidoPagtoOnlinePrice")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOnlineAuthent", DbType:="VarChar(10)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnlineAuthent() As String
		Get
			Return Me._pedidoPagtoOnlineAuthent
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOnlineAuthent, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnlineAuthent = value
				Me.SendPropertyChanged("pedidoPagtoOnlineAuthent")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOnlineCodigoAutorizacao", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnlineCodigoAutorizacao() As String
		Get
			Return Me._pedidoPagtoOnlineCodigoAutorizacao
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOnlineCodigoAutorizacao, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnlineCodigoAutorizacao = value
				Me.SendPropertyChanged("pedidoPagtoOnlineCodigoAutorizacao")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOnlineCapturaCodigo", DbType:="VarChar(10)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnlineCapturaCodigo() As String
		Get
			Return Me._pedidoPagtoOnlineCapturaCodigo
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOnlineCapturaCodigo, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnlineCapturaCodigo = value
				Me.SendPropertyChanged("pedidoPagtoOnlineCapturaCodigo")
			End If
		End Set
	End Property

	''' <summary>
	''' NVarChar holds Unicode text. The VarChar columns store characters in the column's code page,
	''' so text written to them may not round-trip unchanged, while this one will.
	''' </summary>
	<Column(Storage:="_pedidoPagtoOnlineCapturaDescricao", DbType:="NVarChar(150)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnlineCapturaDescricao() As String
		Get
			Return Me._pedidoPagtoOnlineCapturaDescricao
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOnlineCapturaDescricao, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnlineCapturaDescricao = value
				Me.SendPropertyChanged("pedidoPagtoOnlineCapturaDescricao")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOnlineCapturaCap", DbType:="NVarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnlineCapturaCap() As String
		Get
			Return Me._pedidoPagtoOnlineCapturaCap
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOnlineCapturaCap, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnlineCapturaCap = value
				Me.SendPropertyChanged("pedidoPagtoOnlineCapturaCap")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOnlineTipo", DbType:="NVarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnlineTipo() As String
		Get
			Return Me._pedidoPagtoOnlineTipo
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOnlineTipo, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnlineTipo = value
				Me.SendPropertyChanged("pedidoPagtoOnlineTipo")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOnlineVisaTID", DbType:="VarChar(30)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnlineVisaTID() As String
		Get
			Return Me._pedidoPagtoOnlineVisaTID
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOnlineVisaTID, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnlineVisaTID = value
				Me.SendPropertyChanged("pedidoPagtoOnlineVisaTID")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOnlineVisaBank", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnlineVisaBank() As String
		Get
			Return Me._pedidoPagtoOnlineVisaBank
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOnlineVisaBank, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnlineVisaBank = value
				Me.SendPropertyChanged("pedidoPagtoOnlineVisaBank")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOnlineVisaHash", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOnlineVisaHash() As String
		Get
			Return Me._pedidoPagtoOnlineVisaHash
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOnlineVisaHash, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOnlineVisaHash = value
				Me.SendPropertyChanged("pedidoPagtoOnlineVisaHash")
			End If
		End Set
	End Property

	''' <summary>
	''' This column and the six after it share VarChar(255) and the same setter logic; their
	''' contents are stored as given.
	''' </summary>
	<Column(Storage:="_pedidoPagtoOfflineCCH", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOfflineCCH() As String
		Get
			Return Me._pedidoPagtoOfflineCCH
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOfflineCCH, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOfflineCCH = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCH")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOfflineCCT", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOfflineCCT() As String
		Get
			Return Me._pedidoPagtoOfflineCCT
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOfflineCCT, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOfflineCCT = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCT")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOfflineCCD", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOfflineCCD() As String
		Get
			Return Me._pedidoPagtoOfflineCCD
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOfflineCCD, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOfflineCCD = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCD")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOfflineCCN", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOfflineCCN() As String
		Get
			Return Me._pedidoPagtoOfflineCCN
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOfflineCCN, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOfflineCCN = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCN")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOfflineCCS", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOfflineCCS() As String
		Get
			Return Me._pedidoPagtoOfflineCCS
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOfflineCCS, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOfflineCCS = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCS")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOfflineCCE", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOfflineCCE() As String
		Get
			Return Me._pedidoPagtoOfflineCCE
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOfflineCCE, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOfflineCCE = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCE")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoOfflineCCPF", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoOfflineCCPF() As String
		Get
			Return Me._pedidoPagtoOfflineCCPF
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoOfflineCCPF, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoOfflineCCPF = value
				Me.SendPropertyChanged("pedidoPagtoOfflineCCPF")
			End If
		End Set
	End Property

	''' <summary>
	''' The SPS-prefixed columns from here onward are independent string, number and date values;
	''' the class keeps no rule linking them to each other or to the online and offline columns.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSmerchantid", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSmerchantid() As String
		Get
			Return Me._pedidoPagtoSPSmerchantid
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoSPSmerchantid, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSmerchantid = value
				Me.SendPropertyChanged("pedidoPagtoSPSmerchantid")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoSPScod", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPScod() As String
		Get
			Return Me._pedidoPagtoSPScod
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoSPScod, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPScod = value
				Me.SendPropertyChanged("pedidoPagtoSPScod")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoSPScctype", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPScctype() As String
		Get
			Return Me._pedidoPagtoSPScctype
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoSPScctype, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPScctype = value
				Me.SendPropertyChanged("pedidoPagtoSPScctype")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoSPSccname", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSccname() As String
		Get
			Return Me._pedidoPagtoSPSccname
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoSPSccname, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSccname = value
				Me.SendPropertyChanged("pedidoPagtoSPSccname")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoSPSccemail", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSccemail() As String
		Get
			Return Me._pedidoPagtoSPSccemail
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoSPSccemail, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSccemail = value
				Me.SendPropertyChanged("pedidoPagtoSPSccemail")
			End If
		End Set
	End Property

	''' <summary>
	''' Kept separately from pedidoPagtoParcelas. No setter copies or compares one against the
	''' other.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSnumparc", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSnumparc() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoSPSnumparc
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._pedidoPagtoSPSnumparc.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSnumparc = value
				Me.SendPropertyChanged("pedidoPagtoSPSnumparc")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoSPSvalparc", DbType:="Money", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSvalparc() As System.Nullable(Of Decimal)
		Get
			Return Me._pedidoPagtoSPSvalparc
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			If (Me._pedidoPagtoSPSvalparc.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSvalparc = value
				Me.SendPropertyChanged("pedidoPagtoSPSvalparc")
			End If
		End Set
	End Property

	''' <summary>
	''' No setter checks this total against the installment count and value. For example, a count of
	''' 3 with an installment of 33.33 (99.99) alongside a total of 100.00 is accepted as is.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSvaltotal", DbType:="Money", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSvaltotal() As System.Nullable(Of Decimal)
		Get
			Return Me._pedidoPagtoSPSvaltotal
		End Get
		Set(ByVal value As System.Nullable(Of Decimal))
			If (Me._pedidoPagtoSPSvaltotal.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSvaltotal = value
				Me.SendPropertyChanged("pedidoPagtoSPSvaltotal")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoSPSprazo", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSprazo() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoSPSprazo
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._pedidoPagtoSPSprazo.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSprazo = value
				Me.SendPropertyChanged("pedidoPagtoSPSprazo")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoSPStipopagto", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPStipopagto() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoSPStipopagto
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._pedidoPagtoSPStipopagto.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPStipopagto = value
				Me.SendPropertyChanged("pedidoPagtoSPStipopagto")
			End If
		End Set
	End Property

	''' <summary>
	''' The widest SPS column; up to 300 characters are stored by the database, and the setter adds
	''' no check of its own.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSassinatura", DbType:="VarChar(300)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSassinatura() As String
		Get
			Return Me._pedidoPagtoSPSassinatura
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoSPSassinatura, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSassinatura = value
				Me.SendPropertyChanged("pedidoPagtoSPSassinatura")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoSPSmetodoPagto", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSmetodoPagto() As String
		Get
			Return Me._pedidoPagtoSPSmetodoPagto
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoSPSmetodoPagto, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSmetodoPagto = value
				Me.SendPropertyChanged("pedidoPagtoSPSmetodoPagto")
			End If
		End Set
	End Property

	''' <summary>
	''' A second SmallDateTime column, so purchase times are also kept to the minute.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSdatacompra", DbType:="SmallDateTime", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSdatacompra() As System.Nullable(Of Date)
		Get
			Return Me._pedidoPagtoSPSdatacompra
		End Get
		Set(ByVal value As System.Nullable(Of Date))
			If (Me._pedidoPagtoSPSdatacompra.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSdatacompra = value
				Me.SendPropertyChanged("pedidoPagtoSPSdatacompra")
			End If
		End Set
	End Property

	''' <summary>
	''' A nullable Int status. The class gives its values no meaning and accepts any integer or
	''' Nothing.
	''' </summary>
	<Column(Storage:="_pedidoPagtoSPSstatus", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSstatus() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoSPSstatus
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._pedidoPagtoSPSstatus.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSstatus = value
				Me.SendPropertyChanged("pedidoPagtoSPSstatus")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoSPSprotocoloFin", DbType:="VarChar(10)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSprotocoloFin() As String
		Get
			Return Me._pedidoPagtoSPSprotocoloFin
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoSPSprotocoloFin, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSprotocoloFin = value
				Me.SendPropertyChanged("pedidoPagtoSPSprotocoloFin")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoSPSboletoFin", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoSPSboletoFin() As String
		Get
			Return Me._pedidoPagtoSPSboletoFin
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoSPSboletoFin, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoSPSboletoFin = value
				Me.SendPropertyChanged("pedidoPagtoSPSboletoFin")
			End If
		End Set
	End Property

	''' <summary>
	''' Held as an eight-character string rather than a Date, so no date parsing or validation
	''' happens when it is set or loaded.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_DATA_TRAN", DbType:="VarChar(8)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_DATA_TRAN() As String
		Get
			Return Me._pedidoPagtoRC_DATA_TRAN
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_DATA_TRAN, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_DATA_TRAN = value
				Me.SendPropertyChanged("pedidoPagtoRC_DATA_TRAN")
			End If
		End Set
	End Property

	''' <summary>
	''' A sixteen-character VarChar; like the other RC-prefixed columns, it is stored and returned
	''' as plain text.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_NRCARTAO", DbType:="VarChar(16)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_NRCARTAO() As String
		Get
			Return Me._pedidoPagtoRC_NRCARTAO
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_NRCARTAO, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_NRCARTAO = value
				Me.SendPropertyChanged("pedidoPagtoRC_NRCARTAO")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoRC_ORIGEM_BIN", DbType:="VarChar(3)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_ORIGEM_BIN() As String
		Get
			Return Me._pedidoPagtoRC_ORIGEM_BIN
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_ORIGEM_BIN, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_ORIGEM_BIN = value
				Me.SendPropertyChanged("pedidoPagtoRC_ORIGEM_BIN")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoRC_NUMAUTOR", DbType:="VarChar(6)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_NUMAUTOR() As String
		Get
			Return Me._pedidoPagtoRC_NUMAUTOR
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_NUMAUTOR, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_NUMAUTOR = value
				Me.SendPropertyChanged("pedidoPagtoRC_NUMAUTOR")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoRC_NUMCV", DbType:="VarChar(9)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_NUMCV() As String
		Get
			Return Me._pedidoPagtoRC_NUMCV
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_NUMCV, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_NUMCV = value
				Me.SendPropertyChanged("pedidoPagtoRC_NUMCV")
			End If
		End Set
	End Property

	''' <summary>
	''' The longest of the short RC-prefixed columns, at 27 characters.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_NUMAUTENT", DbType:="VarChar(27)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_NUMAUTENT() As String
		Get
			Return Me._pedidoPagtoRC_NUMAUTENT
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_NUMAUTENT, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_NUMAUTENT = value
				Me.SendPropertyChanged("pedidoPagtoRC_NUMAUTENT")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoRC_NUMSQN", DbType:="VarChar(12)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_NUMSQN() As String
		Get
			Return Me._pedidoPagtoRC_NUMSQN
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_NUMSQN, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_NUMSQN = value
				Me.SendPropertyChanged("pedidoPagtoRC_NUMSQN")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoRC_PAX1", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_PAX1() As String
		Get
			Return Me._pedidoPagtoRC_PAX1
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_PAX1, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_PAX1 = value
				Me.SendPropertyChanged("pedidoPagtoRC_PAX1")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoRC_TRANSACAO", DbType:="VarChar(3)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_TRANSACAO() As String
		Get
			Return Me._pedidoPagtoRC_TRANSACAO
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_TRANSACAO, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_TRANSACAO = value
				Me.SendPropertyChanged("pedidoPagtoRC_TRANSACAO")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoRC_TRANSORIG", DbType:="VarChar(2)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_TRANSORIG() As String
		Get
			Return Me._pedidoPagtoRC_TRANSORIG
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_TRANSORIG, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_TRANSORIG = value
				Me.SendPropertyChanged("pedidoPagtoRC_TRANSORIG")
			End If
		End Set
	End Property

	''' <summary>
	''' A two-character string, unlike the Integer installment columns above, so "1" and "01" count
	''' as different values.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_PARCELAS", DbType:="VarChar(2)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_PARCELAS() As String
		Get
			Return Me._pedidoPagtoRC_PARCELAS
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_PARCELAS, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_PARCELAS = value
				Me.SendPropertyChanged("pedidoPagtoRC_PARCELAS")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoRC_DISTRIBUIDOR", DbType:="VarChar(9)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_DISTRIBUIDOR() As String
		Get
			Return Me._pedidoPagtoRC_DISTRIBUIDOR
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_DISTRIBUIDOR, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_DISTRIBUIDOR = value
				Me.SendPropertyChanged("pedidoPagtoRC_DISTRIBUIDOR")
			End If
		End Set
	End Property

	''' <summary>
	''' Kept as text rather than Money. The comparison is ordinal, so "0100" over "100" raises
	''' change events even though the amounts match.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_TOTAL", DbType:="VarChar(15)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_TOTAL() As String
		Get
			Return Me._pedidoPagtoRC_TOTAL
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_TOTAL, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_TOTAL = value
				Me.SendPropertyChanged("pedidoPagtoRC_TOTAL")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoRC_CODRET", DbType:="VarChar(3)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_CODRET() As String
		Get
			Return Me._pedidoPagtoRC_CODRET
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_CODRET, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_CODRET = value
				Me.SendPropertyChanged("pedidoPagtoRC_CODRET")
			End If
		End Set
	End Property

	''' <summary>
	''' NVarChar, unlike its neighbours, so message text in any script is stored as given.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_MSGRET", DbType:="NVarChar(200)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_MSGRET() As String
		Get
			Return Me._pedidoPagtoRC_MSGRET
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_MSGRET, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_MSGRET = value
				Me.SendPropertyChanged("pedidoPagtoRC_MSGRET")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoRC_DATA_EXPI", DbType:="VarChar(8)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_DATA_EXPI() As String
		Get
			Return Me._pedidoPagtoRC_DATA_EXPI
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_DATA_EXPI, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_DATA_EXPI = value
				Me.SendPropertyChanged("pedidoPagtoRC_DATA_EXPI")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoRC_RESPAVS", DbType:="VarChar(2)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_RESPAVS() As String
		Get
			Return Me._pedidoPagtoRC_RESPAVS
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_RESPAVS, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_RESPAVS = value
				Me.SendPropertyChanged("pedidoPagtoRC_RESPAVS")
			End If
		End Set
	End Property

	''' <summary>
	''' The last of the RC-prefixed text columns; its 200-character limit also applies only on
	''' submit.
	''' </summary>
	<Column(Storage:="_pedidoPagtoRC_MSGAVS", DbType:="VarChar(200)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoRC_MSGAVS() As String
		Get
			Return Me._pedidoPagtoRC_MSGAVS
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoRC_MSGAVS, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoRC_MSGAVS = value
				Me.SendPropertyChanged("pedidoPagtoRC_MSGAVS")
			End If
		End Set
	End Property

	''' <summary>
	''' The deposit, cash-on-delivery and bank-slip columns that follow are independent nullable Int
	''' values; setting one does not clear or check the others.
	''' </summary>
	<Column(Storage:="_pedidoPagtoDepositoBanco", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoDepositoBanco() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoDepositoBanco
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._pedidoPagtoDepositoBanco.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoDepositoBanco = value
				Me.SendPropertyChanged("pedidoPagtoDepositoBanco")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoDepositoIdentificado", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoDepositoIdentificado() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoDepositoIdentificado
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._pedidoPagtoDepositoIdentificado.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoDepositoIdentificado = value
				Me.SendPropertyChanged("pedidoPagtoDepositoIdentificado")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoContraEntrega", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoContraEntrega() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoContraEntrega
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._pedidoPagtoContraEntrega.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoContraEntrega = value
				Me.SendPropertyChanged("pedidoPagtoContraEntrega")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoBoletoBanco", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoBoletoBanco() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoBoletoBanco
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._pedidoPagtoBoletoBanco.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoBoletoBanco = value
				Me.SendPropertyChanged("pedidoPagtoBoletoBanco")
			End If
		End Set
	End Property

	''' <summary>
	''' Nothing in this class enforces uniqueness of this number across rows.
	''' </summary>
	<Column(Storage:="_pedidoNumeroBoleto", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoNumeroBoleto() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoNumeroBoleto
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._pedidoNumeroBoleto.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoNumeroBoleto = value
				Me.SendPropertyChanged("pedidoNumeroBoleto")
			End If
		End Set
	End Property

	''' <summary>
	''' SmallDateTime again, so a due date set with a time of day is rounded to the minute.
	''' </summary>
	<Column(Storage:="_pedidoPagtoBoletoVencimento", DbType:="SmallDateTime", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoBoletoVencimento() As System.Nullable(Of Date)
		Get
			Return Me._pedidoPagtoBoletoVencimento
		End Get
		Set(ByVal value As System.Nullable(Of Date))
			If (Me._pedidoPagtoBoletoVencimento.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoBoletoVencimento = value
				Me.SendPropertyChanged("pedidoPagtoBoletoVencimento")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoBancoBrasilIdConv", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoBancoBrasilIdConv() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoBancoBrasilIdConv
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._pedidoPagtoBancoBrasilIdConv.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoBancoBrasilIdConv = value
				Me.SendPropertyChanged("pedidoPagtoBancoBrasilIdConv")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoBancoBrasilTipo", DbType:="Int", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoBancoBrasilTipo() As System.Nullable(Of Integer)
		Get
			Return Me._pedidoPagtoBancoBrasilTipo
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			If (Me._pedidoPagtoBancoBrasilTipo.Equals(value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoBancoBrasilTipo = value
				Me.SendPropertyChanged("pedidoPagtoBancoBrasilTipo")
			End If
		End Set
	End Property

	''' <summary>
	''' Stored as a string of up to 50 characters; the class does not check its format.
	''' </summary>
	<Column(Storage:="_pedidoIPaddress", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoIPaddress() As String
		Get
			Return Me._pedidoIPaddress
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoIPaddress, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoIPaddress = value
				Me.SendPropertyChanged("pedidoIPaddress")
			End If
		End Set
	End Property

	<Column(Storage:="_pedidoPagtoBoletoNumeroTitulo", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoPagtoBoletoNumeroTitulo() As String
		Get
			Return Me._pedidoPagtoBoletoNumeroTitulo
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._pedidoPagtoBoletoNumeroTitulo, value) = False) Then
				Me.SendPropertyChanging()
				Me._pedidoPagtoBoletoNumeroTitulo = value
				Me.SendPropertyChanged("pedidoPagtoBoletoNumeroTitulo")
			End If
		End Set
	End Property

	''' <summary>
	''' Mapped like any other NOT NULL Int. Because the column is not marked IsVersion, LINQ to SQL
	''' does not increment it or use it in concurrency checks.
	''' </summary>
	<Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property voa_version() As Integer
		Get
			Return Me._voa_version
		End Get
		Set(ByVal value As Integer)
			If ((Me._voa_version = value) _
						= False) Then
				Me.SendPropertyChanging()
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property

	''' <summary>
	''' IsVersion makes LINQ to SQL put this value in the WHERE clause of every UPDATE and DELETE,
	''' and AutoSync.Always refreshes it after each insert and update. If another writer changed the
	''' row since it was read, no row matches and SubmitChanges raises a ChangeConflictException.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set(ByVal value As System.Data.Linq.Binary)
			' Binary equality compares byte contents, so a new Binary holding the same bytes is
			' not a change.
			If (Object.Equals(Me._verCol, value) = False) Then
				Me.SendPropertyChanging()
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property

	''' <summary>
	''' IsForeignKey marks this side as the one holding the key: this object's pagtoID must equal
	''' the pagtoID of the referenced Tb_Formas_Pagto.
	''' </summary>
	<Association(Name:="Tb_Formas_Pagto_Tb_Pedidos_Pagamento", Storage:="_Tb_Formas_Pagto", ThisKey:="pagtoID", OtherKey:="pagtoID", IsForeignKey:=True)> _
	Public Property Tb_Formas_Pagto() As Tb_Formas_Pagto
		Get
			' Reading Entity can trigger a deferred load through the DataContext the object was
			' loaded with; that load is what sets HasLoadedOrAssignedValue.
			Return Me._Tb_Formas_Pagto.Entity
		End Get
		Set(ByVal value As Tb_Formas_Pagto)
			' The second clause lets a first explicit Nothing through on a fresh object: previous
			' Nothing and value Nothing are equal, but HasLoadedOrAssignedValue is False, so the
			' setter still marks the reference assigned and sets pagtoID to 0.
			Dim previousValue As Tb_Formas_Pagto = Me._Tb_Formas_Pagto.Entity
			If ((Object.Equals(previousValue, value) = False) _
						OrElse (Me._Tb_Formas_Pagto.HasLoadedOrAssignedValue = False)) Then
				Me.SendPropertyChanging()
				If (Not (previousValue) Is Nothing) Then
					' Clearing the reference before calling Remove means that if Remove leads back
					' into this setter with Nothing, the guard sees an assigned Nothing that
					' equals the value and does nothing, so the calls do not loop.
					Me._Tb_Formas_Pagto.Entity = Nothing
					previousValue.Tb_Pedidos_Pagamentos.Remove(Me)
				End If
				Me._Tb_Formas_Pagto.Entity = value
				If (Not (value) Is Nothing) Then
					' Adds this payment to the new parent's collection, then copies the key
					' straight into the field. Going through pagtoID would throw here, because the
					' reference now counts as assigned.
					value.Tb_Pedidos_Pagamentos.Add(Me)
					Me._pagtoID = value.pagtoID
				Else
					' With no payment form the NOT NULL key falls back to 0. Only the
					' Tb_Formas_Pagto change is announced; no pagtoID event is raised.
					Me._pagtoID = 0
				End If
				Me.SendPropertyChanged("Tb_Formas_Pagto")
			End If
		End Set
	End Property

	''' <summary>
	''' DeleteOnNull means that setting Tb_Pedido to Nothing on a tracked object makes LINQ to SQL
	''' delete this row at SubmitChanges. DeleteRule only describes the cascading foreign key of the
	''' database schema.
	''' </summary>
	<Association(Name:="Tb_Pedido_Tb_Pedidos_Pagamento", Storage:="_Tb_Pedido", ThisKey:="pedidoID", OtherKey:="pedidoID", IsForeignKey:=True, DeleteRule:="CASCADE", DeleteOnNull:=True)> _
	Public Property Tb_Pedido() As Tb_Pedido
		Get
			' Reading Entity may load the order on demand through the DataContext, just like
			' Tb_Formas_Pagto.
			Return Me._Tb_Pedido.Entity
		End Get
		Set(ByVal value As Tb_Pedido)
			Dim previousValue As Tb_Pedido = Me._Tb_Pedido.Entity
			' Same guard as Tb_Formas_Pagto. For example, moving a payment from order 10 to order
			' 20 passes because the two objects differ, while assigning order 10 again is skipped.
			If ((Object.Equals(previousValue, value) = False) _
						OrElse (Me._Tb_Pedido.HasLoadedOrAssignedValue = False)) Then
				Me.SendPropertyChanging()
				' Detaching comes first. In the example above, the reference is cleared and the
				' payment is removed from order 10's collection before order 20 is attached.
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Pedido.Entity = Nothing
					previousValue.Tb_Pedidos_Pagamentos.Remove(Me)
				End If
				Me._Tb_Pedido.Entity = value
				If (Not (value) Is Nothing) Then
					' Joins order 20's collection and copies its key, so _pedidoID becomes 20
					' without going through the pedidoID setter's guard.
					value.Tb_Pedidos_Pagamentos.Add(Me)
					Me._pedidoID = value.pedidoID
				Else
					' The field becomes 0; for a tracked row, DeleteOnNull means the row is
					' deleted on submit instead of being saved with that key.
					Me._pedidoID = 0
				End If
				Me.SendPropertyChanged("Tb_Pedido")
			End If
		End Set
	End Property

	''' <summary>
	''' A DataContext subscribes to this event to copy the object's original values before its first
	''' modification.
	''' </summary>
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

	''' <summary>
	''' Raised after each change with the property's name, including the association names Tb_Pedido
	''' and Tb_Formas_Pagto.
	''' </summary>
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

	''' <summary>
	''' Overridable so a subclass can intercept. It checks the hidden PropertyChangingEvent field
	''' that Visual Basic generates for the event, and raises only when something is subscribed.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			' Must run before the field is written in every setter. If the order were reversed, a
			' tracking DataContext would take the new value as the original and could not detect
			' the change.
			RaiseEvent PropertyChanging(Me, Tb_Pedidos_Pagamento.emptyChangingEventArgs)
		End If
	End Sub

	''' <summary>
	''' Unlike SendPropertyChanging, this allocates new event args on each call so that listeners
	''' receive the specific property name.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub

#End Region

End Class

#End Region
