' Carries one result row of dbo.nsvw_GiftsCarrinho as a LINQ to SQL object made of two BigInt and
' three Int identifiers, five text columns, three Bit flags and one nullable Money amount. Each
' Column attribute names a private field as Storage, so rows load straight into the fields and the
' setters run only when other code assigns. No column is marked as primary key, so LINQ to SQL
' only reads this type and creates a separate object for each row, even when identifiers repeat.
' The setters' equality guards only skip writing an equal value, since no change events exist.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_GiftsCarrinho")> _
Public Class nsvw_GiftsCarrinho
    ''' <summary>
    ''' Long fields match BigInt columns and Integer fields match Int; narrowing a BigInt into an
    ''' Integer property would overflow for values above Integer.MaxValue.
    ''' </summary>
    Private _itemID As Long

    Private _pedidoID As Long

    Private _produtoID As Integer

    Private _produtoSKU As String

    Private _itemDescricao As String

    ''' <summary>
    ''' The only nullable value field in the class: a NULL price arrives as Nothing, not 0D.
    ''' </summary>
    Private _itemPrecoFinalDesconto As System.Nullable(Of Decimal)

    ''' <summary>
    ''' Boolean fields come from Bit NOT NULL columns, so a queried row always gives True or False;
    ''' an instance built directly starts at False.
    ''' </summary>
    Private _itemGift As Boolean

    Private _itemGiftMsg As String

    Private _embalagemID As Integer

    ''' <summary>
    ''' _mediaTypeUrl and _produtoMediaFileName are the only strings whose columns allow NULL, so
    ''' they alone can be Nothing after a query.
    ''' </summary>
    Private _mediaTypeUrl As String

    Private _produtoMediaFileName As String

    Private _produtoAllowGiftPackage As Boolean

    Private _produtoGiftPackageID As Integer

    Private _produtoAllowGiftMsg As Boolean

    Public Sub New()
        ' LINQ to SQL builds each object through this public parameterless constructor before
        ' filling its fields.
        MyBase.New()
    End Sub

    ''' <summary>
    ''' itemID carries no IsPrimaryKey, so LINQ to SQL does not use it as an identity key.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemID", DbType:="BigInt NOT NULL")> _
    Public Property itemID() As Long
        Get
            Return Me._itemID
        End Get
        Set(ByVal value As Long)
            If ((Me._itemID = value) = False) Then
                Me._itemID = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoID", DbType:="BigInt NOT NULL")> _
    Public Property pedidoID() As Long
        Get
            Return Me._pedidoID
        End Get
        Set(ByVal value As Long)
            If ((Me._pedidoID = value) = False) Then
                Me._pedidoID = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoID", DbType:="Int NOT NULL")> _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoID = value) = False) Then
                Me._produtoID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(25) NOT NULL; the length is a database limit only and the setter stores longer
    ''' strings unchanged.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=False)> _
    Public Property produtoSKU() As String
        Get
            Return Me._produtoSKU
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoSKU, value) = False) Then
                Me._produtoSKU = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemDescricao", DbType:="NVarChar(512) NOT NULL", CanBeNull:=False)> _
    Public Property itemDescricao() As String
        Get
            Return Me._itemDescricao
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._itemDescricao, value) = False) Then
                Me._itemDescricao = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemPrecoFinalDesconto", DbType:="Money")> _
    Public Property itemPrecoFinalDesconto() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._itemPrecoFinalDesconto
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            ' Nullable.Equals treats Nothing as equal only to Nothing, so moving from Nothing to
            ' 0D assigns.
            If (Me._itemPrecoFinalDesconto.Equals(value) = False) Then
                Me._itemPrecoFinalDesconto = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemGift", DbType:="Bit NOT NULL")> _
    Public Property itemGift() As Boolean
        Get
            Return Me._itemGift
        End Get
        Set(ByVal value As Boolean)
            ' Boolean equality guard: assigning the same flag again does nothing.
            If ((Me._itemGift = value) = False) Then
                Me._itemGift = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Declared NOT NULL with CanBeNull:=False, so a queried row never leaves this Nothing,
    ''' although the setter itself accepts Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemGiftMsg", DbType:="NVarChar(255) NOT NULL", CanBeNull:=False)> _
    Public Property itemGiftMsg() As String
        Get
            Return Me._itemGiftMsg
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._itemGiftMsg, value) = False) Then
                Me._itemGiftMsg = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_embalagemID", DbType:="Int NOT NULL")> _
    Public Property embalagemID() As Integer
        Get
            Return Me._embalagemID
        End Get
        Set(ByVal value As Integer)
            If ((Me._embalagemID = value) = False) Then
                Me._embalagemID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable VarChar(300): calling a String method on a Nothing value throws
    ''' NullReferenceException, so callers must check for Nothing first.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_mediaTypeUrl", DbType:="VarChar(300)")> _
    Public Property mediaTypeUrl() As String
        Get
            Return Me._mediaTypeUrl
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._mediaTypeUrl, value) = False) Then
                Me._mediaTypeUrl = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable like mediaTypeUrl; the two values are loaded independently, so either one can be
    ''' Nothing while the other holds text.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaFileName", DbType:="VarChar(300)")> _
    Public Property produtoMediaFileName() As String
        Get
            Return Me._produtoMediaFileName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoMediaFileName, value) = False) Then
                Me._produtoMediaFileName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' produtoAllowGiftPackage and produtoAllowGiftMsg are separate Bit columns read as they are;
    ''' nothing in this class relates them to embalagemID, produtoGiftPackageID or itemGiftMsg.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoAllowGiftPackage", DbType:="Bit NOT NULL")> _
    Public Property produtoAllowGiftPackage() As Boolean
        Get
            Return Me._produtoAllowGiftPackage
        End Get
        Set(ByVal value As Boolean)
            If ((Me._produtoAllowGiftPackage = value) = False) Then
                Me._produtoAllowGiftPackage = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoGiftPackageID", DbType:="Int NOT NULL")> _
    Public Property produtoGiftPackageID() As Integer
        Get
            Return Me._produtoGiftPackageID
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoGiftPackageID = value) = False) Then
                Me._produtoGiftPackageID = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoAllowGiftMsg", DbType:="Bit NOT NULL")> _
    Public Property produtoAllowGiftMsg() As Boolean
        Get
            Return Me._produtoAllowGiftMsg
        End Get
        Set(ByVal value As Boolean)
            If ((Me._produtoAllowGiftMsg = value) = False) Then
                Me._produtoAllowGiftMsg = value
            End If
        End Set
    End Property
End Class
