' Maps each row of the view dbo.nsvw_ProductsCategories onto one nsvw_ProductsCategory object,
' pairing a produtoID with a departID and that row's depart columns. LINQ to SQL fills the private
' fields named by each Storage argument directly, bypassing the setters, which store a value only
' when it differs from the current one. With no IsPrimaryKey column, LINQ to SQL can only read
' these rows and cannot submit changes for them.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq

 
<Table(Name:="dbo.nsvw_ProductsCategories")> _
Public Class nsvw_ProductsCategory
    
    Private _produtoID As Integer
    
    Private _departID As Integer
    
    ''' <summary>
    ''' This is the only nullable integer here. A NULL departParentID reads as Nothing, so check
    ''' HasValue before reading .Value, which throws when the value is empty.
    ''' </summary>
    Private _departParentID As System.Nullable(Of Integer)
    
    Private _departNome As String
    
    Private _departNavigateUrl As String
    
    Private _departShortDescription As String
    
    Private _departLegend As String
    
    Private _departIcone As String
    
    Private _departLogo As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Int NOT NULL maps to Integer. A NULL in this view column would make LINQ to SQL throw while
    ''' reading, as Integer cannot hold Nothing.
    ''' </summary>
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
    
    <Column(Storage:="_departID", DbType:="Int NOT NULL")> _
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
    
    <Column(Storage:="_departParentID", DbType:="Int")> _
    Public Property departParentID() As System.Nullable(Of Integer)
        Get
            Return Me._departParentID
        End Get
        Set
            ' Nullable(Of Integer).Equals boxes value. Two empty values compare equal and skip the
            ' store, while Nothing against 0 counts as a change.
            If (Me._departParentID.Equals(value) = false) Then
                Me._departParentID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_departNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)> _
    Public Property departNome() As String
        Get
            Return Me._departNome
        End Get
        Set
            If ([String].Equals(Me._departNome, value) = false) Then
                Me._departNome = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' VarChar, not NVarChar, so the column holds non-Unicode text of at most 255 characters. The
    ''' setter checks neither the length nor the encoding.
    ''' </summary>
    <Column(Storage:="_departNavigateUrl", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)> _
    Public Property departNavigateUrl() As String
        Get
            Return Me._departNavigateUrl
        End Get
        Set
            If ([String].Equals(Me._departNavigateUrl, value) = false) Then
                Me._departNavigateUrl = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_departShortDescription", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false)> _
    Public Property departShortDescription() As String
        Get
            Return Me._departShortDescription
        End Get
        Set
            If ([String].Equals(Me._departShortDescription, value) = false) Then
                Me._departShortDescription = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_departLegend", DbType:="VarChar(10) NOT NULL", CanBeNull:=false)> _
    Public Property departLegend() As String
        Get
            Return Me._departLegend
        End Get
        Set
            If ([String].Equals(Me._departLegend, value) = false) Then
                Me._departLegend = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' departIcone and departLogo are the only strings in this class without CanBeNull:=false,
    ''' matching their nullable columns, so they can hold Nothing.
    ''' </summary>
    <Column(Storage:="_departIcone", DbType:="VarChar(50)")> _
    Public Property departIcone() As String
        Get
            Return Me._departIcone
        End Get
        Set
            If ([String].Equals(Me._departIcone, value) = false) Then
                Me._departIcone = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_departLogo", DbType:="VarChar(50)")> _
    Public Property departLogo() As String
        Get
            Return Me._departLogo
        End Get
        Set
            If ([String].Equals(Me._departLogo, value) = false) Then
                Me._departLogo = value
            End If
        End Set
    End Property
End Class
