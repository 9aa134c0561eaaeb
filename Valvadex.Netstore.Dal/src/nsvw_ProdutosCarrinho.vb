' Holds one row of the view dbo.nsvw_ProdutosCarrinho for LINQ to SQL, flattening item columns
' together with produto, freteRegiao, embalagemID and regraPagtoID columns into a single object. A
' query creates each instance through the parameterless constructor and writes each value directly
' into the field named by the Column attribute's Storage argument, so the setters are bypassed
' while reading. No member is marked IsPrimaryKey, so a DataContext does not track these objects
' and will not submit changes made to them. Each setter only compares and assigns, with no
' validation or notification, so values set in code stay on the object.
Option Strict On

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name:="dbo.nsvw_ProdutosCarrinho")> _
Public Class nsvw_ProdutosCarrinho
	
	''' <summary>
	''' itemID and pedidoID map BigInt to Long. Under Option Strict On, moving them into an Integer
	''' needs an explicit CInt, which throws OverflowException above 2,147,483,647.
	''' </summary>
	Private _itemID As Long
	
	Private _pedidoID As Long
	
	Private _produtoID As Integer
	
	Private _produtoSKU As String
	
	Private _itemDataPedido As Date
	
	Private _itemDescricao As String
	
	Private _itemTipo As Integer
	
	Private _itemFileNameOrUrl As String
	
	Private _itemQuantidade As Integer
	
	Private _itemPrecoVenda As Decimal
	
	Private _itemDesconto As Decimal
	
	''' <summary>
	''' itemPrecoFinal and itemPrecoFinalDesconto are the only nullable numeric fields here: a NULL
	''' Money value gives Nothing, not 0D, while itemPrecoVenda and itemDesconto always arrive with
	''' a value.
	''' </summary>
	Private _itemPrecoFinal As System.Nullable(Of Decimal)
	
	Private _itemPrecoFinalDesconto As System.Nullable(Of Decimal)
	
	Private _itemPeso As Integer
	
	Private _itemEstoqueAtual As Integer
	
	Private _itemGrupoDesconto As Integer
	
	Private _itemGift As Boolean
	
	Private _itemCanBuyAlone As Boolean
	
	Private _itemPrazoAssinatura As Integer
	
	''' <summary>
	''' Both of these dates come from SmallDateTime NOT NULL columns, so each row carries a value
	''' with minute precision and zero seconds.
	''' </summary>
	Private _itemAssinaturaInicio As Date
	
	Private _itemAssinaturaFim As Date
	
	Private _embalagemID As Integer
	
	Private _regraPagtoID As Integer
	
	Private _freteRegiaoID As Integer
	
	Private _produtoRegiaoID As Integer
	
	Private _dispoTexto As String
	
	''' <summary>
	''' freteRegiaoMinCompra is Money NOT NULL, so it is never Nothing and keeps up to four decimal
	''' places.
	''' </summary>
	Private _freteRegiaoMinCompra As Decimal
	
	Private _freteRegiaoDataIni As Date
	
	Private _freteRegiaoDataFim As Date
	
	Private _freteRegiaoIcone As String
	
	Private _mediaTypeUrl As String
	
	Private _produtoMediaFileName As String
	
	Private _produtoAllowGiftPackage As Boolean
	
	Private _produtoMaxCompra As Integer
	
	Private _produtoMinCompra As Integer
	
	''' <summary>
	''' LINQ to SQL needs this public parameterless constructor to materialize each cart row.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	<Column(Storage:="_itemID", DbType:="BigInt NOT NULL")>  _
	Public Property itemID() As Long
		Get
			Return Me._itemID
		End Get
		Set
			If ((Me._itemID = value)  _
						= false) Then
				Me._itemID = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoID", DbType:="BigInt NOT NULL")>  _
	Public Property pedidoID() As Long
		Get
			Return Me._pedidoID
		End Get
		Set
			If ((Me._pedidoID = value)  _
						= false) Then
				Me._pedidoID = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoID", DbType:="Int NOT NULL")>  _
	Public Property produtoID() As Integer
		Get
			Return Me._produtoID
		End Get
		Set
			If ((Me._produtoID = value)  _
						= false) Then
				Me._produtoID = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=false)>  _
	Public Property produtoSKU() As String
		Get
			Return Me._produtoSKU
		End Get
		Set
			If (String.Equals(Me._produtoSKU, value) = false) Then
				Me._produtoSKU = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' itemDataPedido comes from SmallDateTime, so any seconds are dropped at the database, and a
	''' Date set here with seconds will never compare equal to a value read back.
	''' </summary>
	<Column(Storage:="_itemDataPedido", DbType:="SmallDateTime NOT NULL")>  _
	Public Property itemDataPedido() As Date
		Get
			Return Me._itemDataPedido
		End Get
		Set
			If ((Me._itemDataPedido = value)  _
						= false) Then
				Me._itemDataPedido = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemDescricao", DbType:="NVarChar(512) NOT NULL", CanBeNull:=false)>  _
	Public Property itemDescricao() As String
		Get
			Return Me._itemDescricao
		End Get
		Set
			If (String.Equals(Me._itemDescricao, value) = false) Then
				Me._itemDescricao = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' itemTipo is stored as a raw Int, and the class gives no names to its values.
	''' </summary>
	<Column(Storage:="_itemTipo", DbType:="Int NOT NULL")>  _
	Public Property itemTipo() As Integer
		Get
			Return Me._itemTipo
		End Get
		Set
			If ((Me._itemTipo = value)  _
						= false) Then
				Me._itemTipo = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemFileNameOrUrl", DbType:="VarChar(512) NOT NULL", CanBeNull:=false)>  _
	Public Property itemFileNameOrUrl() As String
		Get
			Return Me._itemFileNameOrUrl
		End Get
		Set
			If (String.Equals(Me._itemFileNameOrUrl, value) = false) Then
				Me._itemFileNameOrUrl = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemQuantidade", DbType:="Int NOT NULL")>  _
	Public Property itemQuantidade() As Integer
		Get
			Return Me._itemQuantidade
		End Get
		Set
			If ((Me._itemQuantidade = value)  _
						= false) Then
				Me._itemQuantidade = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Money NOT NULL maps to a plain Decimal, so a NULL here would make materialization fail
	''' instead of giving 0D.
	''' </summary>
	<Column(Storage:="_itemPrecoVenda", DbType:="Money NOT NULL")>  _
	Public Property itemPrecoVenda() As Decimal
		Get
			Return Me._itemPrecoVenda
		End Get
		Set
			' Decimal equality ignores scale: with 19.90D stored, assigning 19.9D compares equal,
			' so the field keeps 19.90D and any formatting that relies on its trailing zero is
			' unchanged.
			If ((Me._itemPrecoVenda = value)  _
						= false) Then
				Me._itemPrecoVenda = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemDesconto", DbType:="Money NOT NULL")>  _
	Public Property itemDesconto() As Decimal
		Get
			Return Me._itemDesconto
		End Get
		Set
			If ((Me._itemDesconto = value)  _
						= false) Then
				Me._itemDesconto = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemPrecoFinal", DbType:="Money")>  _
	Public Property itemPrecoFinal() As System.Nullable(Of Decimal)
		Get
			Return Me._itemPrecoFinal
		End Get
		Set
			' Calling Equals on the field works even when it holds no value, because Nullable(Of
			' Decimal) is a structure; Nothing against Nothing is equal and skipped, and Nothing
			' against 0D is different and stored.
			If Not Me._itemPrecoFinal.Equals(value) Then
				Me._itemPrecoFinal = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemPrecoFinalDesconto", DbType:="Money")>  _
	Public Property itemPrecoFinalDesconto() As System.Nullable(Of Decimal)
		Get
			Return Me._itemPrecoFinalDesconto
		End Get
		Set
			' The test is value equality, so setting 10D over a stored 10.0000D leaves the field
			' as it was.
			If Not Me._itemPrecoFinalDesconto.Equals(value) Then
				Me._itemPrecoFinalDesconto = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemPeso", DbType:="Int NOT NULL")>  _
	Public Property itemPeso() As Integer
		Get
			Return Me._itemPeso
		End Get
		Set
			If ((Me._itemPeso = value)  _
						= false) Then
				Me._itemPeso = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemEstoqueAtual", DbType:="Int NOT NULL")>  _
	Public Property itemEstoqueAtual() As Integer
		Get
			Return Me._itemEstoqueAtual
		End Get
		Set
			If ((Me._itemEstoqueAtual = value)  _
						= false) Then
				Me._itemEstoqueAtual = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemGrupoDesconto", DbType:="Int NOT NULL")>  _
	Public Property itemGrupoDesconto() As Integer
		Get
			Return Me._itemGrupoDesconto
		End Get
		Set
			If ((Me._itemGrupoDesconto = value)  _
						= false) Then
				Me._itemGrupoDesconto = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' itemGift, itemCanBuyAlone and produtoAllowGiftPackage all map Bit NOT NULL to Boolean, so a
	''' NULL bit from the view would fail materialization rather than read as False.
	''' </summary>
	<Column(Storage:="_itemGift", DbType:="Bit NOT NULL")>  _
	Public Property itemGift() As Boolean
		Get
			Return Me._itemGift
		End Get
		Set
			If ((Me._itemGift = value)  _
						= false) Then
				Me._itemGift = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemCanBuyAlone", DbType:="Bit NOT NULL")>  _
	Public Property itemCanBuyAlone() As Boolean
		Get
			Return Me._itemCanBuyAlone
		End Get
		Set
			If ((Me._itemCanBuyAlone = value)  _
						= false) Then
				Me._itemCanBuyAlone = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' itemPrazoAssinatura is a plain Int, and nothing in the class relates it to
	''' itemAssinaturaInicio or itemAssinaturaFim.
	''' </summary>
	<Column(Storage:="_itemPrazoAssinatura", DbType:="Int NOT NULL")>  _
	Public Property itemPrazoAssinatura() As Integer
		Get
			Return Me._itemPrazoAssinatura
		End Get
		Set
			If ((Me._itemPrazoAssinatura = value)  _
						= false) Then
				Me._itemPrazoAssinatura = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemAssinaturaInicio", DbType:="SmallDateTime NOT NULL")>  _
	Public Property itemAssinaturaInicio() As Date
		Get
			Return Me._itemAssinaturaInicio
		End Get
		Set
			If ((Me._itemAssinaturaInicio = value)  _
						= false) Then
				Me._itemAssinaturaInicio = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_itemAssinaturaFim", DbType:="SmallDateTime NOT NULL")>  _
	Public Property itemAssinaturaFim() As Date
		Get
			Return Me._itemAssinaturaFim
		End Get
		Set
			If ((Me._itemAssinaturaFim = value)  _
						= false) Then
				Me._itemAssinaturaFim = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_embalagemID", DbType:="Int NOT NULL")>  _
	Public Property embalagemID() As Integer
		Get
			Return Me._embalagemID
		End Get
		Set
			If ((Me._embalagemID = value)  _
						= false) Then
				Me._embalagemID = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_regraPagtoID", DbType:="Int NOT NULL")>  _
	Public Property regraPagtoID() As Integer
		Get
			Return Me._regraPagtoID
		End Get
		Set
			If ((Me._regraPagtoID = value)  _
						= false) Then
				Me._regraPagtoID = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' freteRegiaoID and produtoRegiaoID are separate Int NOT NULL columns, and the class does not
	''' check whether they match.
	''' </summary>
	<Column(Storage:="_freteRegiaoID", DbType:="Int NOT NULL")>  _
	Public Property freteRegiaoID() As Integer
		Get
			Return Me._freteRegiaoID
		End Get
		Set
			If ((Me._freteRegiaoID = value)  _
						= false) Then
				Me._freteRegiaoID = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoRegiaoID", DbType:="Int NOT NULL")>  _
	Public Property produtoRegiaoID() As Integer
		Get
			Return Me._produtoRegiaoID
		End Get
		Set
			If ((Me._produtoRegiaoID = value)  _
						= false) Then
				Me._produtoRegiaoID = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' dispoTexto is NVarChar, so it keeps any Unicode text, while freteRegiaoIcone below is
	''' VarChar and depends on the column's collation for non-ASCII characters.
	''' </summary>
	<Column(Storage:="_dispoTexto", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property dispoTexto() As String
		Get
			Return Me._dispoTexto
		End Get
		Set
			If (String.Equals(Me._dispoTexto, value) = false) Then
				Me._dispoTexto = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_freteRegiaoMinCompra", DbType:="Money NOT NULL")>  _
	Public Property freteRegiaoMinCompra() As Decimal
		Get
			Return Me._freteRegiaoMinCompra
		End Get
		Set
			If ((Me._freteRegiaoMinCompra = value)  _
						= false) Then
				Me._freteRegiaoMinCompra = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' The start and end dates are both SmallDateTime NOT NULL, and neither setter checks that the
	''' start is earlier than the end.
	''' </summary>
	<Column(Storage:="_freteRegiaoDataIni", DbType:="SmallDateTime NOT NULL")>  _
	Public Property freteRegiaoDataIni() As Date
		Get
			Return Me._freteRegiaoDataIni
		End Get
		Set
			If ((Me._freteRegiaoDataIni = value)  _
						= false) Then
				Me._freteRegiaoDataIni = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_freteRegiaoDataFim", DbType:="SmallDateTime NOT NULL")>  _
	Public Property freteRegiaoDataFim() As Date
		Get
			Return Me._freteRegiaoDataFim
		End Get
		Set
			If ((Me._freteRegiaoDataFim = value)  _
						= false) Then
				Me._freteRegiaoDataFim = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_freteRegiaoIcone", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property freteRegiaoIcone() As String
		Get
			Return Me._freteRegiaoIcone
		End Get
		Set
			If (String.Equals(Me._freteRegiaoIcone, value) = false) Then
				Me._freteRegiaoIcone = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Unlike the same-named columns in nsvw_ProdutoDetalhesToolTip and nsvw_ProdutosDestaqueDia,
	''' where they are NOT NULL, mediaTypeUrl and produtoMediaFileName allow NULL here, so code
	''' shared across these classes must handle Nothing for this view.
	''' </summary>
	<Column(Storage:="_mediaTypeUrl", DbType:="VarChar(300)")>  _
	Public Property mediaTypeUrl() As String
		Get
			Return Me._mediaTypeUrl
		End Get
		Set
			' String.Equals is ordinal and accepts Nothing, so replacing a stored Nothing with ""
			' counts as a change and assigns.
			If (String.Equals(Me._mediaTypeUrl, value) = false) Then
				Me._mediaTypeUrl = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoMediaFileName", DbType:="VarChar(300)")>  _
	Public Property produtoMediaFileName() As String
		Get
			Return Me._produtoMediaFileName
		End Get
		Set
			If (String.Equals(Me._produtoMediaFileName, value) = false) Then
				Me._produtoMediaFileName = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoAllowGiftPackage", DbType:="Bit NOT NULL")>  _
	Public Property produtoAllowGiftPackage() As Boolean
		Get
			Return Me._produtoAllowGiftPackage
		End Get
		Set
			If ((Me._produtoAllowGiftPackage = value)  _
						= false) Then
				Me._produtoAllowGiftPackage = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' produtoMaxCompra and produtoMinCompra are stored exactly as read, with no check against each
	''' other or against itemQuantidade.
	''' </summary>
	<Column(Storage:="_produtoMaxCompra", DbType:="Int NOT NULL")>  _
	Public Property produtoMaxCompra() As Integer
		Get
			Return Me._produtoMaxCompra
		End Get
		Set
			If ((Me._produtoMaxCompra = value)  _
						= false) Then
				Me._produtoMaxCompra = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoMinCompra", DbType:="Int NOT NULL")>  _
	Public Property produtoMinCompra() As Integer
		Get
			Return Me._produtoMinCompra
		End Get
		Set
			If ((Me._produtoMinCompra = value)  _
						= false) Then
				Me._produtoMinCompra = value
			End If
		End Set
	End Property
	
End Class
