Public Class nsp_SelectFormasPagamentoProdutoResult

    Private _pagtoID As Integer

    Private _pagtoNome As String

    Private _regraParcMinima As Decimal

    Private _regraParcSemJuros As Integer

    Private _regraParcComJuros As Integer

    Private _regraParcTaxaJuros As Decimal

    Private _regraParcDesconto As Decimal

    Private _precoTotal As System.Nullable(Of Decimal)

    Public Sub New()
        MyBase.New
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoID", DbType:="Int NOT NULL")>  _
    Public Property pagtoID() As Integer
        Get
            Return Me._pagtoID
        End Get
        Set
            If ((Me._pagtoID = value)  _
                        = false) Then
                Me._pagtoID = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoNome", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property pagtoNome() As String
        Get
            Return Me._pagtoNome
        End Get
        Set
            If (String.Equals(Me._pagtoNome, value) = false) Then
                Me._pagtoNome = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcMinima", DbType:="Money NOT NULL")>  _
    Public Property regraParcMinima() As Decimal
        Get
            Return Me._regraParcMinima
        End Get
        Set
            If ((Me._regraParcMinima = value)  _
                        = false) Then
                Me._regraParcMinima = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcSemJuros", DbType:="Int NOT NULL")>  _
    Public Property regraParcSemJuros() As Integer
        Get
            Return Me._regraParcSemJuros
        End Get
        Set
            If ((Me._regraParcSemJuros = value)  _
                        = false) Then
                Me._regraParcSemJuros = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcComJuros", DbType:="Int NOT NULL")>  _
    Public Property regraParcComJuros() As Integer
        Get
            Return Me._regraParcComJuros
        End Get
        Set
            If ((Me._regraParcComJuros = value)  _
                        = false) Then
                Me._regraParcComJuros = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcTaxaJuros", DbType:="Money NOT NULL")>  _
    Public Property regraParcTaxaJuros() As Decimal
        Get
            Return Me._regraParcTaxaJuros
        End Get
        Set
            If ((Me._regraParcTaxaJuros = value)  _
                        = false) Then
                Me._regraParcTaxaJuros = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcDesconto", DbType:="Money NOT NULL")>  _
    Public Property regraParcDesconto() As Decimal
        Get
            Return Me._regraParcDesconto
        End Get
        Set
            If ((Me._regraParcDesconto = value)  _
                        = false) Then
                Me._regraParcDesconto = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoTotal", DbType:="Money")>  _
    Public Property precoTotal() As System.Nullable(Of Decimal)
        Get
            Return Me._precoTotal
        End Get
        Set
            If (Me._precoTotal.Equals(value) = false) Then
                Me._precoTotal = value
            End If
        End Set
    End Property
