' Maps one row of dbo.Tb_Pedidos_Itens to an object that LINQ to SQL can query, track and save,
' with each column held in a private field behind a property. Every setter follows the same order:
' it skips unchanged values, raises PropertyChanging, stores the value, then raises
' PropertyChanged with the property name. That order lets a DataContext record original values
' before the first edit. The order and packaging links live in EntityRef fields and are kept in
' step with the pedidoID and embalagemID key fields, so a key can be set directly only while its
' link is unassigned. Conflict detection on update rests on the rowversion column alone.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Table(Name:="dbo.Tb_Pedidos_Itens")> _
Public Class Tb_Pedidos_Iten
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' One shared args instance with an empty property name is reused for every PropertyChanging
	''' raise, so no allocation happens per edit. Listeners learn that the object is about to
	''' change, not which property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _itemID As Long
	
	Private _pedidoID As Long
	
	Private _produtoID As Integer
	
	Private _produtoSKU As String
	
	Private _itemDescricao As String
	
	Private _itemTipo As Integer
	
	Private _itemFileNameOrUrl As String
	
	Private _itemQuantidade As Integer
	
	Private _itemPrecoVenda As Decimal
	
	Private _itemDesconto As Decimal
	
	Private _itemPrecoFinal As System.Nullable(Of Decimal)
	
	Private _itemPrecoFinalDesconto As System.Nullable(Of Decimal)
	
	Private _itemPeso As Integer
	
	Private _itemDataPedido As Date
	
	Private _itemPedidoFinalizado As Boolean
	
	Private _itemBaixadoEstoque As Boolean
	
	Private _itemPedidoCancelado As Boolean
	
	Private _itemAlturaEmb As Integer
	
	Private _itemLarguraEmb As Integer
	
	Private _itemComprimentoEmb As Integer
	
	Private _itemVolumeCubado As System.Nullable(Of Long)
	
	Private _itemPesoCubadoAereo As System.Nullable(Of Long)
	
	Private _itemPesoCubadoTerrestre As System.Nullable(Of Long)
	
	Private _itemAlturaTotal As System.Nullable(Of Integer)
	
	Private _itemLarguraTotal As System.Nullable(Of Integer)
	
	Private _itemComprimentoTotal As System.Nullable(Of Integer)
	
	Private _itemPesoTotal As System.Nullable(Of Integer)
	
	Private _itemEstoqueAtual As Integer
	
	Private _itemGrupoDesconto As Integer
	
	Private _itemGift As Boolean
	
	Private _itemGiftMsg As String
	
	Private _embalagemID As Integer
	
	Private _itemCanBuyAlone As Boolean
	
	Private _itemDownloaded As Boolean
	
	Private _itemDownloadDate As Date
	
	Private _itemDownloadCounter As Integer
	
	Private _itemPrazoAssinatura As Integer
	
	Private _itemAssinaturaInicio As Date
	
	Private _itemAssinaturaFim As Date
	
	Private _itemIPI As Decimal
	
	Private _itemMarkup As Decimal
	
	Private _regraPagtoID As Integer
	
	Private _freteRegiaoID As Integer
	
	Private _produtoRegiaoID As Integer
	
	Private _descontoTipo As Integer
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	''' <summary>
	''' Holds the related packaging row. The embalagemID setter checks its HasLoadedOrAssignedValue,
	''' and apart from the constructor only the Tb_Embalagen setter writes to it.
	''' </summary>
	Private _Tb_Embalagen As EntityRef(Of Tb_Embalagen)
	
	''' <summary>
	''' Holds the parent order. Because its association has DeleteOnNull, clearing it marks this row
	''' for deletion on submit rather than for an update.
	''' </summary>
	Private _Tb_Pedido As EntityRef(Of Tb_Pedido)
	
	Public Sub New()
		MyBase.New
		' Both references start empty, so HasLoadedOrAssignedValue is False on a new object and
		' pedidoID and embalagemID can be set directly until a related entity is assigned.
		Me._Tb_Embalagen = New EntityRef(Of Tb_Embalagen)()
		Me._Tb_Pedido = New EntityRef(Of Tb_Pedido)()
	End Sub
	
	''' <summary>
	''' Identity primary key: a new object leaves it at 0, the database assigns the value on insert,
	''' and AutoSync.OnInsert copies it back into _itemID. Like every column here it has
	''' UpdateCheck.Never, so it adds nothing to conflict checks beyond identifying the row.
	''' </summary>
	<Column(Storage:="_itemID", AutoSync:=AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemID() As Long
		Get
			Return Me._itemID
		End Get
		Set
			' Events are raised only on a real change, so the change tracker does not mark the row
			' dirty for no-op assignments. Every setter in the class uses the same guard.
			If ((Me._itemID = value)  _
						= false) Then
				' Changing must fire before the field is written. A DataContext listening here
				' copies the original values at this point, and firing after the assignment would
				' record the new value as the original.
				Me.SendPropertyChanging
				Me._itemID = value
				Me.SendPropertyChanged("itemID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoID", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoID() As Long
		Get
			Return Me._pedidoID
		End Get
		Set
			If ((Me._pedidoID = value)  _
						= false) Then
				' Once a Tb_Pedido has been read or assigned, a different key would disagree with
				' the reference, so the change is refused. For example, on an item whose order was
				' read, setting pedidoID = 5 throws ForeignKeyReferenceAlreadyHasValueException;
				' assign a different Tb_Pedido instead.
				If Me._Tb_Pedido.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._pedidoID = value
				Me.SendPropertyChanged("pedidoID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoID() As Integer
		Get
			Return Me._produtoID
		End Get
		Set
			If ((Me._produtoID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoID = value
				Me.SendPropertyChanged("produtoID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoSKU() As String
		Get
			Return Me._produtoSKU
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side, so Nothing to Nothing
			' raises no events while Nothing to "x" does. The column is NOT NULL, so a Nothing
			' left here fails when the row is written.
			If (String.Equals(Me._produtoSKU, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoSKU = value
				Me.SendPropertyChanged("produtoSKU")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemDescricao", DbType:="NVarChar(512) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemDescricao() As String
		Get
			Return Me._itemDescricao
		End Get
		Set
			If (String.Equals(Me._itemDescricao, value) = false) Then
				Me.SendPropertyChanging
				Me._itemDescricao = value
				Me.SendPropertyChanged("itemDescricao")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemTipo", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemTipo() As Integer
		Get
			Return Me._itemTipo
		End Get
		Set
			If ((Me._itemTipo = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemTipo = value
				Me.SendPropertyChanged("itemTipo")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemFileNameOrUrl", DbType:="VarChar(512) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemFileNameOrUrl() As String
		Get
			Return Me._itemFileNameOrUrl
		End Get
		Set
			If (String.Equals(Me._itemFileNameOrUrl, value) = false) Then
				Me.SendPropertyChanging
				Me._itemFileNameOrUrl = value
				Me.SendPropertyChanged("itemFileNameOrUrl")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemQuantidade", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemQuantidade() As Integer
		Get
			Return Me._itemQuantidade
		End Get
		Set
			If ((Me._itemQuantidade = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemQuantidade = value
				Me.SendPropertyChanged("itemQuantidade")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemPrecoVenda", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemPrecoVenda() As Decimal
		Get
			Return Me._itemPrecoVenda
		End Get
		Set
			' Decimal equality ignores scale, so assigning 10.50 over a stored 10.5 counts as
			' unchanged and the field keeps 10.5. A Money column holds four decimal places.
			If ((Me._itemPrecoVenda = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemPrecoVenda = value
				Me.SendPropertyChanged("itemPrecoVenda")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemDesconto", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemDesconto() As Decimal
		Get
			Return Me._itemDesconto
		End Get
		Set
			If ((Me._itemDesconto = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemDesconto = value
				Me.SendPropertyChanged("itemDesconto")
			End If
		End Set
	End Property
	
	''' <summary>
	''' IsDbGenerated with AutoSync.Always means the database supplies this value and LINQ to SQL
	''' reads it back after each insert and update. The field therefore shows the stored result, not
	''' a value computed in code. It is Nothing on a new object and whenever the database produces
	''' NULL.
	''' </summary>
	<Column(Storage:="_itemPrecoFinal", AutoSync:=AutoSync.Always, DbType:="Money", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemPrecoFinal() As System.Nullable(Of Decimal)
		Get
			Return Me._itemPrecoFinal
		End Get
		Set
			' Nullable Equals treats two Nothings as equal and otherwise compares the wrapped
			' values, so going from Nothing to 0 counts as a change.
			If (Me._itemPrecoFinal.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._itemPrecoFinal = value
				Me.SendPropertyChanged("itemPrecoFinal")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemPrecoFinalDesconto", AutoSync:=AutoSync.Always, DbType:="Money", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemPrecoFinalDesconto() As System.Nullable(Of Decimal)
		Get
			Return Me._itemPrecoFinalDesconto
		End Get
		Set
			If (Me._itemPrecoFinalDesconto.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._itemPrecoFinalDesconto = value
				Me.SendPropertyChanged("itemPrecoFinalDesconto")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemPeso", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemPeso() As Integer
		Get
			Return Me._itemPeso
		End Get
		Set
			If ((Me._itemPeso = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemPeso = value
				Me.SendPropertyChanged("itemPeso")
			End If
		End Set
	End Property
	
	''' <summary>
	''' SmallDateTime keeps only minutes, so a value with seconds is rounded when stored and reads
	''' back different from what was assigned. Its range does not reach Date.MinValue, the value of
	''' an unassigned Date, so each SmallDateTime property needs an in-range value before insert.
	''' </summary>
	<Column(Storage:="_itemDataPedido", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemDataPedido() As Date
		Get
			Return Me._itemDataPedido
		End Get
		Set
			If ((Me._itemDataPedido = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemDataPedido = value
				Me.SendPropertyChanged("itemDataPedido")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemPedidoFinalizado", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemPedidoFinalizado() As Boolean
		Get
			Return Me._itemPedidoFinalizado
		End Get
		Set
			If ((Me._itemPedidoFinalizado = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemPedidoFinalizado = value
				Me.SendPropertyChanged("itemPedidoFinalizado")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemBaixadoEstoque", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemBaixadoEstoque() As Boolean
		Get
			Return Me._itemBaixadoEstoque
		End Get
		Set
			If ((Me._itemBaixadoEstoque = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemBaixadoEstoque = value
				Me.SendPropertyChanged("itemBaixadoEstoque")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemPedidoCancelado", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemPedidoCancelado() As Boolean
		Get
			Return Me._itemPedidoCancelado
		End Get
		Set
			If ((Me._itemPedidoCancelado = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemPedidoCancelado = value
				Me.SendPropertyChanged("itemPedidoCancelado")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemAlturaEmb", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemAlturaEmb() As Integer
		Get
			Return Me._itemAlturaEmb
		End Get
		Set
			If ((Me._itemAlturaEmb = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemAlturaEmb = value
				Me.SendPropertyChanged("itemAlturaEmb")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemLarguraEmb", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemLarguraEmb() As Integer
		Get
			Return Me._itemLarguraEmb
		End Get
		Set
			If ((Me._itemLarguraEmb = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemLarguraEmb = value
				Me.SendPropertyChanged("itemLarguraEmb")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemComprimentoEmb", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemComprimentoEmb() As Integer
		Get
			Return Me._itemComprimentoEmb
		End Get
		Set
			If ((Me._itemComprimentoEmb = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemComprimentoEmb = value
				Me.SendPropertyChanged("itemComprimentoEmb")
			End If
		End Set
	End Property
	
	''' <summary>
	''' This and the six generated properties after it work like itemPrecoFinal and are refreshed
	''' after every insert and update. The packaging dimensions and weight above are plain stored
	''' columns the code can edit; this class does not compute the cubed or total values from them.
	''' </summary>
	<Column(Storage:="_itemVolumeCubado", AutoSync:=AutoSync.Always, DbType:="BigInt", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemVolumeCubado() As System.Nullable(Of Long)
		Get
			Return Me._itemVolumeCubado
		End Get
		Set
			If (Me._itemVolumeCubado.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._itemVolumeCubado = value
				Me.SendPropertyChanged("itemVolumeCubado")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemPesoCubadoAereo", AutoSync:=AutoSync.Always, DbType:="BigInt", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemPesoCubadoAereo() As System.Nullable(Of Long)
		Get
			Return Me._itemPesoCubadoAereo
		End Get
		Set
			If (Me._itemPesoCubadoAereo.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._itemPesoCubadoAereo = value
				Me.SendPropertyChanged("itemPesoCubadoAereo")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemPesoCubadoTerrestre", AutoSync:=AutoSync.Always, DbType:="BigInt", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemPesoCubadoTerrestre() As System.Nullable(Of Long)
		Get
			Return Me._itemPesoCubadoTerrestre
		End Get
		Set
			If (Me._itemPesoCubadoTerrestre.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._itemPesoCubadoTerrestre = value
				Me.SendPropertyChanged("itemPesoCubadoTerrestre")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemAlturaTotal", AutoSync:=AutoSync.Always, DbType:="Int", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemAlturaTotal() As System.Nullable(Of Integer)
		Get
			Return Me._itemAlturaTotal
		End Get
		Set
			If (Me._itemAlturaTotal.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._itemAlturaTotal = value
				Me.SendPropertyChanged("itemAlturaTotal")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemLarguraTotal", AutoSync:=AutoSync.Always, DbType:="Int", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemLarguraTotal() As System.Nullable(Of Integer)
		Get
			Return Me._itemLarguraTotal
		End Get
		Set
			If (Me._itemLarguraTotal.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._itemLarguraTotal = value
				Me.SendPropertyChanged("itemLarguraTotal")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemComprimentoTotal", AutoSync:=AutoSync.Always, DbType:="Int", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemComprimentoTotal() As System.Nullable(Of Integer)
		Get
			Return Me._itemComprimentoTotal
		End Get
		Set
			If (Me._itemComprimentoTotal.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._itemComprimentoTotal = value
				Me.SendPropertyChanged("itemComprimentoTotal")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemPesoTotal", AutoSync:=AutoSync.Always, DbType:="Int", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemPesoTotal() As System.Nullable(Of Integer)
		Get
			Return Me._itemPesoTotal
		End Get
		Set
			If (Me._itemPesoTotal.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._itemPesoTotal = value
				Me.SendPropertyChanged("itemPesoTotal")
			End If
		End Set
	End Property
	
	''' <summary>
	''' An ordinary stored copy. Nothing in this class keeps it in line with any other stock figure.
	''' </summary>
	<Column(Storage:="_itemEstoqueAtual", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemEstoqueAtual() As Integer
		Get
			Return Me._itemEstoqueAtual
		End Get
		Set
			If ((Me._itemEstoqueAtual = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemEstoqueAtual = value
				Me.SendPropertyChanged("itemEstoqueAtual")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemGrupoDesconto", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemGrupoDesconto() As Integer
		Get
			Return Me._itemGrupoDesconto
		End Get
		Set
			If ((Me._itemGrupoDesconto = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemGrupoDesconto = value
				Me.SendPropertyChanged("itemGrupoDesconto")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemGift", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemGift() As Boolean
		Get
			Return Me._itemGift
		End Get
		Set
			If ((Me._itemGift = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemGift = value
				Me.SendPropertyChanged("itemGift")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The column is NOT NULL even when itemGift is False, so the message still needs a non-Nothing
	''' value for the row to be written.
	''' </summary>
	<Column(Storage:="_itemGiftMsg", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemGiftMsg() As String
		Get
			Return Me._itemGiftMsg
		End Get
		Set
			If (String.Equals(Me._itemGiftMsg, value) = false) Then
				Me.SendPropertyChanging
				Me._itemGiftMsg = value
				Me.SendPropertyChanged("itemGiftMsg")
			End If
		End Set
	End Property
	
	<Column(Storage:="_embalagemID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property embalagemID() As Integer
		Get
			Return Me._embalagemID
		End Get
		Set
			If ((Me._embalagemID = value)  _
						= false) Then
				' Uses the same guard as pedidoID, tied to the packaging reference: once
				' Tb_Embalagen is read or assigned, change the packaging through that property.
				If Me._Tb_Embalagen.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._embalagemID = value
				Me.SendPropertyChanged("embalagemID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemCanBuyAlone", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemCanBuyAlone() As Boolean
		Get
			Return Me._itemCanBuyAlone
		End Get
		Set
			If ((Me._itemCanBuyAlone = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemCanBuyAlone = value
				Me.SendPropertyChanged("itemCanBuyAlone")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemDownloaded", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemDownloaded() As Boolean
		Get
			Return Me._itemDownloaded
		End Get
		Set
			If ((Me._itemDownloaded = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemDownloaded = value
				Me.SendPropertyChanged("itemDownloaded")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemDownloadDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemDownloadDate() As Date
		Get
			Return Me._itemDownloadDate
		End Get
		Set
			If ((Me._itemDownloadDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemDownloadDate = value
				Me.SendPropertyChanged("itemDownloadDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' A plain column: nothing here increments it, so callers that count downloads must read, add
	''' and assign it themselves.
	''' </summary>
	<Column(Storage:="_itemDownloadCounter", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemDownloadCounter() As Integer
		Get
			Return Me._itemDownloadCounter
		End Get
		Set
			If ((Me._itemDownloadCounter = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemDownloadCounter = value
				Me.SendPropertyChanged("itemDownloadCounter")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemPrazoAssinatura", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemPrazoAssinatura() As Integer
		Get
			Return Me._itemPrazoAssinatura
		End Get
		Set
			If ((Me._itemPrazoAssinatura = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemPrazoAssinatura = value
				Me.SendPropertyChanged("itemPrazoAssinatura")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemAssinaturaInicio", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemAssinaturaInicio() As Date
		Get
			Return Me._itemAssinaturaInicio
		End Get
		Set
			If ((Me._itemAssinaturaInicio = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemAssinaturaInicio = value
				Me.SendPropertyChanged("itemAssinaturaInicio")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemAssinaturaFim", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemAssinaturaFim() As Date
		Get
			Return Me._itemAssinaturaFim
		End Get
		Set
			If ((Me._itemAssinaturaFim = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemAssinaturaFim = value
				Me.SendPropertyChanged("itemAssinaturaFim")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Decimal(19,4) keeps four decimal places. The setter compares by value, so scale-only
	''' differences raise no events, as with the Money columns.
	''' </summary>
	<Column(Storage:="_itemIPI", DbType:="Decimal(19,4) NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemIPI() As Decimal
		Get
			Return Me._itemIPI
		End Get
		Set
			If ((Me._itemIPI = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemIPI = value
				Me.SendPropertyChanged("itemIPI")
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemMarkup", DbType:="Decimal(19,4) NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property itemMarkup() As Decimal
		Get
			Return Me._itemMarkup
		End Get
		Set
			If ((Me._itemMarkup = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._itemMarkup = value
				Me.SendPropertyChanged("itemMarkup")
			End If
		End Set
	End Property
	
	<Column(Storage:="_regraPagtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property regraPagtoID() As Integer
		Get
			Return Me._regraPagtoID
		End Get
		Set
			If ((Me._regraPagtoID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._regraPagtoID = value
				Me.SendPropertyChanged("regraPagtoID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_freteRegiaoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property freteRegiaoID() As Integer
		Get
			Return Me._freteRegiaoID
		End Get
		Set
			If ((Me._freteRegiaoID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._freteRegiaoID = value
				Me.SendPropertyChanged("freteRegiaoID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoRegiaoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoRegiaoID() As Integer
		Get
			Return Me._produtoRegiaoID
		End Get
		Set
			If ((Me._produtoRegiaoID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoRegiaoID = value
				Me.SendPropertyChanged("produtoRegiaoID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_descontoTipo", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property descontoTipo() As Integer
		Get
			Return Me._descontoTipo
		End Get
		Set
			If ((Me._descontoTipo = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._descontoTipo = value
				Me.SendPropertyChanged("descontoTipo")
			End If
		End Set
	End Property
	
	''' <summary>
	''' An ordinary integer column. It is not marked IsVersion and, with UpdateCheck.Never, takes no
	''' part in detecting conflicts; nothing here increments it.
	''' </summary>
	<Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
	''' The rowversion is the sole concurrency token. SQL Server changes it on every write, LINQ to
	''' SQL puts it in the WHERE of updates and deletes and reads the new value back. If another
	''' writer changed the row since it was loaded, SubmitChanges raises ChangeConflictException.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Object.Equals copes with Nothing on either side before deferring to Binary's own
			' comparison.
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Links this row's embalagemID to the embalagemID of Tb_Embalagen. IsForeignKey marks this
	''' side as the child that holds the key.
	''' </summary>
	<Association(Name:="Tb_Embalagen_Tb_Pedidos_Iten", Storage:="_Tb_Embalagen", ThisKey:="embalagemID", OtherKey:="embalagemID", IsForeignKey:=true)>  _
	Public Property Tb_Embalagen() As Tb_Embalagen
		Get
			Return Me._Tb_Embalagen.Entity
		End Get
		Set
			Dim previousValue As Tb_Embalagen = Me._Tb_Embalagen.Entity
			' The second test lets the first assignment through even when it equals the current
			' value. For example, setting Nothing on a new item still marks the reference as
			' assigned and writes 0 into the key.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Embalagen.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' The old parent is detached first: the reference is cleared before Remove, so any
				' code that Remove triggers on the parent's collection already sees this item
				' unlinked.
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Embalagen.Entity = Nothing
					previousValue.Tb_Pedidos_Itens.Remove(Me)
				End If
				Me._Tb_Embalagen.Entity = value
				If (Not (value) Is Nothing) Then
					' The key is written to the field, not through embalagemID, because that
					' setter would now throw with a value assigned. This keeps embalagemID equal
					' to the parent's key for the next insert or update.
					value.Tb_Pedidos_Itens.Add(Me)
					Me._embalagemID = value.embalagemID
				Else
					' CType(Nothing, Integer) is 0, so clearing the reference leaves 0 in this NOT
					' NULL key column.
					Me._embalagemID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Embalagen")
			End If
		End Set
	End Property
	
	''' <summary>
	''' With DeleteOnNull, setting Tb_Pedido to Nothing makes SubmitChanges delete this row instead
	''' of writing pedidoID 0. DeleteRule records the database's cascade from an order to its items.
	''' </summary>
	<Association(Name:="Tb_Pedido_Tb_Pedidos_Iten", Storage:="_Tb_Pedido", ThisKey:="pedidoID", OtherKey:="pedidoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Pedido() As Tb_Pedido
		Get
			Return Me._Tb_Pedido.Entity
		End Get
		Set
			Dim previousValue As Tb_Pedido = Me._Tb_Pedido.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Pedido.HasLoadedOrAssignedValue = false)) Then
				' Runs the same detach, attach and key-copy sequence as Tb_Embalagen, with
				' pedidoID as the key.
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Pedido.Entity = Nothing
					previousValue.Tb_Pedidos_Itens.Remove(Me)
				End If
				Me._Tb_Pedido.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Pedidos_Itens.Add(Me)
					Me._pedidoID = value.pedidoID
				Else
					' Clearing leaves pedidoID at 0, but because of DeleteOnNull the row is
					' deleted on submit rather than saved with that key.
					Me._pedidoID = CType(Nothing,Long)
				End If
				Me.SendPropertyChanged("Tb_Pedido")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Always raised with the shared empty-name args, so handlers cannot tell which property is
	''' about to change.
	''' </summary>
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Checks the event's implicit backing field, so the event is raised only when some handler is
	''' attached. Because the method is Overridable, a derived class can intercept every change
	''' notification.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Unlike the changing event, each raise gets a new args object carrying the property name.
	''' Association setters pass the association's name, not the key's, even though they also change
	''' the key field.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
