Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions



<Table(Name:="dbo.Tb_Produtos")>  _
Public Class Tb_Produto
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _produtoID As Integer
	
	Private _produtoParentID As System.Nullable(Of Integer)
	
	Private _produtoSKU As String
	
	Private _produtoPartNumber As String
	
	Private _produtoGuid As System.Guid
	
	Private _produtoTipo As Integer
	
	Private _produtoNome As String
	
	Private _produtoKeywords As String
	
	Private _produtoDescricao As String
	
	Private _produtoTemplate As String
	
	Private _produtoTemplatePictureSize As Integer
	
	Private _produtoTextoInterno As String
	
	Private _produtoUrlSeo As String
	
	Private _produtoFileName As String
	
	Private _produtoUrlExterna As String
	
	Private _produtoUrlExternaTarget As String
	
	Private _produtoPeso As Integer
	
	Private _produtoAltura As Integer
	
	Private _produtoLargura As Integer
	
	Private _produtoComprimento As Integer
	
	Private _produtoPesoCubadoAereo As System.Nullable(Of Long)
	
	Private _produtoPesoCubadoTerrestre As System.Nullable(Of Long)
	
	Private _produtoEstoqueManager As Boolean
	
	Private _produtoEstoque As Integer
	
	Private _produtoEstoqueMinimo As Integer
	
	Private _produtoEstoqueNotificar As Integer
	
	Private _produtoEstoqueExibir As Boolean
	
	Private _produtoMaxCompra As Integer
	
	Private _produtoMinCompra As Integer
	
	Private _produtoPontosTroca As Integer
	
	Private _produtoGrupoDesconto As Integer
	
	Private _produtoIndice As Integer
	
	Private _produtoStatus As Boolean
	
	Private _produtoAllowGiftPackage As Boolean
	
	Private _produtoGiftPackageID As Integer
	
	Private _produtoAllowGiftMsg As Boolean
	
	Private _produtoAllowReviews As Boolean
	
	Private _produtoCanBuyAlone As Boolean
	
	Private _produtoBuyButtonType As Integer
	
	Private _produtoDiasGarantia As Integer
	
	Private _produtoAnoFabricacao As Integer
	
	Private _produtoBrinde As Boolean
	
	Private _fornecedorID As Integer
	
	Private _produtoRegiaoID As Integer
	
	Private _regraPagtoID As Integer
	
	Private _freteRegiaoID As Integer
	
	Private _dispoID As Integer
	
	Private _colorID As Integer
	
	Private _attributeID As Integer
	
	Private _codigoFiscal As String
	
	Private _produtoNewFromDate As Date
	
	Private _produtoNewToDate As Date
	
	Private _produtoEdicaoLimitada As Boolean
	
	Private _produtoMaisVendido As Boolean
	
	Private _produtoDestaqueDia As Boolean
	
	Private _produtoDataCad As Date
	
	Private _produtoDataAlt As Date
	
	Private _produtoSaveControl As Integer
	
	Private _produtoMensagem As String
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Avisemes As EntitySet(Of Tb_Aviseme)
	
	Private _Tb_Brindes_Itens As EntitySet(Of Tb_Brindes_Iten)
	
	Private _Tb_Estoque_Movimentacaos As EntitySet(Of Tb_Estoque_Movimentacao)
	
	Private _Tb_Parceiros_Xml_Produtos As EntitySet(Of Tb_Parceiros_Xml_Produto)
	
	Private _Tb_Produtos_Bundles_Packs As EntitySet(Of Tb_Produtos_Bundles_Pack)
	
	Private _Tb_Produtos_Comentarios As EntitySet(Of Tb_Produtos_Comentario)
	
	Private _Tb_Produtos_Consultas As EntitySet(Of Tb_Produtos_Consulta)
	
	Private _Tb_Produtos_Crosses As EntitySet(Of Tb_Produtos_Cross)
	
	Private _Tb_Produtos_Departamentos As EntitySet(Of Tb_Produtos_Departamento)
	
	Private _Tb_Produtos_Informacoes As EntitySet(Of Tb_Produtos_Informacoe)
	
	Private _Tb_Produtos_Medias As EntitySet(Of Tb_Produtos_Media)
	
	Private _Tb_Produtos_Meta_Tags As EntitySet(Of Tb_Produtos_Meta_Tag)
	
	Private _Tb_Produtos_TagClouds As EntitySet(Of Tb_Produtos_TagCloud)
	
	Private _Tb_Produtos_Ratings As EntitySet(Of Tb_Produtos_Rating)
	
	Private _Tb_Fornecedore As EntityRef(Of Tb_Fornecedore)
	
	Private _Tb_Frete_Regioe As EntityRef(Of Tb_Frete_Regioe)
	
	Private _Tb_Produtos_Attribute As EntityRef(Of Tb_Produtos_Attribute)
	
	Private _Tb_Produtos_Color As EntityRef(Of Tb_Produtos_Color)
	
	Private _Tb_Produtos_Disponibilidade As EntityRef(Of Tb_Produtos_Disponibilidade)
	
	Private _Tb_Produtos_Regioes_Entrega As EntityRef(Of Tb_Produtos_Regioes_Entrega)
	
	Private _Tb_Regras_Pagamento As EntityRef(Of Tb_Regras_Pagamento)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Avisemes = New EntitySet(Of Tb_Aviseme)(AddressOf Me.attach_Tb_Avisemes, AddressOf Me.detach_Tb_Avisemes)
		Me._Tb_Brindes_Itens = New EntitySet(Of Tb_Brindes_Iten)(AddressOf Me.attach_Tb_Brindes_Itens, AddressOf Me.detach_Tb_Brindes_Itens)
		Me._Tb_Estoque_Movimentacaos = New EntitySet(Of Tb_Estoque_Movimentacao)(AddressOf Me.attach_Tb_Estoque_Movimentacaos, AddressOf Me.detach_Tb_Estoque_Movimentacaos)
		Me._Tb_Parceiros_Xml_Produtos = New EntitySet(Of Tb_Parceiros_Xml_Produto)(AddressOf Me.attach_Tb_Parceiros_Xml_Produtos, AddressOf Me.detach_Tb_Parceiros_Xml_Produtos)
		Me._Tb_Produtos_Bundles_Packs = New EntitySet(Of Tb_Produtos_Bundles_Pack)(AddressOf Me.attach_Tb_Produtos_Bundles_Packs, AddressOf Me.detach_Tb_Produtos_Bundles_Packs)
		Me._Tb_Produtos_Comentarios = New EntitySet(Of Tb_Produtos_Comentario)(AddressOf Me.attach_Tb_Produtos_Comentarios, AddressOf Me.detach_Tb_Produtos_Comentarios)
		Me._Tb_Produtos_Consultas = New EntitySet(Of Tb_Produtos_Consulta)(AddressOf Me.attach_Tb_Produtos_Consultas, AddressOf Me.detach_Tb_Produtos_Consultas)
		Me._Tb_Produtos_Crosses = New EntitySet(Of Tb_Produtos_Cross)(AddressOf Me.attach_Tb_Produtos_Crosses, AddressOf Me.detach_Tb_Produtos_Crosses)
		Me._Tb_Produtos_Departamentos = New EntitySet(Of Tb_Produtos_Departamento)(AddressOf Me.attach_Tb_Produtos_Departamentos, AddressOf Me.detach_Tb_Produtos_Departamentos)
		Me._Tb_Produtos_Informacoes = New EntitySet(Of Tb_Produtos_Informacoe)(AddressOf Me.attach_Tb_Produtos_Informacoes, AddressOf Me.detach_Tb_Produtos_Informacoes)
		Me._Tb_Produtos_Medias = New EntitySet(Of Tb_Produtos_Media)(AddressOf Me.attach_Tb_Produtos_Medias, AddressOf Me.detach_Tb_Produtos_Medias)
		Me._Tb_Produtos_Meta_Tags = New EntitySet(Of Tb_Produtos_Meta_Tag)(AddressOf Me.attach_Tb_Produtos_Meta_Tags, AddressOf Me.detach_Tb_Produtos_Meta_Tags)
		Me._Tb_Produtos_TagClouds = New EntitySet(Of Tb_Produtos_TagCloud)(AddressOf Me.attach_Tb_Produtos_TagClouds, AddressOf Me.detach_Tb_Produtos_TagClouds)
		Me._Tb_Produtos_Ratings = New EntitySet(Of Tb_Produtos_Rating)(AddressOf Me.attach_Tb_Produtos_Ratings, AddressOf Me.detach_Tb_Produtos_Ratings)
		Me._Tb_Fornecedore = CType(Nothing, EntityRef(Of Tb_Fornecedore))
		Me._Tb_Frete_Regioe = CType(Nothing, EntityRef(Of Tb_Frete_Regioe))
		Me._Tb_Produtos_Attribute = CType(Nothing, EntityRef(Of Tb_Produtos_Attribute))
		Me._Tb_Produtos_Color = CType(Nothing, EntityRef(Of Tb_Produtos_Color))
		Me._Tb_Produtos_Disponibilidade = CType(Nothing, EntityRef(Of Tb_Produtos_Disponibilidade))
		Me._Tb_Produtos_Regioes_Entrega = CType(Nothing, EntityRef(Of Tb_Produtos_Regioes_Entrega))
		Me._Tb_Regras_Pagamento = CType(Nothing, EntityRef(Of Tb_Regras_Pagamento))
	End Sub
	
	<Column(Storage:="_produtoID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Column(Storage:="_produtoParentID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoParentID() As System.Nullable(Of Integer)
		Get
			Return Me._produtoParentID
		End Get
		Set
			If (Me._produtoParentID.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._produtoParentID = value
				Me.SendPropertyChanged("produtoParentID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoSKU() As String
		Get
			Return Me._produtoSKU
		End Get
		Set
			If (String.Equals(Me._produtoSKU, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoSKU = value
				Me.SendPropertyChanged("produtoSKU")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoPartNumber", DbType:="VarChar(25) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoPartNumber() As String
		Get
			Return Me._produtoPartNumber
		End Get
		Set
			If (String.Equals(Me._produtoPartNumber, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoPartNumber = value
				Me.SendPropertyChanged("produtoPartNumber")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoGuid", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoGuid() As System.Guid
		Get
			Return Me._produtoGuid
		End Get
		Set
			If ((Me._produtoGuid = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoGuid = value
				Me.SendPropertyChanged("produtoGuid")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoTipo", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoTipo() As Integer
		Get
			Return Me._produtoTipo
		End Get
		Set
			If ((Me._produtoTipo = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoTipo = value
				Me.SendPropertyChanged("produtoTipo")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoNome", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoNome() As String
		Get
			Return Me._produtoNome
		End Get
		Set
			If (String.Equals(Me._produtoNome, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoNome = value
				Me.SendPropertyChanged("produtoNome")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoKeywords", DbType:="NVarChar(450)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoKeywords() As String
		Get
			Return Me._produtoKeywords
		End Get
		Set
			If (String.Equals(Me._produtoKeywords, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoKeywords = value
				Me.SendPropertyChanged("produtoKeywords")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoDescricao", DbType:="NVarChar(450)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoDescricao() As String
		Get
			Return Me._produtoDescricao
		End Get
		Set
			If (String.Equals(Me._produtoDescricao, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoDescricao = value
				Me.SendPropertyChanged("produtoDescricao")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoTemplate", DbType:="VarChar(25) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoTemplate() As String
		Get
			Return Me._produtoTemplate
		End Get
		Set
			If (String.Equals(Me._produtoTemplate, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoTemplate = value
				Me.SendPropertyChanged("produtoTemplate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoTemplatePictureSize", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoTemplatePictureSize() As Integer
		Get
			Return Me._produtoTemplatePictureSize
		End Get
		Set
			If ((Me._produtoTemplatePictureSize = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoTemplatePictureSize = value
				Me.SendPropertyChanged("produtoTemplatePictureSize")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoTextoInterno", DbType:="NVarChar(100)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoTextoInterno() As String
		Get
			Return Me._produtoTextoInterno
		End Get
		Set
			If (String.Equals(Me._produtoTextoInterno, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoTextoInterno = value
				Me.SendPropertyChanged("produtoTextoInterno")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoUrlSeo", DbType:="VarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoUrlSeo() As String
		Get
			Return Me._produtoUrlSeo
		End Get
		Set
			If (String.Equals(Me._produtoUrlSeo, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoUrlSeo = value
				Me.SendPropertyChanged("produtoUrlSeo")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoFileName", DbType:="VarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoFileName() As String
		Get
			Return Me._produtoFileName
		End Get
		Set
			If (String.Equals(Me._produtoFileName, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoFileName = value
				Me.SendPropertyChanged("produtoFileName")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoUrlExterna", DbType:="VarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoUrlExterna() As String
		Get
			Return Me._produtoUrlExterna
		End Get
		Set
			If (String.Equals(Me._produtoUrlExterna, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoUrlExterna = value
				Me.SendPropertyChanged("produtoUrlExterna")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoUrlExternaTarget", DbType:="VarChar(15) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoUrlExternaTarget() As String
		Get
			Return Me._produtoUrlExternaTarget
		End Get
		Set
			If (String.Equals(Me._produtoUrlExternaTarget, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoUrlExternaTarget = value
				Me.SendPropertyChanged("produtoUrlExternaTarget")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoPeso", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoPeso() As Integer
		Get
			Return Me._produtoPeso
		End Get
		Set
			If ((Me._produtoPeso = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoPeso = value
				Me.SendPropertyChanged("produtoPeso")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoAltura", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoAltura() As Integer
		Get
			Return Me._produtoAltura
		End Get
		Set
			If ((Me._produtoAltura = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoAltura = value
				Me.SendPropertyChanged("produtoAltura")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoLargura", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoLargura() As Integer
		Get
			Return Me._produtoLargura
		End Get
		Set
			If ((Me._produtoLargura = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoLargura = value
				Me.SendPropertyChanged("produtoLargura")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoComprimento", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoComprimento() As Integer
		Get
			Return Me._produtoComprimento
		End Get
		Set
			If ((Me._produtoComprimento = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoComprimento = value
				Me.SendPropertyChanged("produtoComprimento")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoPesoCubadoAereo", AutoSync:=AutoSync.Always, DbType:="BigInt", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoPesoCubadoAereo() As System.Nullable(Of Long)
		Get
			Return Me._produtoPesoCubadoAereo
		End Get
		Set
			If (Me._produtoPesoCubadoAereo.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._produtoPesoCubadoAereo = value
				Me.SendPropertyChanged("produtoPesoCubadoAereo")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoPesoCubadoTerrestre", AutoSync:=AutoSync.Always, DbType:="BigInt", IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoPesoCubadoTerrestre() As System.Nullable(Of Long)
		Get
			Return Me._produtoPesoCubadoTerrestre
		End Get
		Set
			If (Me._produtoPesoCubadoTerrestre.Equals(value) = false) Then
				Me.SendPropertyChanging
				Me._produtoPesoCubadoTerrestre = value
				Me.SendPropertyChanged("produtoPesoCubadoTerrestre")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoEstoqueManager", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoEstoqueManager() As Boolean
		Get
			Return Me._produtoEstoqueManager
		End Get
		Set
			If ((Me._produtoEstoqueManager = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoEstoqueManager = value
				Me.SendPropertyChanged("produtoEstoqueManager")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoEstoque", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoEstoque() As Integer
		Get
			Return Me._produtoEstoque
		End Get
		Set
			If ((Me._produtoEstoque = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoEstoque = value
				Me.SendPropertyChanged("produtoEstoque")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoEstoqueMinimo", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoEstoqueMinimo() As Integer
		Get
			Return Me._produtoEstoqueMinimo
		End Get
		Set
			If ((Me._produtoEstoqueMinimo = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoEstoqueMinimo = value
				Me.SendPropertyChanged("produtoEstoqueMinimo")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoEstoqueNotificar", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoEstoqueNotificar() As Integer
		Get
			Return Me._produtoEstoqueNotificar
		End Get
		Set
			If ((Me._produtoEstoqueNotificar = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoEstoqueNotificar = value
				Me.SendPropertyChanged("produtoEstoqueNotificar")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoEstoqueExibir", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoEstoqueExibir() As Boolean
		Get
			Return Me._produtoEstoqueExibir
		End Get
		Set
			If ((Me._produtoEstoqueExibir = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoEstoqueExibir = value
				Me.SendPropertyChanged("produtoEstoqueExibir")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoMaxCompra", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoMaxCompra() As Integer
		Get
			Return Me._produtoMaxCompra
		End Get
		Set
			If ((Me._produtoMaxCompra = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoMaxCompra = value
				Me.SendPropertyChanged("produtoMaxCompra")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoMinCompra", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoMinCompra() As Integer
		Get
			Return Me._produtoMinCompra
		End Get
		Set
			If ((Me._produtoMinCompra = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoMinCompra = value
				Me.SendPropertyChanged("produtoMinCompra")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoPontosTroca", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoPontosTroca() As Integer
		Get
			Return Me._produtoPontosTroca
		End Get
		Set
			If ((Me._produtoPontosTroca = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoPontosTroca = value
				Me.SendPropertyChanged("produtoPontosTroca")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoGrupoDesconto", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoGrupoDesconto() As Integer
		Get
			Return Me._produtoGrupoDesconto
		End Get
		Set
			If ((Me._produtoGrupoDesconto = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoGrupoDesconto = value
				Me.SendPropertyChanged("produtoGrupoDesconto")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoIndice", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoIndice() As Integer
		Get
			Return Me._produtoIndice
		End Get
		Set
			If ((Me._produtoIndice = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoIndice = value
				Me.SendPropertyChanged("produtoIndice")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoStatus", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoStatus() As Boolean
		Get
			Return Me._produtoStatus
		End Get
		Set
			If ((Me._produtoStatus = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoStatus = value
				Me.SendPropertyChanged("produtoStatus")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoAllowGiftPackage", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoAllowGiftPackage() As Boolean
		Get
			Return Me._produtoAllowGiftPackage
		End Get
		Set
			If ((Me._produtoAllowGiftPackage = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoAllowGiftPackage = value
				Me.SendPropertyChanged("produtoAllowGiftPackage")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoGiftPackageID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoGiftPackageID() As Integer
		Get
			Return Me._produtoGiftPackageID
		End Get
		Set
			If ((Me._produtoGiftPackageID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoGiftPackageID = value
				Me.SendPropertyChanged("produtoGiftPackageID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoAllowGiftMsg", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoAllowGiftMsg() As Boolean
		Get
			Return Me._produtoAllowGiftMsg
		End Get
		Set
			If ((Me._produtoAllowGiftMsg = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoAllowGiftMsg = value
				Me.SendPropertyChanged("produtoAllowGiftMsg")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoAllowReviews", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoAllowReviews() As Boolean
		Get
			Return Me._produtoAllowReviews
		End Get
		Set
			If ((Me._produtoAllowReviews = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoAllowReviews = value
				Me.SendPropertyChanged("produtoAllowReviews")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoCanBuyAlone", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoCanBuyAlone() As Boolean
		Get
			Return Me._produtoCanBuyAlone
		End Get
		Set
			If ((Me._produtoCanBuyAlone = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoCanBuyAlone = value
				Me.SendPropertyChanged("produtoCanBuyAlone")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoBuyButtonType", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoBuyButtonType() As Integer
		Get
			Return Me._produtoBuyButtonType
		End Get
		Set
			If ((Me._produtoBuyButtonType = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoBuyButtonType = value
				Me.SendPropertyChanged("produtoBuyButtonType")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoDiasGarantia", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoDiasGarantia() As Integer
		Get
			Return Me._produtoDiasGarantia
		End Get
		Set
			If ((Me._produtoDiasGarantia = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoDiasGarantia = value
				Me.SendPropertyChanged("produtoDiasGarantia")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoAnoFabricacao", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoAnoFabricacao() As Integer
		Get
			Return Me._produtoAnoFabricacao
		End Get
		Set
			If ((Me._produtoAnoFabricacao = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoAnoFabricacao = value
				Me.SendPropertyChanged("produtoAnoFabricacao")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoBrinde", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoBrinde() As Boolean
		Get
			Return Me._produtoBrinde
		End Get
		Set
			If ((Me._produtoBrinde = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoBrinde = value
				Me.SendPropertyChanged("produtoBrinde")
			End If
		End Set
	End Property
	
	<Column(Storage:="_fornecedorID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property fornecedorID() As Integer
		Get
			Return Me._fornecedorID
		End Get
		Set
			If ((Me._fornecedorID = value)  _
						= false) Then
				If Me._Tb_Fornecedore.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._fornecedorID = value
				Me.SendPropertyChanged("fornecedorID")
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
				If Me._Tb_Produtos_Regioes_Entrega.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._produtoRegiaoID = value
				Me.SendPropertyChanged("produtoRegiaoID")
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
				If Me._Tb_Regras_Pagamento.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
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
				If Me._Tb_Frete_Regioe.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._freteRegiaoID = value
				Me.SendPropertyChanged("freteRegiaoID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_dispoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property dispoID() As Integer
		Get
			Return Me._dispoID
		End Get
		Set
			If ((Me._dispoID = value)  _
						= false) Then
				If Me._Tb_Produtos_Disponibilidade.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._dispoID = value
				Me.SendPropertyChanged("dispoID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_colorID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property colorID() As Integer
		Get
			Return Me._colorID
		End Get
		Set
			If ((Me._colorID = value)  _
						= false) Then
				If Me._Tb_Produtos_Color.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._colorID = value
				Me.SendPropertyChanged("colorID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_attributeID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property attributeID() As Integer
		Get
			Return Me._attributeID
		End Get
		Set
			If ((Me._attributeID = value)  _
						= false) Then
				If Me._Tb_Produtos_Attribute.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._attributeID = value
				Me.SendPropertyChanged("attributeID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_codigoFiscal", DbType:="VarChar(6)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property codigoFiscal() As String
		Get
			Return Me._codigoFiscal
		End Get
		Set
			If (String.Equals(Me._codigoFiscal, value) = false) Then
				Me.SendPropertyChanging
				Me._codigoFiscal = value
				Me.SendPropertyChanged("codigoFiscal")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoNewFromDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoNewFromDate() As Date
		Get
			Return Me._produtoNewFromDate
		End Get
		Set
			If ((Me._produtoNewFromDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoNewFromDate = value
				Me.SendPropertyChanged("produtoNewFromDate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoNewToDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoNewToDate() As Date
		Get
			Return Me._produtoNewToDate
		End Get
		Set
			If ((Me._produtoNewToDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoNewToDate = value
				Me.SendPropertyChanged("produtoNewToDate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoEdicaoLimitada", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoEdicaoLimitada() As Boolean
		Get
			Return Me._produtoEdicaoLimitada
		End Get
		Set
			If ((Me._produtoEdicaoLimitada = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoEdicaoLimitada = value
				Me.SendPropertyChanged("produtoEdicaoLimitada")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoMaisVendido", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoMaisVendido() As Boolean
		Get
			Return Me._produtoMaisVendido
		End Get
		Set
			If ((Me._produtoMaisVendido = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoMaisVendido = value
				Me.SendPropertyChanged("produtoMaisVendido")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoDestaqueDia", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoDestaqueDia() As Boolean
		Get
			Return Me._produtoDestaqueDia
		End Get
		Set
			If ((Me._produtoDestaqueDia = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoDestaqueDia = value
				Me.SendPropertyChanged("produtoDestaqueDia")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoDataCad", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoDataCad() As Date
		Get
			Return Me._produtoDataCad
		End Get
		Set
			If ((Me._produtoDataCad = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoDataCad = value
				Me.SendPropertyChanged("produtoDataCad")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoDataAlt", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoDataAlt() As Date
		Get
			Return Me._produtoDataAlt
		End Get
		Set
			If ((Me._produtoDataAlt = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoDataAlt = value
				Me.SendPropertyChanged("produtoDataAlt")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoSaveControl", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoSaveControl() As Integer
		Get
			Return Me._produtoSaveControl
		End Get
		Set
			If ((Me._produtoSaveControl = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoSaveControl = value
				Me.SendPropertyChanged("produtoSaveControl")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoMensagem", DbType:="NVarChar(450)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoMensagem() As String
		Get
			Return Me._produtoMensagem
		End Get
		Set
			If (String.Equals(Me._produtoMensagem, value) = false) Then
				Me.SendPropertyChanging
				Me._produtoMensagem = value
				Me.SendPropertyChanged("produtoMensagem")
			End If
		End Set
	End Property
	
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
	
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Aviseme", Storage:="_Tb_Avisemes", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Avisemes() As EntitySet(Of Tb_Aviseme)
		Get
			Return Me._Tb_Avisemes
		End Get
		Set
			Me._Tb_Avisemes.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Brindes_Iten", Storage:="_Tb_Brindes_Itens", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Brindes_Itens() As EntitySet(Of Tb_Brindes_Iten)
		Get
			Return Me._Tb_Brindes_Itens
		End Get
		Set
			Me._Tb_Brindes_Itens.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Estoque_Movimentacao", Storage:="_Tb_Estoque_Movimentacaos", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Estoque_Movimentacaos() As EntitySet(Of Tb_Estoque_Movimentacao)
		Get
			Return Me._Tb_Estoque_Movimentacaos
		End Get
		Set
			Me._Tb_Estoque_Movimentacaos.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Parceiros_Xml_Produto", Storage:="_Tb_Parceiros_Xml_Produtos", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Parceiros_Xml_Produtos() As EntitySet(Of Tb_Parceiros_Xml_Produto)
		Get
			Return Me._Tb_Parceiros_Xml_Produtos
		End Get
		Set
			Me._Tb_Parceiros_Xml_Produtos.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Produtos_Bundles_Pack", Storage:="_Tb_Produtos_Bundles_Packs", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Produtos_Bundles_Packs() As EntitySet(Of Tb_Produtos_Bundles_Pack)
		Get
			Return Me._Tb_Produtos_Bundles_Packs
		End Get
		Set
			Me._Tb_Produtos_Bundles_Packs.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Produtos_Comentario", Storage:="_Tb_Produtos_Comentarios", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Produtos_Comentarios() As EntitySet(Of Tb_Produtos_Comentario)
		Get
			Return Me._Tb_Produtos_Comentarios
		End Get
		Set
			Me._Tb_Produtos_Comentarios.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Produtos_Consulta", Storage:="_Tb_Produtos_Consultas", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Produtos_Consultas() As EntitySet(Of Tb_Produtos_Consulta)
		Get
			Return Me._Tb_Produtos_Consultas
		End Get
		Set
			Me._Tb_Produtos_Consultas.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Produtos_Cross", Storage:="_Tb_Produtos_Crosses", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Produtos_Crosses() As EntitySet(Of Tb_Produtos_Cross)
		Get
			Return Me._Tb_Produtos_Crosses
		End Get
		Set
			Me._Tb_Produtos_Crosses.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Produtos_Departamento", Storage:="_Tb_Produtos_Departamentos", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Produtos_Departamentos() As EntitySet(Of Tb_Produtos_Departamento)
		Get
			Return Me._Tb_Produtos_Departamentos
		End Get
		Set
			Me._Tb_Produtos_Departamentos.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Produtos_Informacoe", Storage:="_Tb_Produtos_Informacoes", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Produtos_Informacoes() As EntitySet(Of Tb_Produtos_Informacoe)
		Get
			Return Me._Tb_Produtos_Informacoes
		End Get
		Set
			Me._Tb_Produtos_Informacoes.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Produtos_Media", Storage:="_Tb_Produtos_Medias", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Produtos_Medias() As EntitySet(Of Tb_Produtos_Media)
		Get
			Return Me._Tb_Produtos_Medias
		End Get
		Set
			Me._Tb_Produtos_Medias.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Produtos_Meta_Tag", Storage:="_Tb_Produtos_Meta_Tags", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Produtos_Meta_Tags() As EntitySet(Of Tb_Produtos_Meta_Tag)
		Get
			Return Me._Tb_Produtos_Meta_Tags
		End Get
		Set
			Me._Tb_Produtos_Meta_Tags.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Produtos_TagCloud", Storage:="_Tb_Produtos_TagClouds", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Produtos_TagClouds() As EntitySet(Of Tb_Produtos_TagCloud)
		Get
			Return Me._Tb_Produtos_TagClouds
		End Get
		Set
			Me._Tb_Produtos_TagClouds.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Produto_Tb_Produtos_Rating", Storage:="_Tb_Produtos_Ratings", ThisKey:="produtoID", OtherKey:="produtoID")>  _
	Public Property Tb_Produtos_Ratings() As EntitySet(Of Tb_Produtos_Rating)
		Get
			Return Me._Tb_Produtos_Ratings
		End Get
		Set
			Me._Tb_Produtos_Ratings.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Fornecedore_Tb_Produto", Storage:="_Tb_Fornecedore", ThisKey:="fornecedorID", OtherKey:="fornecedorID", IsForeignKey:=true)>  _
	Public Property Tb_Fornecedore() As Tb_Fornecedore
		Get
			Return Me._Tb_Fornecedore.Entity
		End Get
		Set
			Dim previousValue As Tb_Fornecedore = Me._Tb_Fornecedore.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Fornecedore.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Fornecedore.Entity = Nothing
					previousValue.Tb_Produtos.Remove(Me)
				End If
				Me._Tb_Fornecedore.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Produtos.Add(Me)
					Me._fornecedorID = value.fornecedorID
				Else
					Me._fornecedorID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Fornecedore")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Frete_Regioe_Tb_Produto", Storage:="_Tb_Frete_Regioe", ThisKey:="freteRegiaoID", OtherKey:="freteRegiaoID", IsForeignKey:=true, DeleteRule:="SET DEFAULT")>  _
	Public Property Tb_Frete_Regioe() As Tb_Frete_Regioe
		Get
			Return Me._Tb_Frete_Regioe.Entity
		End Get
		Set
			Dim previousValue As Tb_Frete_Regioe = Me._Tb_Frete_Regioe.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Frete_Regioe.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Frete_Regioe.Entity = Nothing
					previousValue.Tb_Produtos.Remove(Me)
				End If
				Me._Tb_Frete_Regioe.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Produtos.Add(Me)
					Me._freteRegiaoID = value.freteRegiaoID
				Else
					Me._freteRegiaoID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Frete_Regioe")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Produtos_Attribute_Tb_Produto", Storage:="_Tb_Produtos_Attribute", ThisKey:="attributeID", OtherKey:="attributeID", IsForeignKey:=true)>  _
	Public Property Tb_Produtos_Attribute() As Tb_Produtos_Attribute
		Get
			Return Me._Tb_Produtos_Attribute.Entity
		End Get
		Set
			Dim previousValue As Tb_Produtos_Attribute = Me._Tb_Produtos_Attribute.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Produtos_Attribute.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Produtos_Attribute.Entity = Nothing
					previousValue.Tb_Produtos.Remove(Me)
				End If
				Me._Tb_Produtos_Attribute.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Produtos.Add(Me)
					Me._attributeID = value.attributeID
				Else
					Me._attributeID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Produtos_Attribute")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Produtos_Color_Tb_Produto", Storage:="_Tb_Produtos_Color", ThisKey:="colorID", OtherKey:="colorID", IsForeignKey:=true, DeleteRule:="SET DEFAULT")>  _
	Public Property Tb_Produtos_Color() As Tb_Produtos_Color
		Get
			Return Me._Tb_Produtos_Color.Entity
		End Get
		Set
			Dim previousValue As Tb_Produtos_Color = Me._Tb_Produtos_Color.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Produtos_Color.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Produtos_Color.Entity = Nothing
					previousValue.Tb_Produtos.Remove(Me)
				End If
				Me._Tb_Produtos_Color.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Produtos.Add(Me)
					Me._colorID = value.colorID
				Else
					Me._colorID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Produtos_Color")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Produtos_Disponibilidade_Tb_Produto", Storage:="_Tb_Produtos_Disponibilidade", ThisKey:="dispoID", OtherKey:="dispoID", IsForeignKey:=true, DeleteRule:="SET DEFAULT")>  _
	Public Property Tb_Produtos_Disponibilidade() As Tb_Produtos_Disponibilidade
		Get
			Return Me._Tb_Produtos_Disponibilidade.Entity
		End Get
		Set
			Dim previousValue As Tb_Produtos_Disponibilidade = Me._Tb_Produtos_Disponibilidade.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Produtos_Disponibilidade.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Produtos_Disponibilidade.Entity = Nothing
					previousValue.Tb_Produtos.Remove(Me)
				End If
				Me._Tb_Produtos_Disponibilidade.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Produtos.Add(Me)
					Me._dispoID = value.dispoID
				Else
					Me._dispoID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Produtos_Disponibilidade")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Produtos_Regioes_Entrega_Tb_Produto", Storage:="_Tb_Produtos_Regioes_Entrega", ThisKey:="produtoRegiaoID", OtherKey:="produtoRegiaoID", IsForeignKey:=true)>  _
	Public Property Tb_Produtos_Regioes_Entrega() As Tb_Produtos_Regioes_Entrega
		Get
			Return Me._Tb_Produtos_Regioes_Entrega.Entity
		End Get
		Set
			Dim previousValue As Tb_Produtos_Regioes_Entrega = Me._Tb_Produtos_Regioes_Entrega.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Produtos_Regioes_Entrega.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Produtos_Regioes_Entrega.Entity = Nothing
					previousValue.Tb_Produtos.Remove(Me)
				End If
				Me._Tb_Produtos_Regioes_Entrega.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Produtos.Add(Me)
					Me._produtoRegiaoID = value.produtoRegiaoID
				Else
					Me._produtoRegiaoID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Produtos_Regioes_Entrega")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Regras_Pagamento_Tb_Produto", Storage:="_Tb_Regras_Pagamento", ThisKey:="regraPagtoID", OtherKey:="regraPagtoID", IsForeignKey:=true, DeleteRule:="SET DEFAULT")>  _
	Public Property Tb_Regras_Pagamento() As Tb_Regras_Pagamento
		Get
			Return Me._Tb_Regras_Pagamento.Entity
		End Get
		Set
			Dim previousValue As Tb_Regras_Pagamento = Me._Tb_Regras_Pagamento.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Regras_Pagamento.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Regras_Pagamento.Entity = Nothing
					previousValue.Tb_Produtos.Remove(Me)
				End If
				Me._Tb_Regras_Pagamento.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Produtos.Add(Me)
					Me._regraPagtoID = value.regraPagtoID
				Else
					Me._regraPagtoID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Regras_Pagamento")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub attach_Tb_Avisemes(ByVal entity As Tb_Aviseme)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Avisemes(ByVal entity As Tb_Aviseme)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Brindes_Itens(ByVal entity As Tb_Brindes_Iten)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Brindes_Itens(ByVal entity As Tb_Brindes_Iten)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Estoque_Movimentacaos(ByVal entity As Tb_Estoque_Movimentacao)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Estoque_Movimentacaos(ByVal entity As Tb_Estoque_Movimentacao)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Parceiros_Xml_Produtos(ByVal entity As Tb_Parceiros_Xml_Produto)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Parceiros_Xml_Produtos(ByVal entity As Tb_Parceiros_Xml_Produto)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Produtos_Bundles_Packs(ByVal entity As Tb_Produtos_Bundles_Pack)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Produtos_Bundles_Packs(ByVal entity As Tb_Produtos_Bundles_Pack)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Produtos_Comentarios(ByVal entity As Tb_Produtos_Comentario)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Produtos_Comentarios(ByVal entity As Tb_Produtos_Comentario)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Produtos_Consultas(ByVal entity As Tb_Produtos_Consulta)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Produtos_Consultas(ByVal entity As Tb_Produtos_Consulta)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Produtos_Crosses(ByVal entity As Tb_Produtos_Cross)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Produtos_Crosses(ByVal entity As Tb_Produtos_Cross)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Produtos_Departamentos(ByVal entity As Tb_Produtos_Departamento)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Produtos_Departamentos(ByVal entity As Tb_Produtos_Departamento)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Produtos_Informacoes(ByVal entity As Tb_Produtos_Informacoe)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Produtos_Informacoes(ByVal entity As Tb_Produtos_Informacoe)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Produtos_Medias(ByVal entity As Tb_Produtos_Media)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Produtos_Medias(ByVal entity As Tb_Produtos_Media)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Produtos_Meta_Tags(ByVal entity As Tb_Produtos_Meta_Tag)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Produtos_Meta_Tags(ByVal entity As Tb_Produtos_Meta_Tag)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Produtos_TagClouds(ByVal entity As Tb_Produtos_TagCloud)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Produtos_TagClouds(ByVal entity As Tb_Produtos_TagCloud)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
	
	Private Sub attach_Tb_Produtos_Ratings(ByVal entity As Tb_Produtos_Rating)
		Me.SendPropertyChanging
		entity.Tb_Produto = Me
	End Sub
	
	Private Sub detach_Tb_Produtos_Ratings(ByVal entity As Tb_Produtos_Rating)
		Me.SendPropertyChanging
		entity.Tb_Produto = Nothing
	End Sub
End Class
