' Maps each row of dbo.nsvw_ProdutosMaisVendidos onto a LINQ to SQL object. Each object carries a
' product's ID, SKU, name, a media type URL, a media file name and an SEO URL. Instances are built
' by the parameterless constructor and filled through the Storage fields. No member is a primary
' key, so LINQ to SQL only reads them. Every setter stores a value only when it differs from the
' current one, comparing strings ordinally.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_ProdutosMaisVendidos")> _
Partial Public Class nsvw_ProdutosMaisVendido

    Private _produtoID As Integer

    Private _produtoSKU As String

    Private _produtoNome As String

    ''' <summary>
    ''' Each of these VarChar(300) columns is kept separately, and this class never joins them into
    ''' a single path.
    ''' </summary>
    Private _mediaTypeUrl As String

    Private _produtoMediaFileName As String

    Private _produtoUrlSeo As String

    ''' <summary>
    ''' LINQ to SQL calls this constructor once per row before writing the storage fields.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub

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

    <Column(Storage:="_mediaTypeUrl", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)>  _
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

    ''' <summary>
    ''' Non-Unicode VarChar(255), unlike produtoNome, which is NVarChar. Characters outside the
    ''' database code page cannot be held here.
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
End Class
