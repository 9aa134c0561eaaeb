' Maps each row of the view dbo.nsvw_ProdutosVitrine onto one nsvw_ProdutosVitrine object through
' LINQ to SQL attributes, with each column written straight into the private field named by its
' Storage argument. The class holds no logic beyond its properties: each setter stores a value
' only when it differs from the current one and raises no events. No column is marked
' IsPrimaryKey, so LINQ to SQL cannot submit changes for these rows. NOT NULL columns map to
' non-nullable Integer, Decimal, Boolean and DateTime fields, and LINQ to SQL throws while reading
' if the view returns NULL for any of them.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq


 
<Table(Name:="dbo.nsvw_ProdutosVitrine")> _
Public Class nsvw_ProdutosVitrine
    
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
    
    ''' <summary>
    ''' Date and DateTime are the same .NET type. All three NOT NULL date columns here are
    ''' SmallDateTime, which spans 1900-01-01 through 2079-06-06 at one-minute precision, so a time
    ''' of 10:15:45 is held by the column as 10:16.
    ''' </summary>
    Private _produtoDataCad As DateTime
    
    Private _produtoUrlSeo As String
    
    Private _clientePerfilID As Integer
    
    ''' <summary>
    ''' precoSemDesconto may be NULL and reads as Nothing. precoComDesconto below is Money NOT NULL
    ''' and holds a Decimal, 0 on a new object.
    ''' </summary>
    Private _precoSemDesconto As System.Nullable(Of Decimal)
    
    Private _precoComDesconto As Decimal
    
    Private _produtoNewFromDate As Date
    
    Private _produtoNewToDate As Date
    
    ''' <summary>
    ''' Every freteRegiao column is nullable, so a row can carry Nothing in each of them. Strings
    ''' use Nothing, and the other types use Nullable(Of T).
    ''' </summary>
    Private _freteRegiaoDescricao As String
    
    Private _freteRegiaoMinCompra As System.Nullable(Of Decimal)
    
    Private _freteRegiaoDataIni As System.Nullable(Of DateTime)
    
    Private _freteRegiaoDataFim As System.Nullable(Of DateTime)
    
    Private _freteRegiaoIcone As String
    
    Private _freteRegiaoID As System.Nullable(Of Integer)
    
    Private _produtoEstoqueManager As Boolean
    
    Private _produtoEdicaoLimitada As Boolean
    
    Private _regraPagtoID As Integer
    
    ''' <summary>
    ''' Here Rating is declared Decimal and Money NOT NULL, whereas the same-named Rating in
    ''' nsvw_ProdutosRatingCliente is nullable.
    ''' </summary>
    Private _Rating As Decimal
    
    ''' <summary>
    ''' MyBase.New only runs the Object constructor, so every field starts at its default: 0, False,
    ''' Nothing, or DateTime.MinValue for the date fields. DateTime.MinValue lies outside
    ''' SmallDateTime's range.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_produtoID", DbType:="Int NOT NULL")> _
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
    
    ''' <summary>
    ''' VarChar(25) NOT NULL. CanBeNull:=false marks the column non-nullable, though String still
    ''' accepts Nothing in this setter.
    ''' </summary>
    <Column(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=false)> _
    Public Property produtoSKU() As String
        Get
            Return Me._produtoSKU
        End Get
        Set
            ' String.Equals(a, b) is ordinal and case-sensitive and handles Nothing on either
            ' side. So "sku" over "SKU" is stored, and Nothing over Nothing is skipped.
            If ([String].Equals(Me._produtoSKU, value) = false) Then
                Me._produtoSKU = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoNome", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false)> _
    Public Property produtoNome() As String
        Get
            Return Me._produtoNome
        End Get
        Set
            If ([String].Equals(Me._produtoNome, value) = false) Then
                Me._produtoNome = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike produtoNome, produtoDescricao may be NULL and read as Nothing. It allows up to 450
    ''' Unicode characters.
    ''' </summary>
    <Column(Storage:="_produtoDescricao", DbType:="NVarChar(450)")> _
    Public Property produtoDescricao() As String
        Get
            Return Me._produtoDescricao
        End Get
        Set
            If ([String].Equals(Me._produtoDescricao, value) = false) Then
                Me._produtoDescricao = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_mediaTypeID", DbType:="Int NOT NULL")> _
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
    
    ''' <summary>
    ''' mediaTypeUrl and produtoMediaFileName are both VarChar(300) NOT NULL. The class keeps them
    ''' as separate values and builds nothing from them.
    ''' </summary>
    <Column(Storage:="_mediaTypeUrl", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)> _
    Public Property mediaTypeUrl() As String
        Get
            Return Me._mediaTypeUrl
        End Get
        Set
            If ([String].Equals(Me._mediaTypeUrl, value) = false) Then
                Me._mediaTypeUrl = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoMediaFileName", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)> _
    Public Property produtoMediaFileName() As String
        Get
            Return Me._produtoMediaFileName
        End Get
        Set
            If ([String].Equals(Me._produtoMediaFileName, value) = false) Then
                Me._produtoMediaFileName = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoIndice", DbType:="Int NOT NULL")> _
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
    
    ''' <summary>
    ''' produtoEstoque and produtoEstoqueMinimo are separate NOT NULL Integers. The class keeps both
    ''' as plain numbers and derives nothing from them.
    ''' </summary>
    <Column(Storage:="_produtoEstoque", DbType:="Int NOT NULL")> _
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
    
    <Column(Storage:="_produtoEstoqueMinimo", DbType:="Int NOT NULL")> _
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
    
    <Column(Storage:="_produtoBuyButtonType", DbType:="Int NOT NULL")> _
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
    
    <Column(Storage:="_produtoDataCad", DbType:="SmallDateTime NOT NULL")> _
    Public Property produtoDataCad() As DateTime
        Get
            Return Me._produtoDataCad
        End Get
        Set
            ' VB = on DateTime compares ticks and ignores Kind. Setting the same ticks tagged Utc
            ' over a Local value is therefore skipped, and the stored Kind stays Local.
            If ((Me._produtoDataCad = value)  _
                        = false) Then
                Me._produtoDataCad = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoUrlSeo", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)> _
    Public Property produtoUrlSeo() As String
        Get
            Return Me._produtoUrlSeo
        End Get
        Set
            If ([String].Equals(Me._produtoUrlSeo, value) = false) Then
                Me._produtoUrlSeo = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_clientePerfilID", DbType:="Int NOT NULL")> _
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
    
    <Column(Storage:="_precoSemDesconto", DbType:="Money")> _
    Public Property precoSemDesconto() As System.Nullable(Of Decimal)
        Get
            Return Me._precoSemDesconto
        End Get
        Set
            ' Nullable(Of Decimal).Equals boxes value. With Nothing stored, assigning Nothing is
            ' skipped, while 0D is a different value and is stored.
            If (Me._precoSemDesconto.Equals(value) = false) Then
                Me._precoSemDesconto = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_precoComDesconto", DbType:="Money NOT NULL")> _
    Public Property precoComDesconto() As Decimal
        Get
            Return Me._precoComDesconto
        End Get
        Set
            ' Decimal = compares only the numeric value. With 10.5 stored, setting 10.50 is
            ' skipped and the field keeps the scale of 10.5.
            If ((Me._precoComDesconto = value)  _
                        = false) Then
                Me._precoComDesconto = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' produtoNewFromDate and produtoNewToDate are NOT NULL SmallDateTime, so every row read
    ''' carries both dates. The class compares neither with the other nor with the current time.
    ''' </summary>
    <Column(Storage:="_produtoNewFromDate", DbType:="SmallDateTime NOT NULL")> _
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
    
    <Column(Storage:="_produtoNewToDate", DbType:="SmallDateTime NOT NULL")> _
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
    
    <Column(Storage:="_freteRegiaoDescricao", DbType:="NVarChar(100)")> _
    Public Property freteRegiaoDescricao() As String
        Get
            Return Me._freteRegiaoDescricao
        End Get
        Set
            If ([String].Equals(Me._freteRegiaoDescricao, value) = false) Then
                Me._freteRegiaoDescricao = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_freteRegiaoMinCompra", DbType:="Money")> _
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
    
    <Column(Storage:="_freteRegiaoDataIni", DbType:="SmallDateTime")> _
    Public Property freteRegiaoDataIni() As System.Nullable(Of DateTime)
        Get
            Return Me._freteRegiaoDataIni
        End Get
        Set
            ' Nullable(Of DateTime).Equals compares ticks when both sides have values. A change of
            ' Kind alone is therefore skipped, just as in the non-nullable date setters.
            If (Me._freteRegiaoDataIni.Equals(value) = false) Then
                Me._freteRegiaoDataIni = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_freteRegiaoDataFim", DbType:="SmallDateTime")> _
    Public Property freteRegiaoDataFim() As System.Nullable(Of DateTime)
        Get
            Return Me._freteRegiaoDataFim
        End Get
        Set
            If (Me._freteRegiaoDataFim.Equals(value) = false) Then
                Me._freteRegiaoDataFim = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_freteRegiaoIcone", DbType:="VarChar(50)")> _
    Public Property freteRegiaoIcone() As String
        Get
            Return Me._freteRegiaoIcone
        End Get
        Set
            If ([String].Equals(Me._freteRegiaoIcone, value) = false) Then
                Me._freteRegiaoIcone = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_freteRegiaoID", DbType:="Int")> _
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
    
    ''' <summary>
    ''' Bit NOT NULL maps to Boolean, so a NULL from the view cannot be represented here. A new
    ''' object starts False.
    ''' </summary>
    <Column(Storage:="_produtoEstoqueManager", DbType:="Bit NOT NULL")> _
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
    
    <Column(Storage:="_produtoEdicaoLimitada", DbType:="Bit NOT NULL")> _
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
    
    ''' <summary>
    ''' regraPagtoID is Int NOT NULL, unlike the nullable freteRegiaoID above. It holds 0 on an
    ''' unfilled object or when the view returns 0.
    ''' </summary>
    <Column(Storage:="_regraPagtoID", DbType:="Int NOT NULL")> _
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
    ''' As Money, Rating holds at most four decimal places, so a value of 4.33333 held by the column
    ''' reaches this field as 4.3333.
    ''' </summary>
    <Column(Storage:="_Rating", DbType:="Money NOT NULL")> _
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
