' Represents one row of the database view dbo.nsvw_ProdutosSearchByTag as a LINQ to SQL object.
' Each row carries product, media, stock, price, freight-region and payment-rule columns alongside
' a tagName. Each column lives in a private field that its ColumnAttribute names as Storage. When
' LINQ to SQL materializes a query result, it therefore writes straight into the fields and no
' setter code runs. The setters matter only for code that builds or edits instances itself, and
' each one writes its field only when the incoming value differs. No member is marked IsPrimaryKey
' and no change events are raised, so LINQ to SQL gives these objects no identity for tracking or
' updates.
Imports System.Data.Linq.Mapping
''' <summary>
''' The Name must match the view in the dbo schema exactly. LINQ to SQL builds its SELECT from this
''' string, so if the view is renamed without changing it, every query against the class fails when
''' it executes.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.nsvw_ProdutosSearchByTag")> _
Public Class nsvw_ProdutosSearchByTag
    
    ''' <summary>
    ''' LINQ to SQL writes the backing fields directly through the Storage names below. Renaming a
    ''' field without updating the matching Storage string therefore breaks mapping at run time
    ''' rather than at compile time.
    ''' </summary>
    Private _produtoID As Integer
    
    Private _produtoSKU As String
    
    Private _tagName As String
    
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
    
    ''' <summary>
    ''' Unlike _precoComDesconto, this field is Nullable, matching its Money column without NOT
    ''' NULL. A row with no value yields Nothing rather than 0, so callers must check HasValue
    ''' before reading Value.
    ''' </summary>
    Private _precoSemDesconto As Nullable(Of Decimal)
    
    Private _precoComDesconto As Decimal
    
    Private _produtoNewFromDate As Date
    
    Private _produtoNewToDate As Date
    
    Private _freteRegiaoDescricao As String
    
    Private _freteRegiaoMinCompra As Nullable(Of Decimal)
    
    Private _freteRegiaoDataIni As Nullable(Of Date)
    
    Private _freteRegiaoDataFim As Nullable(Of Date)
    
    Private _freteRegiaoIcone As String
    
    Private _freteRegiaoID As Nullable(Of Integer)
    
    Private _produtoEstoqueManager As Boolean
    
    Private _produtoEdicaoLimitada As Boolean
    
    Private _regraPagtoID As Integer
    
    ''' <summary>
    ''' LINQ to SQL needs a public parameterless constructor so it can create one instance per
    ''' result row before filling the fields. It only calls the base Object constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' No Name is given, so the column read defaults to the property name, and renaming produtoID
    ''' changes the SQL column requested. Int NOT NULL maps to a plain Integer, and a NULL coming
    ''' back here would make materialization throw instead of yielding 0.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoID", DbType:="Int NOT NULL")> _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set(ByVal value As Integer)
            ' The equality test only skips a redundant assignment. Nothing else happens on a
            ' change, so assigning the same value again is harmless and a new value affects only
            ' the field.
            If ((Me._produtoID = value)  _
                        = false) Then
                Me._produtoID = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CanBeNull:=False declares the column non-nullable to LINQ to SQL, yet a freshly constructed
    ''' instance still holds Nothing here until a row or a caller fills it. The setter does not
    ''' enforce the 25-character width.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=false)> _
    Public Property produtoSKU() As String
        Get
            Return Me._produtoSKU
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals copes with Nothing on either side. Nothing against Nothing
            ' counts as equal and is skipped, while Nothing against an empty string counts as
            ' different and is stored. The comparison is ordinal and case-sensitive, so "abc"
            ' replacing "ABC" is written.
            If (String.Equals(Me._produtoSKU, value) = false) Then
                Me._produtoSKU = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)> _
    Public Property tagName() As String
        Get
            Return Me._tagName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._tagName, value) = false) Then
                Me._tagName = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoNome", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false)> _
    Public Property produtoNome() As String
        Get
            Return Me._produtoNome
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoNome, value) = false) Then
                Me._produtoNome = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This column has neither NOT NULL nor CanBeNull:=False, so the description may come back as
    ''' Nothing for a row, and code that formats it must handle that case.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoDescricao", DbType:="NVarChar(450)")> _
    Public Property produtoDescricao() As String
        Get
            Return Me._produtoDescricao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoDescricao, value) = false) Then
                Me._produtoDescricao = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_mediaTypeID", DbType:="Int NOT NULL")> _
    Public Property mediaTypeID() As Integer
        Get
            Return Me._mediaTypeID
        End Get
        Set(ByVal value As Integer)
            If ((Me._mediaTypeID = value)  _
                        = false) Then
                Me._mediaTypeID = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_mediaTypeUrl", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)> _
    Public Property mediaTypeUrl() As String
        Get
            Return Me._mediaTypeUrl
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._mediaTypeUrl, value) = false) Then
                Me._mediaTypeUrl = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaFileName", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)> _
    Public Property produtoMediaFileName() As String
        Get
            Return Me._produtoMediaFileName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoMediaFileName, value) = false) Then
                Me._produtoMediaFileName = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoIndice", DbType:="Int NOT NULL")> _
    Public Property produtoIndice() As Integer
        Get
            Return Me._produtoIndice
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoIndice = value)  _
                        = false) Then
                Me._produtoIndice = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoEstoque", DbType:="Int NOT NULL")> _
    Public Property produtoEstoque() As Integer
        Get
            Return Me._produtoEstoque
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoEstoque = value)  _
                        = false) Then
                Me._produtoEstoque = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoEstoqueMinimo", DbType:="Int NOT NULL")> _
    Public Property produtoEstoqueMinimo() As Integer
        Get
            Return Me._produtoEstoqueMinimo
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoEstoqueMinimo = value)  _
                        = false) Then
                Me._produtoEstoqueMinimo = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoBuyButtonType", DbType:="Int NOT NULL")> _
    Public Property produtoBuyButtonType() As Integer
        Get
            Return Me._produtoBuyButtonType
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoBuyButtonType = value)  _
                        = false) Then
                Me._produtoBuyButtonType = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' SmallDateTime keeps only whole minutes in the database, so values read from the view have
    ''' zero seconds. A Date with seconds assigned in code keeps them in memory.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoDataCad", DbType:="SmallDateTime NOT NULL")> _
    Public Property produtoDataCad() As Date
        Get
            Return Me._produtoDataCad
        End Get
        Set(ByVal value As Date)
            ' Date equality compares ticks only and ignores Kind. Assigning the same clock value
            ' marked Utc over one marked Local is therefore skipped, and the old Kind stays.
            If ((Me._produtoDataCad = value)  _
                        = false) Then
                Me._produtoDataCad = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoUrlSeo", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)> _
    Public Property produtoUrlSeo() As String
        Get
            Return Me._produtoUrlSeo
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoUrlSeo, value) = false) Then
                Me._produtoUrlSeo = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clientePerfilID", DbType:="Int NOT NULL")> _
    Public Property clientePerfilID() As Integer
        Get
            Return Me._clientePerfilID
        End Get
        Set(ByVal value As Integer)
            If ((Me._clientePerfilID = value)  _
                        = false) Then
                Me._clientePerfilID = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Nothing here means the row had NULL, which is distinct from a stored 0.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoSemDesconto", DbType:="Money")> _
    Public Property precoSemDesconto() As Nullable(Of Decimal)
        Get
            Return Me._precoSemDesconto
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            ' Nullable(Of Decimal).Equals treats two empty values as equal and an empty value as
            ' unequal to 0, so switching between Nothing and 0 always writes. Two present values
            ' are compared numerically, so 5.0 replacing 5.00 is skipped and the field keeps 5.00.
            If (_precoSemDesconto.Equals(value) = false) Then
                Me._precoSemDesconto = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Money NOT NULL maps to a plain Decimal, so a NULL from the view would make materialization
    ''' throw, whereas precoSemDesconto accepts NULL.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoComDesconto", DbType:="Money NOT NULL")> _
    Public Property precoComDesconto() As Decimal
        Get
            Return Me._precoComDesconto
        End Get
        Set(ByVal value As Decimal)
            ' Decimal = compares by value, not by scale. With the field at 10.50, assigning 10.5
            ' is skipped, so the stored value still formats as 10.50.
            If ((Me._precoComDesconto = value)  _
                        = false) Then
                Me._precoComDesconto = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' produtoNewFromDate and produtoNewToDate are both NOT NULL, so every row carries both dates.
    ''' Nothing in this class checks that the first is not later than the second.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoNewFromDate", DbType:="SmallDateTime NOT NULL")> _
    Public Property produtoNewFromDate() As Date
        Get
            Return Me._produtoNewFromDate
        End Get
        Set(ByVal value As Date)
            If ((Me._produtoNewFromDate = value)  _
                        = false) Then
                Me._produtoNewFromDate = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoNewToDate", DbType:="SmallDateTime NOT NULL")> _
    Public Property produtoNewToDate() As Date
        Get
            Return Me._produtoNewToDate
        End Get
        Set(ByVal value As Date)
            If ((Me._produtoNewToDate = value)  _
                        = false) Then
                Me._produtoNewToDate = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' All six freteRegiao columns are nullable (string, Money, SmallDateTime and Int), so a row
    ''' can arrive with any or all of them empty. Each one must be tested for Nothing on its own.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoDescricao", DbType:="NVarChar(100)")> _
    Public Property freteRegiaoDescricao() As String
        Get
            Return Me._freteRegiaoDescricao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._freteRegiaoDescricao, value) = false) Then
                Me._freteRegiaoDescricao = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoMinCompra", DbType:="Money")> _
    Public Property freteRegiaoMinCompra() As Nullable(Of Decimal)
        Get
            Return Me._freteRegiaoMinCompra
        End Get
        Set(ByVal value As Nullable(Of Decimal))
            ' This uses the same Nullable comparison as precoSemDesconto: moving between Nothing
            ' and 0 writes, while equal amounts with different scale do not.
            If (_freteRegiaoMinCompra.Equals(value) = false) Then
                Me._freteRegiaoMinCompra = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' freteRegiaoDataIni and freteRegiaoDataFim are nullable independently, so either end of the
    ''' period can be empty. No ordering between them is enforced here.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoDataIni", DbType:="SmallDateTime")> _
    Public Property freteRegiaoDataIni() As Nullable(Of Date)
        Get
            Return Me._freteRegiaoDataIni
        End Get
        Set(ByVal value As Nullable(Of Date))
            If (_freteRegiaoDataIni.Equals(value) = false) Then
                Me._freteRegiaoDataIni = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoDataFim", DbType:="SmallDateTime")> _
    Public Property freteRegiaoDataFim() As Nullable(Of Date)
        Get
            Return Me._freteRegiaoDataFim
        End Get
        Set(ByVal value As Nullable(Of Date))
            If (_freteRegiaoDataFim.Equals(value) = false) Then
                Me._freteRegiaoDataFim = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoIcone", DbType:="VarChar(50)")> _
    Public Property freteRegiaoIcone() As String
        Get
            Return Me._freteRegiaoIcone
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._freteRegiaoIcone, value) = false) Then
                Me._freteRegiaoIcone = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This is Nullable(Of Integer) because the Int column allows NULL, whereas produtoID,
    ''' mediaTypeID, clientePerfilID and regraPagtoID are NOT NULL and use plain Integer.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoID", DbType:="Int")> _
    Public Property freteRegiaoID() As Nullable(Of Integer)
        Get
            Return Me._freteRegiaoID
        End Get
        Set(ByVal value As Nullable(Of Integer))
            If (_freteRegiaoID.Equals(value) = false) Then
                Me._freteRegiaoID = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Bit NOT NULL maps to a Boolean that is always True or False. The setter writes only when the
    ''' value flips.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoEstoqueManager", DbType:="Bit NOT NULL")> _
    Public Property produtoEstoqueManager() As Boolean
        Get
            Return Me._produtoEstoqueManager
        End Get
        Set(ByVal value As Boolean)
            If ((Me._produtoEstoqueManager = value)  _
                        = false) Then
                Me._produtoEstoqueManager = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoEdicaoLimitada", DbType:="Bit NOT NULL")> _
    Public Property produtoEdicaoLimitada() As Boolean
        Get
            Return Me._produtoEdicaoLimitada
        End Get
        Set(ByVal value As Boolean)
            If ((Me._produtoEdicaoLimitada = value)  _
                        = false) Then
                Me._produtoEdicaoLimitada = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This is the last mapped column. Property order carries no meaning for LINQ to SQL, which
    ''' matches columns by name rather than by position.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoID", DbType:="Int NOT NULL")> _
    Public Property regraPagtoID() As Integer
        Get
            Return Me._regraPagtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._regraPagtoID = value)  _
                        = false) Then
                Me._regraPagtoID = value
            End If
        End Set
    End Property
    
End Class
