Public Class nsmsp_subcategorias_selectResult

    Private _departID As Integer

    Private _departParentID As System.Nullable(Of Integer)

    Private _departNome As String

    Private _departNomeTotal As String

    Private _departHTMLheader As String

    Private _departMetaTitle As String

    Private _departMetaDescription As String

    Private _departMetaKeywords As String

    Private _departNavigateUrl As String

    Private _departMenuExpanded As Boolean

    Private _departOrdenacao As Integer

    Private _departIcone As String

    Private _departLogo As String

    Private _departLoadChildWebservice As Boolean

    Private _departLeftNavBarOnlyChild As Boolean

    Private _departLeftNavBarShowTotal As Boolean

    Private _departBreadCrumbShow As Boolean

    Private _departBreadCrumbOrder As Integer

    Private _prateleiraID As Integer

    Private _departAtivo As Boolean

    Private _ChildrenCount As Integer

    Private _prateleiraNome As String

    Private _departNavigateUrlTarget As String

    Private _departShowPosition As Integer

    Public Sub New()
        MyBase.New
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departID", DbType:="Int NOT NULL")>  _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departParentID", DbType:="Int")>  _
    Public Property departParentID() As System.Nullable(Of Integer)
        Get
            Return Me._departParentID
        End Get
        Set
            If (Me._departParentID.Equals(value) = false) Then
                Me._departParentID = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property departNome() As String
        Get
            Return Me._departNome
        End Get
        Set
            If (String.Equals(Me._departNome, value) = false) Then
                Me._departNome = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departNomeTotal", DbType:="NVarChar(62)")>  _
    Public Property departNomeTotal() As String
        Get
            Return Me._departNomeTotal
        End Get
        Set
            If (String.Equals(Me._departNomeTotal, value) = false) Then
                Me._departNomeTotal = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departHTMLheader", DbType:="NVarChar(MAX)")>  _
    Public Property departHTMLheader() As String
        Get
            Return Me._departHTMLheader
        End Get
        Set
            If (String.Equals(Me._departHTMLheader, value) = false) Then
                Me._departHTMLheader = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departMetaTitle", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false)>  _
    Public Property departMetaTitle() As String
        Get
            Return Me._departMetaTitle
        End Get
        Set
            If (String.Equals(Me._departMetaTitle, value) = false) Then
                Me._departMetaTitle = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departMetaDescription", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false)>  _
    Public Property departMetaDescription() As String
        Get
            Return Me._departMetaDescription
        End Get
        Set
            If (String.Equals(Me._departMetaDescription, value) = false) Then
                Me._departMetaDescription = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departMetaKeywords", DbType:="NVarChar(350) NOT NULL", CanBeNull:=false)>  _
    Public Property departMetaKeywords() As String
        Get
            Return Me._departMetaKeywords
        End Get
        Set
            If (String.Equals(Me._departMetaKeywords, value) = false) Then
                Me._departMetaKeywords = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departNavigateUrl", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
    Public Property departNavigateUrl() As String
        Get
            Return Me._departNavigateUrl
        End Get
        Set
            If (String.Equals(Me._departNavigateUrl, value) = false) Then
                Me._departNavigateUrl = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departMenuExpanded", DbType:="Bit NOT NULL")>  _
    Public Property departMenuExpanded() As Boolean
        Get
            Return Me._departMenuExpanded
        End Get
        Set
            If ((Me._departMenuExpanded = value)  _
                        = false) Then
                Me._departMenuExpanded = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departOrdenacao", DbType:="Int NOT NULL")>  _
    Public Property departOrdenacao() As Integer
        Get
            Return Me._departOrdenacao
        End Get
        Set
            If ((Me._departOrdenacao = value)  _
                        = false) Then
                Me._departOrdenacao = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departIcone", DbType:="VarChar(50)")>  _
    Public Property departIcone() As String
        Get
            Return Me._departIcone
        End Get
        Set
            If (String.Equals(Me._departIcone, value) = false) Then
                Me._departIcone = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLogo", DbType:="VarChar(50)")>  _
    Public Property departLogo() As String
        Get
            Return Me._departLogo
        End Get
        Set
            If (String.Equals(Me._departLogo, value) = false) Then
                Me._departLogo = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLoadChildWebservice", DbType:="Bit NOT NULL")>  _
    Public Property departLoadChildWebservice() As Boolean
        Get
            Return Me._departLoadChildWebservice
        End Get
        Set
            If ((Me._departLoadChildWebservice = value)  _
                        = false) Then
                Me._departLoadChildWebservice = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLeftNavBarOnlyChild", DbType:="Bit NOT NULL")>  _
    Public Property departLeftNavBarOnlyChild() As Boolean
        Get
            Return Me._departLeftNavBarOnlyChild
        End Get
        Set
            If ((Me._departLeftNavBarOnlyChild = value)  _
                        = false) Then
                Me._departLeftNavBarOnlyChild = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLeftNavBarShowTotal", DbType:="Bit NOT NULL")>  _
    Public Property departLeftNavBarShowTotal() As Boolean
        Get
            Return Me._departLeftNavBarShowTotal
        End Get
        Set
            If ((Me._departLeftNavBarShowTotal = value)  _
                        = false) Then
                Me._departLeftNavBarShowTotal = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departBreadCrumbShow", DbType:="Bit NOT NULL")>  _
    Public Property departBreadCrumbShow() As Boolean
        Get
            Return Me._departBreadCrumbShow
        End Get
        Set
            If ((Me._departBreadCrumbShow = value)  _
                        = false) Then
                Me._departBreadCrumbShow = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departBreadCrumbOrder", DbType:="Int NOT NULL")>  _
    Public Property departBreadCrumbOrder() As Integer
        Get
            Return Me._departBreadCrumbOrder
        End Get
        Set
            If ((Me._departBreadCrumbOrder = value)  _
                        = false) Then
                Me._departBreadCrumbOrder = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraID", DbType:="Int NOT NULL")>  _
    Public Property prateleiraID() As Integer
        Get
            Return Me._prateleiraID
        End Get
        Set
            If ((Me._prateleiraID = value)  _
                        = false) Then
                Me._prateleiraID = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departAtivo", DbType:="Bit NOT NULL")>  _
    Public Property departAtivo() As Boolean
        Get
            Return Me._departAtivo
        End Get
        Set
            If ((Me._departAtivo = value)  _
                        = false) Then
                Me._departAtivo = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ChildrenCount", DbType:="Int NOT NULL")>  _
    Public Property ChildrenCount() As Integer
        Get
            Return Me._ChildrenCount
        End Get
        Set
            If ((Me._ChildrenCount = value)  _
                        = false) Then
                Me._ChildrenCount = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraNome", DbType:="NVarChar(50)")>  _
    Public Property prateleiraNome() As String
        Get
            Return Me._prateleiraNome
        End Get
        Set
            If (String.Equals(Me._prateleiraNome, value) = false) Then
                Me._prateleiraNome = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departNavigateUrlTarget", DbType:="VarChar(15) NOT NULL", CanBeNull:=false)>  _
    Public Property departNavigateUrlTarget() As String
        Get
            Return Me._departNavigateUrlTarget
        End Get
        Set
            If (String.Equals(Me._departNavigateUrlTarget, value) = false) Then
                Me._departNavigateUrlTarget = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departShowPosition", DbType:="Int NOT NULL")>  _
    Public Property departShowPosition() As Integer
        Get
            Return Me._departShowPosition
        End Get
        Set
            If ((Me._departShowPosition = value)  _
                        = false) Then
                Me._departShowPosition = value
             End If
        End Set
    End Property
End Class
