''' <summary>
''' Plain data holder for one shelf item. ProdutosPrateleiraSphinx creates one per search match and
''' sets every property. No setter validates a value or relates it to another.
''' </summary>
Public Class ProdutosPrateleiraModel

    ''' <summary>
    ''' Chave da Lojas_Produtos
    ''' </summary>
    Private _produtoID As Integer
    ''' <summary>
    ''' Filled from the search document ID, not from an attribute.
    ''' </summary>
    Public Property ProdutoID() As Integer
        Get
            Return _produtoID
        End Get
        Set(ByVal value As Integer)
            _produtoID = value
        End Set
    End Property

    ''' <summary>
    ''' Código do Produto no Fornecedor
    ''' </summary>
    Private _produtoSKU As String
    Public Property ProdutoSKU() As String
        Get
            Return _produtoSKU
        End Get
        Set(ByVal value As String)
            _produtoSKU = value
        End Set
    End Property

    ''' <summary>
    ''' Nome do Produto
    ''' </summary>
    Private _produtoNome As String
    Public Property ProdutoNome() As String
        Get
            Return _produtoNome
        End Get
        Set(ByVal value As String)
            _produtoNome = value
        End Set
    End Property

    ''' <summary>
    ''' Descrição do Produto
    ''' </summary>
    Private _produtoDescricao As String
    Public Property ProdutoDescricao() As String
        Get
            Return _produtoDescricao
        End Get
        Set(ByVal value As String)
            _produtoDescricao = value
        End Set
    End Property

    ''' <summary>
    ''' MedaType Url do Produto
    ''' </summary>
    Private _mediaTypeUrl As String
    Public Property MediaTypeUrl() As String
        Get
            Return _mediaTypeUrl
        End Get
        Set(ByVal value As String)
            _mediaTypeUrl = value
        End Set
    End Property

    ''' <summary>
    ''' Nome do arquivo de mídia do Produto
    ''' </summary>
    Private _produtoMediaFileName As String
    Public Property ProdutoMediaFileName() As String
        Get
            Return _produtoMediaFileName
        End Get
        Set(ByVal value As String)
            _produtoMediaFileName = value
        End Set
    End Property

    ''' <summary>
    ''' Quantidade disponível em estoque
    ''' </summary>
    Private _produtoEstoque As Integer
    Public Property ProdutoEstoque() As Integer
        Get
            Return _produtoEstoque
        End Get
        Set(ByVal value As Integer)
            _produtoEstoque = value
        End Set
    End Property

    ''' <summary>
    ''' Ponto para requerer compra de mais unidades
    ''' </summary>
    Private _produtoEstoqueMinimo As Integer
    ''' <summary>
    ''' Stored as given. Nothing here compares it with ProdutoEstoque.
    ''' </summary>
    Public Property ProdutoEstoqueMinimo() As Integer
        Get
            Return _produtoEstoqueMinimo
        End Get
        Set(ByVal value As Integer)
            _produtoEstoqueMinimo = value
        End Set
    End Property

    ''' <summary>
    ''' Endereço Www do produto
    ''' </summary>
    Private _produtoUrlSeo As String
    Public Property ProdutoUrlSeo() As String
        Get
            Return _produtoUrlSeo
        End Get
        Set(ByVal value As String)
            _produtoUrlSeo = value
        End Set
    End Property

    ''' <summary>
    ''' Preço sem desconto
    ''' </summary>
    Private _precoSemDesconto As Nullable(Of Decimal)
    ''' <summary>
    ''' Nullable, but the search loader always assigns a CDec result, so an item it builds never
    ''' holds Nothing here.
    ''' </summary>
    Public Property PrecoSemDesconto() As Nullable(Of Decimal)
        Get
            Return _precoSemDesconto
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _precoSemDesconto = value
        End Set
    End Property

    ''' <summary>
    ''' preço com desconto
    ''' </summary>
    Private _precoComDesconto As Decimal
    ''' <summary>
    ''' Unlike PrecoSemDesconto this is not nullable, so an unset value reads as 0. Nothing compares
    ''' the two prices.
    ''' </summary>
    Public Property PrecoComDesconto() As Decimal
        Get
            Return _precoComDesconto
        End Get
        Set(ByVal value As Decimal)
            _precoComDesconto = value
        End Set
    End Property

    ''' <summary>
    ''' Data de vigencia para mostrar na prateleira como novo
    ''' </summary>
    Private _produtoNewFromDate As Date
    ''' <summary>
    ''' Not nullable, so an unset value reads as Date.MinValue. Nothing checks that it falls before
    ''' ProdutoNewToDate.
    ''' </summary>
    Public Property ProdutoNewFromDate() As Date
        Get
            Return _produtoNewFromDate
        End Get
        Set(ByVal value As Date)
            _produtoNewFromDate = value
        End Set
    End Property

    ''' <summary>
    ''' Data do término do período para mostrar na prateleira como novo
    ''' </summary>
    Private _produtoNewToDate As Date
    ''' <summary>
    ''' Also reads as Date.MinValue when unset, which is earlier than any real start date.
    ''' </summary>
    Public Property ProdutoNewToDate() As Date
        Get
            Return _produtoNewToDate
        End Get
        Set(ByVal value As Date)
            _produtoNewToDate = value
        End Set
    End Property

    ''' <summary>
    ''' Frete para região no período - (Fk)
    ''' </summary>
    Private _freteRegiaoMinCompra As Nullable(Of Decimal)
    ''' <summary>
    ''' Like FreteRegiaoDataIni and FreteRegiaoDataFim, the search loader always fills this, so
    ''' Nothing appears only when other code sets it.
    ''' </summary>
    Public Property FreteRegiaoMinCompra() As Nullable(Of Decimal)
        Get
            Return _freteRegiaoMinCompra
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            _freteRegiaoMinCompra = value
        End Set
    End Property

    ''' <summary>
    ''' Data Inicio da região em promoção ou evento
    ''' </summary>
    Private _freteRegiaoDataIni As Nullable(Of Date)
    Public Property FreteRegiaoDataIni() As Nullable(Of Date)
        Get
            Return _freteRegiaoDataIni
        End Get
        Set(ByVal value As Nullable(Of Date))
            _freteRegiaoDataIni = value
        End Set
    End Property

    ''' <summary>
    ''' Data Final da região em promoção ou evento
    ''' </summary>
    Private _freteRegiaoDataFim As Nullable(Of Date)
    Public Property FreteRegiaoDataFim() As Nullable(Of Date)
        Get
            Return _freteRegiaoDataFim
        End Get
        Set(ByVal value As Nullable(Of Date))
            _freteRegiaoDataFim = value
        End Set
    End Property

    ''' <summary>
    ''' Caminho do ícone para a região especificada
    ''' </summary>
    Private _freteRegiaoIcone As String
    Public Property FreteRegiaoIcone() As String
        Get
            Return _freteRegiaoIcone
        End Get
        Set(ByVal value As String)
            _freteRegiaoIcone = value
        End Set
    End Property

    ''' <summary>
    ''' ID da região da promoção ou evento
    ''' </summary>
    Private _freteRegiaoID As Nullable(Of Integer)
    ''' <summary>
    ''' Filled by the loader from an integer attribute.
    ''' </summary>
    Public Property FreteRegiaoID() As Nullable(Of Integer)
        Get
            Return _freteRegiaoID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            _freteRegiaoID = value
        End Set
    End Property

    ''' <summary>
    ''' Habilita o estoque manual
    ''' </summary>
    Private _produtoEstoqueManager As Boolean
    Public Property ProdutoEstoqueManager() As Boolean
        Get
            Return _produtoEstoqueManager
        End Get
        Set(ByVal value As Boolean)
            _produtoEstoqueManager = value
        End Set
    End Property

    ''' <summary>
    ''' Habilita ou não edição limitada no produto - Pré-venda
    ''' </summary>
    Private _produtoEdicaoLimitada As Boolean
    Public Property ProdutoEdicaoLimitada() As Boolean
        Get
            Return _produtoEdicaoLimitada
        End Get
        Set(ByVal value As Boolean)
            _produtoEdicaoLimitada = value
        End Set
    End Property

    ''' <summary>
    ''' ID da regra de pagamento
    ''' </summary>
    Private _regraPagtoID As Integer
    Public Property RegraPagtoID() As Integer
        Get
            Return _regraPagtoID
        End Get
        Set(ByVal value As Integer)
            _regraPagtoID = value
        End Set
    End Property

    ''' <summary>
    ''' Rating médio do Produto
    ''' </summary>
    Private _Rating As Decimal
    ''' <summary>
    ''' The loader converts this from a float attribute. No range is enforced.
    ''' </summary>
    Public Property Rating() As Decimal
        Get
            Return _Rating
        End Get
        Set(ByVal value As Decimal)
            _Rating = value
        End Set
    End Property

End Class