End Class
Public Class nsp_ProdutosVitrineRandomResult

    Private _produtoID As Integer

    Private _produtoSKU As String

    Private _produtoNome As String

    Private _produtoDescricao As String

    Private _mediaTypeID As Integer

    Private _mediaTypeUrl As String

    Private _produtoMediaFileName As String

    Private _produtoIndice As Integer

    Private _produtoEstoque As Integer

    Private _produtoEstoqueMinimo As Integer

    Private _produtoBuyButtonType As Integer

    Private _produtoDataCad As Date

    Private _produtoUrlSeo As String

    Private _clientePerfilID As Integer

    Private _precoSemDesconto As System.Nullable(Of Decimal)

    Private _precoComDesconto As Decimal

    Private _produtoNewFromDate As Date

    Private _produtoNewToDate As Date

    Private _freteRegiaoDescricao As String

    Private _freteRegiaoMinCompra As System.Nullable(Of Decimal)

    Private _freteRegiaoDataIni As System.Nullable(Of Date)

    Private _freteRegiaoDataFim As System.Nullable(Of Date)

    Private _freteRegiaoIcone As String

    Private _freteRegiaoID As System.Nullable(Of Integer)

    Private _produtoEstoqueManager As Boolean

    Private _produtoEdicaoLimitada As Boolean

    Private _regraPagtoID As Integer

    Private _Rating As Decimal

    Public Sub New()
        MyBase.New
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoID", DbType:="Int NOT NULL")>  _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=false)>  _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoNome", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false)>  _
    Public Property produtoNome() As String
        Get
            Return Me._produtoNome
        End Get
        Set
            If (String.Equals(Me._produtoNome, value) = false) Then
                Me._produtoNome = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoDescricao", DbType:="NVarChar(450)")>  _
    Public Property produtoDescricao() As String
        Get
            Return Me._produtoDescricao
        End Get
        Set
            If (String.Equals(Me._produtoDescricao, value) = false) Then
                Me._produtoDescricao = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_mediaTypeID", DbType:="Int NOT NULL")>  _
    Public Property mediaTypeID() As Integer
        Get
            Return Me._mediaTypeID
        End Get
        Set
            If ((Me._mediaTypeID = value)  _
                        = false) Then
                Me._mediaTypeID = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_mediaTypeUrl", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)>  _
    Public Property mediaTypeUrl() As String
        Get
            Return Me._mediaTypeUrl
        End Get
        Set
            If (String.Equals(Me._mediaTypeUrl, value) = false) Then
                Me._mediaTypeUrl = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaFileName", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)>  _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoIndice", DbType:="Int NOT NULL")>  _
    Public Property produtoIndice() As Integer
        Get
            Return Me._produtoIndice
        End Get
        Set
            If ((Me._produtoIndice = value)  _
                        = false) Then
                Me._produtoIndice = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoEstoque", DbType:="Int NOT NULL")>  _
    Public Property produtoEstoque() As Integer
        Get
            Return Me._produtoEstoque
        End Get
        Set
            If ((Me._produtoEstoque = value)  _
                        = false) Then
                Me._produtoEstoque = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoEstoqueMinimo", DbType:="Int NOT NULL")>  _
    Public Property produtoEstoqueMinimo() As Integer
        Get
            Return Me._produtoEstoqueMinimo
        End Get
        Set
            If ((Me._produtoEstoqueMinimo = value)  _
                        = false) Then
                Me._produtoEstoqueMinimo = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoBuyButtonType", DbType:="Int NOT NULL")>  _
    Public Property produtoBuyButtonType() As Integer
        Get
            Return Me._produtoBuyButtonType
        End Get
        Set
            If ((Me._produtoBuyButtonType = value)  _
                        = false) Then
                Me._produtoBuyButtonType = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoDataCad", DbType:="SmallDateTime NOT NULL")>  _
    Public Property produtoDataCad() As Date
        Get
            Return Me._produtoDataCad
        End Get
        Set
            If ((Me._produtoDataCad = value)  _
                        = false) Then
                Me._produtoDataCad = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoUrlSeo", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
    Public Property produtoUrlSeo() As String
        Get
            Return Me._produtoUrlSeo
        End Get
        Set
            If (String.Equals(Me._produtoUrlSeo, value) = false) Then
                Me._produtoUrlSeo = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clientePerfilID", DbType:="Int NOT NULL")>  _
    Public Property clientePerfilID() As Integer
        Get
            Return Me._clientePerfilID
        End Get
        Set
            If ((Me._clientePerfilID = value)  _
                        = false) Then
                Me._clientePerfilID = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoSemDesconto", DbType:="Money")>  _
    Public Property precoSemDesconto() As System.Nullable(Of Decimal)
        Get
            Return Me._precoSemDesconto
        End Get
        Set
            If (Me._precoSemDesconto.Equals(value) = false) Then
                Me._precoSemDesconto = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoComDesconto", DbType:="Money NOT NULL")>  _
    Public Property precoComDesconto() As Decimal
        Get
            Return Me._precoComDesconto
        End Get
        Set
            If ((Me._precoComDesconto = value)  _
                        = false) Then
                Me._precoComDesconto = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoNewFromDate", DbType:="SmallDateTime NOT NULL")>  _
    Public Property produtoNewFromDate() As Date
        Get
            Return Me._produtoNewFromDate
        End Get
        Set
            If ((Me._produtoNewFromDate = value)  _
                        = false) Then
                Me._produtoNewFromDate = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoNewToDate", DbType:="SmallDateTime NOT NULL")>  _
    Public Property produtoNewToDate() As Date
        Get
            Return Me._produtoNewToDate
        End Get
        Set
            If ((Me._produtoNewToDate = value)  _
                        = false) Then
                Me._produtoNewToDate = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoDescricao", DbType:="NVarChar(100)")>  _
    Public Property freteRegiaoDescricao() As String
        Get
            Return Me._freteRegiaoDescricao
        End Get
        Set
            If (String.Equals(Me._freteRegiaoDescricao, value) = false) Then
                Me._freteRegiaoDescricao = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoMinCompra", DbType:="Money")>  _
    Public Property freteRegiaoMinCompra() As System.Nullable(Of Decimal)
        Get
            Return Me._freteRegiaoMinCompra
        End Get
        Set
            If (Me._freteRegiaoMinCompra.Equals(value) = false) Then
                Me._freteRegiaoMinCompra = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoDataIni", DbType:="SmallDateTime")>  _
    Public Property freteRegiaoDataIni() As System.Nullable(Of Date)
        Get
            Return Me._freteRegiaoDataIni
        End Get
        Set
            If (Me._freteRegiaoDataIni.Equals(value) = false) Then
                Me._freteRegiaoDataIni = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoDataFim", DbType:="SmallDateTime")>  _
    Public Property freteRegiaoDataFim() As System.Nullable(Of Date)
        Get
            Return Me._freteRegiaoDataFim
        End Get
        Set
            If (Me._freteRegiaoDataFim.Equals(value) = false) Then
                Me._freteRegiaoDataFim = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoIcone", DbType:="VarChar(50)")>  _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoID", DbType:="Int")>  _
    Public Property freteRegiaoID() As System.Nullable(Of Integer)
        Get
            Return Me._freteRegiaoID
        End Get
        Set
            If (Me._freteRegiaoID.Equals(value) = false) Then
                Me._freteRegiaoID = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoEstoqueManager", DbType:="Bit NOT NULL")>  _
    Public Property produtoEstoqueManager() As Boolean
        Get
            Return Me._produtoEstoqueManager
        End Get
        Set
            If ((Me._produtoEstoqueManager = value)  _
                        = false) Then
                Me._produtoEstoqueManager = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoEdicaoLimitada", DbType:="Bit NOT NULL")>  _
    Public Property produtoEdicaoLimitada() As Boolean
        Get
            Return Me._produtoEdicaoLimitada
        End Get
        Set
            If ((Me._produtoEdicaoLimitada = value)  _
                        = false) Then
                Me._produtoEdicaoLimitada = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoID", DbType:="Int NOT NULL")>  _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rating", DbType:="Money NOT NULL")>  _
    Public Property Rating() As Decimal
        Get
            Return Me._Rating
        End Get
        Set
            If ((Me._Rating = value)  _
                        = false) Then
                Me._Rating = value
            End If
        End Set
    End Property
End Class
