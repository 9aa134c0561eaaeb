Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' Row of a database view. No column is marked as primary key, so LINQ to SQL does not track these
''' objects and refuses inserts, updates and deletes against this table.
''' </summary>
<Table(Name:="dbo.nsvw_ProdutosPrateleiras")> _
Public Class nsvw_ProdutosPrateleira
    
    ''' <summary>
    ''' produtoID is not declared a key, so nothing in this mapping ensures one row per product.
    ''' </summary>
    Private _produtoID As Integer
    
    ''' <summary>
    ''' Each private field is the Storage target named in its Column attribute. LINQ to SQL writes
    ''' query results straight into the field, so the property setters do not run while rows are
    ''' loaded, and any logic added to a setter would not see loaded values.
    ''' </summary>
    Private _produtoSKU As String
    
    Private _produtoNome As String
    
    Private _produtoDescricao As String
    
    Private _departID As Integer
    
    Private _mediaTypeID As Integer
    
    Private _mediaTypeUrl As String
    
    Private _produtoMediaFileName As String
    
    Private _produtoIndice As Integer
    
    Private _produtoEstoque As Integer
    
    Private _produtoEstoqueMinimo As Integer
    
    Private _produtoBuyButtonType As Integer
    
    Private _produtoDataCad As DateTime
    
    Private _produtoUrlSeo As String
    
    Private _clientePerfilID As Integer
    
    ''' <summary>
    ''' Nullable because the Money column allows NULL. An empty value means the view returned NULL,
    ''' which is not the same as a price of zero.
    ''' </summary>
    Private _precoSemDesconto As System.Nullable(Of Decimal)
    
    Private _precoComDesconto As Decimal
    
    Private _produtoNewFromDate As DateTime
    
    Private _produtoNewToDate As DateTime
    
    Private _freteRegiaoDescricao As String
    
    ''' <summary>
    ''' Nullable like the other shipping-region fields. An empty value means there is no minimum
    ''' purchase figure for the row, so it must not be read as 0.
    ''' </summary>
    Private _freteRegiaoMinCompra As System.Nullable(Of Decimal)
    
    Private _freteRegiaoDataIni As System.Nullable(Of DateTime)
    
    Private _freteRegiaoDataFim As System.Nullable(Of DateTime)
    
    Private _freteRegiaoIcone As String
    
    ''' <summary>
    ''' The only nullable Integer here. The other IDs are plain Integers that read 0 until a query
    ''' fills them.
    ''' </summary>
    Private _freteRegiaoID As System.Nullable(Of Integer)
    
    Private _produtoEstoqueManager As Boolean
    
    Private _produtoEdicaoLimitada As Boolean
    
    Private _produtoKeywords As String
    
    Private _regraPagtoID As Integer
    
    Private _Rating As Decimal
    
    Private _qtdVariacoes As Integer
    
    ''' <summary>
    ''' Long rather than Integer, matching the BigInt column, so sums above the Integer range still
    ''' fit.
    ''' </summary>
    Private _estoqueVariacoes As Long
    
    ''' <summary>
    ''' Used when rows are materialized. The setters below only fill fields and raise no
    ''' notifications, so an edit stays in memory and never reaches the database.
    ''' </summary>
    Public Sub New() 
        ' Only the Object constructor runs, so every field keeps its default until a query fills
        ' it. Strings are Nothing even where the column is NOT NULL, numbers are 0, Nullables are
        ' empty, and dates are DateTime.MinValue (year 1), which lies below the SmallDateTime
        ' range that starts at 1900-01-01.
        MyBase.New
    End Sub
    
    <Column(Storage:="_produtoID", DbType:="Int NOT NULL")>  _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set
            ' Plain value comparison: assigning 7 over 7 skips the write and assigning 8 stores
            ' it. No event or change tracking follows either way.
            If ((Me._produtoID = value)  _
                        = false) Then
                Me._produtoID = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The SKU holds at most 25 characters.
    ''' </summary>
    <Column(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=false)>  _
    Public Property produtoSKU() As String
        Get
            Return Me._produtoSKU
        End Get
        Set
            ' The shared String.Equals accepts Nothing on either side and compares ordinally.
            ' Nothing against Nothing is equal and skips the write, while Nothing against an empty
            ' string, or "abc" against "ABC", counts as different and is stored.
            If (String.Equals(Me._produtoSKU, value) = false) Then
                Me._produtoSKU = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike produtoSKU this column is NVarChar, so it can hold Unicode text. The 150-character
    ''' limit in DbType is not checked when the setter runs.
    ''' </summary>
    <Column(Storage:="_produtoNome", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false)>  _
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
    
    ''' <summary>
    ''' The description may be Nothing, as may produtoKeywords, unlike the NOT NULL strings here.
    ''' Callers must handle Nothing before using either.
    ''' </summary>
    <Column(Storage:="_produtoDescricao", DbType:="NVarChar(450)")>  _
    Public Property produtoDescricao() As String
        Get
            Return Me._produtoDescricao
        End Get
        Set
            ' Assigning Nothing over an existing description stores Nothing. It is not turned into
            ' an empty string, so callers reading it later still need the Nothing check.
            If (String.Equals(Me._produtoDescricao, value) = false) Then
                Me._produtoDescricao = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' NOT NULL means a loaded row always supplies a value, so a 0 read here on a loaded row came
    ''' from the view itself and not from a missing value.
    ''' </summary>
    <Column(Storage:="_departID", DbType:="Int NOT NULL")>  _
    Public Property departID() As Integer
        Get
            Return Me._departID
        End Get
        Set
            If ((Me._departID = value)  _
                        = false) Then
                Me._departID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_mediaTypeID", DbType:="Int NOT NULL")>  _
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
    
    <Column(Storage:="_mediaTypeUrl", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)>  _
    Public Property mediaTypeUrl() As String
        Get
            ' The URL is returned as stored. This class does not combine it with
            ' produtoMediaFileName or with any other column.
            Return Me._mediaTypeUrl
        End Get
        Set
            If (String.Equals(Me._mediaTypeUrl, value) = false) Then
                Me._mediaTypeUrl = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoMediaFileName", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)>  _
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
    
    <Column(Storage:="_produtoIndice", DbType:="Int NOT NULL")>  _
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
    
    <Column(Storage:="_produtoEstoque", DbType:="Int NOT NULL")>  _
    Public Property produtoEstoque() As Integer
        Get
            Return Me._produtoEstoque
        End Get
        Set
            ' Stock is a signed Integer. Nothing here stops it from being negative or lower than
            ' produtoEstoqueMinimo, so a row is kept whatever values the view returns.
            If ((Me._produtoEstoque = value)  _
                        = false) Then
                Me._produtoEstoque = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoEstoqueMinimo", DbType:="Int NOT NULL")>  _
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
    
    ''' <summary>
    ''' Stored as a raw Integer. The class defines no enumeration or range for it, so any value the
    ''' view returns is kept without checking.
    ''' </summary>
    <Column(Storage:="_produtoBuyButtonType", DbType:="Int NOT NULL")>  _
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
    
    ''' <summary>
    ''' SmallDateTime is kept to the minute, so this value and the two produtoNew dates carry no
    ''' seconds.
    ''' </summary>
    <Column(Storage:="_produtoDataCad", DbType:="SmallDateTime NOT NULL")>  _
    Public Property produtoDataCad() As DateTime
        Get
            Return Me._produtoDataCad
        End Get
        Set
            ' DateTime equality compares ticks only and ignores Kind. Assigning an instant with
            ' equal ticks but a different Kind is skipped, and the old Kind stays.
            If ((Me._produtoDataCad = value)  _
                        = false) Then
                Me._produtoDataCad = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' A loaded row never gives Nothing here. An instance built with New and not yet filled does,
    ''' because the constructor sets no strings.
    ''' </summary>
    <Column(Storage:="_produtoUrlSeo", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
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
    
    <Column(Storage:="_clientePerfilID", DbType:="Int NOT NULL")>  _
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
    
    ''' <summary>
    ''' The undiscounted price can come back as Nothing while precoComDesconto always has a value.
    ''' Check HasValue before comparing the two.
    ''' </summary>
    <Column(Storage:="_precoSemDesconto", DbType:="Money")>  _
    Public Property precoSemDesconto() As System.Nullable(Of Decimal)
        Get
            Return Me._precoSemDesconto
        End Get
        Set
            ' Nullable Equals treats two empty values as equal, so assigning Nothing over Nothing
            ' changes nothing.
            If (Me._precoSemDesconto.Equals(value) = false) Then
                Me._precoSemDesconto = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Money keeps four decimal places, so a price worked out as 10/3 arrives as 3.3333.
    ''' </summary>
    <Column(Storage:="_precoComDesconto", DbType:="Money NOT NULL")>  _
    Public Property precoComDesconto() As Decimal
        Get
            Return Me._precoComDesconto
        End Get
        Set
            ' Decimal equality ignores scale. For example, 3.30 equals 3.3, so assigning 3.30 over
            ' 3.3 skips the write and the field keeps scale 1.
            If ((Me._precoComDesconto = value)  _
                        = false) Then
                Me._precoComDesconto = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoNewFromDate", DbType:="SmallDateTime NOT NULL")>  _
    Public Property produtoNewFromDate() As DateTime
        Get
            Return Me._produtoNewFromDate
        End Get
        Set
            ' Nothing here checks that produtoNewFromDate comes before produtoNewToDate. A row
            ' whose start date falls after its end date is loaded as it is.
            If ((Me._produtoNewFromDate = value)  _
                        = false) Then
                Me._produtoNewFromDate = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoNewToDate", DbType:="SmallDateTime NOT NULL")>  _
    Public Property produtoNewToDate() As DateTime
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
    
    ''' <summary>
    ''' Every shipping-region column is nullable, and the mapping does not tie them together. Test
    ''' each one before use.
    ''' </summary>
    <Column(Storage:="_freteRegiaoDescricao", DbType:="NVarChar(100)")>  _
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
    
    <Column(Storage:="_freteRegiaoMinCompra", DbType:="Money")>  _
    Public Property freteRegiaoMinCompra() As System.Nullable(Of Decimal)
        Get
            Return Me._freteRegiaoMinCompra
        End Get
        Set
            ' When both sides hold values, Nullable Equals defers to Decimal.Equals, so assigning
            ' 50.00 over 50 is skipped. A value over Nothing, or Nothing over a value, is stored.
            If (Me._freteRegiaoMinCompra.Equals(value) = false) Then
                Me._freteRegiaoMinCompra = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Start and end can each be Nothing. A VB comparison with a Nothing operand yields Nothing,
    ''' and If treats that as False, so a date test against an empty bound never passes.
    ''' </summary>
    <Column(Storage:="_freteRegiaoDataIni", DbType:="SmallDateTime")>  _
    Public Property freteRegiaoDataIni() As System.Nullable(Of DateTime)
        Get
            Return Me._freteRegiaoDataIni
        End Get
        Set
            ' Equals compares the inner DateTime by ticks, so the same rule as for produtoDataCad
            ' applies: a difference in Kind alone does not cause a write.
            If (Me._freteRegiaoDataIni.Equals(value) = false) Then
                Me._freteRegiaoDataIni = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_freteRegiaoDataFim", DbType:="SmallDateTime")>  _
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
    
    <Column(Storage:="_freteRegiaoIcone", DbType:="VarChar(50)")>  _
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
    ''' Check HasValue or use GetValueOrDefault before treating this as an ID. Reading Value while
    ''' it is empty throws InvalidOperationException.
    ''' </summary>
    <Column(Storage:="_freteRegiaoID", DbType:="Int")>  _
    Public Property freteRegiaoID() As System.Nullable(Of Integer)
        Get
            Return Me._freteRegiaoID
        End Get
        Set
            ' Nothing over Nothing is equal and skipped, 3 over 3 is skipped, and 3 over Nothing
            ' is stored.
            If (Me._freteRegiaoID.Equals(value) = false) Then
                Me._freteRegiaoID = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Bit NOT NULL maps to a plain Boolean, so there is no third, unknown state.
    ''' </summary>
    <Column(Storage:="_produtoEstoqueManager", DbType:="Bit NOT NULL")>  _
    Public Property produtoEstoqueManager() As Boolean
        Get
            Return Me._produtoEstoqueManager
        End Get
        Set
            ' Boolean comparison is exact, so only a real flip from True to False, or from False
            ' to True, writes the field.
            If ((Me._produtoEstoqueManager = value)  _
                        = false) Then
                Me._produtoEstoqueManager = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoEdicaoLimitada", DbType:="Bit NOT NULL")>  _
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
    
    <Column(Storage:="_produtoKeywords", DbType:="NVarChar(450)")>  _
    Public Property produtoKeywords() As String
        Get
            Return Me._produtoKeywords
        End Get
        Set
            ' Keywords are stored as one NVarChar string. This class does not split or trim them,
            ' so any separators between words stay as the view returns them.
            If (String.Equals(Me._produtoKeywords, value) = false) Then
                Me._produtoKeywords = value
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
    ''' The rating comes back as money, keeping four decimal places: a value of 13/3 arrives as
    ''' 4.3333.
    ''' </summary>
    <Column(Storage:="_Rating", DbType:="Money NOT NULL")>  _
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
    
    <Column(Storage:="_qtdVariacoes", DbType:="Int NOT NULL")>  _
    Public Property qtdVariacoes() As Integer
        Get
            Return Me._qtdVariacoes
        End Get
        Set
            ' Mixing this value with estoqueVariacoes in arithmetic widens the result to Long.
            ' Storing such a sum back in an Integer needs an explicit conversion, which brings the
            ' overflow risk described for estoqueVariacoes.
            If ((Me._qtdVariacoes = value)  _
                        = false) Then
                Me._qtdVariacoes = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' BigInt maps to Long. Converting it with CInt throws OverflowException above 2,147,483,647.
    ''' </summary>
    <Column(Storage:="_estoqueVariacoes", DbType:="BigInt NOT NULL")>  _
    Public Property estoqueVariacoes() As Long
        Get
            Return Me._estoqueVariacoes
        End Get
        Set
            ' Long comparison is exact over the full 64-bit range, so every differing count is
            ' stored, including values beyond the Integer range.
            If ((Me._estoqueVariacoes = value)  _
                        = false) Then
                Me._estoqueVariacoes = value
            End If
        End Set
    End Property
End Class
