' Maps each row of dbo.nsvw_ProdutosInformacoes onto a LINQ to SQL object that holds one named
' content tab for a product. Rows are created through the constructor and filled through the
' Storage fields. No member is marked IsPrimaryKey, so LINQ to SQL only reads these objects.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_ProdutosInformacoes")> _
Partial Public Class nsvw_ProdutosInformacoe

    Private _produtoInfoTabID As Integer

    Private _produtoInfoTabName As String

    Private _produtoID As Integer

    Private _produtoInfoContent As String

    Public Sub New()
        MyBase.New
    End Sub

    <Column(Storage:="_produtoInfoTabID", DbType:="Int NOT NULL")>  _
    Public Property produtoInfoTabID() As Integer
        Get
            Return Me._produtoInfoTabID
        End Get
        Set
            If ((Me._produtoInfoTabID = value)  _
                        = false) Then
                Me._produtoInfoTabID = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoInfoTabName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property produtoInfoTabName() As String
        Get
            Return Me._produtoInfoTabName
        End Get
        Set
            If (String.Equals(Me._produtoInfoTabName, value) = false) Then
                Me._produtoInfoTabName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nothing in this class makes produtoID, or the pairing of produtoID with produtoInfoTabID,
    ''' unique.
    ''' </summary>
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

    ''' <summary>
    ''' NVarChar(MAX) sets no fixed length, so this string can be very large. It is marked required,
    ''' yet it still accepts Nothing from code.
    ''' </summary>
    <Column(Storage:="_produtoInfoContent", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false)>  _
    Public Property produtoInfoContent() As String
        Get
            Return Me._produtoInfoContent
        End Get
        Set
            If (String.Equals(Me._produtoInfoContent, value) = false) Then
                Me._produtoInfoContent = value
            End If
        End Set
    End Property
End Class
