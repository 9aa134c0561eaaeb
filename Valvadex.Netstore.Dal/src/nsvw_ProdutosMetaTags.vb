' Maps each row of dbo.nsvw_ProdutosMetaTags onto a LINQ to SQL object. Each object pairs a
' product's meta title, description and keywords with the settings of one meta tag type. Those
' settings are an agent signature and header, special metas text, WAP header values and eight
' Boolean insert flags. Instances come from the parameterless constructor, with their Storage
' fields filled from each row. No member is a primary key, so LINQ to SQL only reads them. The
' class only holds data: it neither renders tags nor checks that the flags agree with one another.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_ProdutosMetaTags")> _
Partial Public Class nsvw_ProdutosMetaTag

    ''' <summary>
    ''' produtoID and metaTagTypeID are both plain Integers, and nothing in this class makes their
    ''' pair unique.
    ''' </summary>
    Private _produtoID As Integer

    ''' <summary>
    ''' The meta title, description and keywords are required Unicode columns capped at 150, 255 and
    ''' 350 characters. The class neither trims nor checks their length.
    ''' </summary>
    Private _produtoMetaTitle As String

    Private _produtoMetaDescr As String

    Private _produtoMetaKeywords As String

    Private _metaTagTypeID As Integer

    Private _metaTagTypeName As String

    ''' <summary>
    ''' A required non-Unicode string of up to 255 characters. The class stores it as loaded and
    ''' does no matching with it.
    ''' </summary>
    Private _metaTagTypeAgentSignature As String

    ''' <summary>
    ''' VarChar(2048) is the widest string column in this class. Any markup it holds is stored as
    ''' plain text.
    ''' </summary>
    Private _metaTagTypeSpecialMetas As String

    ''' <summary>
    ''' Each insert flag maps a Bit NOT NULL column and is stored on its own. Opposing pairs such as
    ''' InsertIndex/InsertNoIndex or InsertFollow/InsertNoFollow can therefore both be True at once.
    ''' </summary>
    Private _metaTagTypeInsertIndex As Boolean

    Private _metaTagTypeInsertNoIndex As Boolean

    Private _metaTagTypeInsertFollow As Boolean

    Private _metaTagTypeInsertNoFollow As Boolean

    Private _metaTagTypeInsertNoArchive As Boolean

    Private _metaTagTypeInsertNoODP As Boolean

    Private _metaTagTypeInsertNoYDIR As Boolean

    Private _metaTagTypeInsertNoSnippet As Boolean

    ''' <summary>
    ''' The agent header and the three WAP strings below are required VarChar columns. An empty
    ''' string meets that requirement; only Nothing does not.
    ''' </summary>
    Private _metaTagTypeAgentHeader As String

    Private _metaTagTypeWapHeaders As String

    Private _metaTagTypeWapAcceptContentType As String

    Private _metaTagTypeWapPageDocType As String

    ''' <summary>
    ''' LINQ to SQL needs this public parameterless constructor to create an instance for each row.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Storage makes LINQ to SQL write _produtoID directly when loading, so the setter below runs
    ''' only for assignments made from code.
    ''' </summary>
    <Column(Storage:="_produtoID", DbType:="Int NOT NULL")>  _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set
            ' Skips the write when the value is unchanged. No change notification exists, so the
            ' result matches a plain assignment.
            If ((Me._produtoID = value)  _
                        = false) Then
                Me._produtoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoMetaTitle", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false)>  _
    Public Property produtoMetaTitle() As String
        Get
            Return Me._produtoMetaTitle
        End Get
        Set
            ' The ordinal String.Equals treats "Title" and "title" as different, so a change in
            ' casing alone is stored.
            If (String.Equals(Me._produtoMetaTitle, value) = false) Then
                Me._produtoMetaTitle = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoMetaDescr", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false)>  _
    Public Property produtoMetaDescr() As String
        Get
            Return Me._produtoMetaDescr
        End Get
        Set
            If (String.Equals(Me._produtoMetaDescr, value) = false) Then
                Me._produtoMetaDescr = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoMetaKeywords", DbType:="NVarChar(350) NOT NULL", CanBeNull:=false)>  _
    Public Property produtoMetaKeywords() As String
        Get
            Return Me._produtoMetaKeywords
        End Get
        Set
            If (String.Equals(Me._produtoMetaKeywords, value) = false) Then
                Me._produtoMetaKeywords = value
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeID", DbType:="Int NOT NULL")>  _
    Public Property metaTagTypeID() As Integer
        Get
            Return Me._metaTagTypeID
        End Get
        Set
            If ((Me._metaTagTypeID = value)  _
                        = false) Then
                Me._metaTagTypeID = value
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
    Public Property metaTagTypeName() As String
        Get
            Return Me._metaTagTypeName
        End Get
        Set
            If (String.Equals(Me._metaTagTypeName, value) = false) Then
                Me._metaTagTypeName = value
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeAgentSignature", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
    Public Property metaTagTypeAgentSignature() As String
        Get
            Return Me._metaTagTypeAgentSignature
        End Get
        Set
            If (String.Equals(Me._metaTagTypeAgentSignature, value) = false) Then
                Me._metaTagTypeAgentSignature = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Required despite its size, so Nothing from the database cannot be represented here by the
    ''' mapping.
    ''' </summary>
    <Column(Storage:="_metaTagTypeSpecialMetas", DbType:="VarChar(2048) NOT NULL", CanBeNull:=false)>  _
    Public Property metaTagTypeSpecialMetas() As String
        Get
            Return Me._metaTagTypeSpecialMetas
        End Get
        Set
            If (String.Equals(Me._metaTagTypeSpecialMetas, value) = false) Then
                Me._metaTagTypeSpecialMetas = value
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeInsertIndex", DbType:="Bit NOT NULL")>  _
    Public Property metaTagTypeInsertIndex() As Boolean
        Get
            Return Me._metaTagTypeInsertIndex
        End Get
        Set
            ' Boolean comparison skips the write when True is set over True or False over False.
            ' Any other assignment stores the new value.
            If ((Me._metaTagTypeInsertIndex = value)  _
                        = false) Then
                Me._metaTagTypeInsertIndex = value
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeInsertNoIndex", DbType:="Bit NOT NULL")>  _
    Public Property metaTagTypeInsertNoIndex() As Boolean
        Get
            Return Me._metaTagTypeInsertNoIndex
        End Get
        Set
            If ((Me._metaTagTypeInsertNoIndex = value)  _
                        = false) Then
                Me._metaTagTypeInsertNoIndex = value
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeInsertFollow", DbType:="Bit NOT NULL")>  _
    Public Property metaTagTypeInsertFollow() As Boolean
        Get
            Return Me._metaTagTypeInsertFollow
        End Get
        Set
            If ((Me._metaTagTypeInsertFollow = value)  _
                        = false) Then
                Me._metaTagTypeInsertFollow = value
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeInsertNoFollow", DbType:="Bit NOT NULL")>  _
    Public Property metaTagTypeInsertNoFollow() As Boolean
        Get
            Return Me._metaTagTypeInsertNoFollow
        End Get
        Set
            If ((Me._metaTagTypeInsertNoFollow = value)  _
                        = false) Then
                Me._metaTagTypeInsertNoFollow = value
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeInsertNoArchive", DbType:="Bit NOT NULL")>  _
    Public Property metaTagTypeInsertNoArchive() As Boolean
        Get
            Return Me._metaTagTypeInsertNoArchive
        End Get
        Set
            If ((Me._metaTagTypeInsertNoArchive = value)  _
                        = false) Then
                Me._metaTagTypeInsertNoArchive = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column name follows the field name exactly. Its meaning is not defined by anything in
    ''' this class.
    ''' </summary>
    <Column(Storage:="_metaTagTypeInsertNoODP", DbType:="Bit NOT NULL")>  _
    Public Property metaTagTypeInsertNoODP() As Boolean
        Get
            Return Me._metaTagTypeInsertNoODP
        End Get
        Set
            If ((Me._metaTagTypeInsertNoODP = value)  _
                        = false) Then
                Me._metaTagTypeInsertNoODP = value
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeInsertNoYDIR", DbType:="Bit NOT NULL")>  _
    Public Property metaTagTypeInsertNoYDIR() As Boolean
        Get
            Return Me._metaTagTypeInsertNoYDIR
        End Get
        Set
            If ((Me._metaTagTypeInsertNoYDIR = value)  _
                        = false) Then
                Me._metaTagTypeInsertNoYDIR = value
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeInsertNoSnippet", DbType:="Bit NOT NULL")>  _
    Public Property metaTagTypeInsertNoSnippet() As Boolean
        Get
            Return Me._metaTagTypeInsertNoSnippet
        End Get
        Set
            If ((Me._metaTagTypeInsertNoSnippet = value)  _
                        = false) Then
                Me._metaTagTypeInsertNoSnippet = value
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeAgentHeader", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property metaTagTypeAgentHeader() As String
        Get
            Return Me._metaTagTypeAgentHeader
        End Get
        Set
            If (String.Equals(Me._metaTagTypeAgentHeader, value) = false) Then
                Me._metaTagTypeAgentHeader = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as one string of up to 100 characters. This class does not split it into separate
    ''' header entries.
    ''' </summary>
    <Column(Storage:="_metaTagTypeWapHeaders", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
    Public Property metaTagTypeWapHeaders() As String
        Get
            Return Me._metaTagTypeWapHeaders
        End Get
        Set
            If (String.Equals(Me._metaTagTypeWapHeaders, value) = false) Then
                Me._metaTagTypeWapHeaders = value
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeWapAcceptContentType", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)>  _
    Public Property metaTagTypeWapAcceptContentType() As String
        Get
            Return Me._metaTagTypeWapAcceptContentType
        End Get
        Set
            If (String.Equals(Me._metaTagTypeWapAcceptContentType, value) = false) Then
                Me._metaTagTypeWapAcceptContentType = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The last required VarChar column, capped at 255 characters. The class keeps it as text and
    ''' does not parse it.
    ''' </summary>
    <Column(Storage:="_metaTagTypeWapPageDocType", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
    Public Property metaTagTypeWapPageDocType() As String
        Get
            Return Me._metaTagTypeWapPageDocType
        End Get
        Set
            If (String.Equals(Me._metaTagTypeWapPageDocType, value) = false) Then
                Me._metaTagTypeWapPageDocType = value
            End If
        End Set
    End Property
End Class
