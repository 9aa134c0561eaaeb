''' <summary>
''' Describes one row returned by a LINQ to SQL stored-procedure call, made of two integer
''' identifiers, a name, two prices and two media strings. Columns declared NOT NULL map to
''' non-nullable Integer and Decimal, or to strings flagged CanBeNull:=false, while precoSemDesconto
''' alone is Nullable(Of Decimal). Materialization fills the private fields named by Storage and
''' bypasses the setters, whose only logic is compare-then-assign.
''' </summary>
Public Class nsp_GetAlsoPurchasedProductsResult

    Private _produtoID As Integer

    Private _produtoSKU As String

    Private _produtoNome As String

    Private _clientePerfilID As Integer

    Private _precoSemDesconto As System.Nullable(Of Decimal)

    Private _precoComDesconto As Decimal

    Private _mediaTypeUrl As String

    Private _produtoMediaFileName As String

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Int NOT NULL maps to a plain Integer, so a new instance reads 0 until a value is
    ''' materialized or set.
    ''' </summary>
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

    ''' <summary>
    ''' VarChar(25) and CanBeNull:=false describe the column for LINQ to SQL, but the setter itself
    ''' still accepts Nothing or a longer string.
    ''' </summary>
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

    ''' <summary>
    ''' Unlike precoComDesconto, this Money column allows NULL, so callers must check HasValue
    ''' before reading Value.
    ''' </summary>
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

    ''' <summary>
    ''' Decimal compares by value, so setting 10.50 over a stored 10.5 counts as equal, and the
    ''' stored scale stays 10.5.
    ''' </summary>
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

    ''' <summary>
    ''' mediaTypeUrl and produtoMediaFileName are kept as separate columns, and nothing in the class
    ''' joins them into one string.
    ''' </summary>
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
End Class
