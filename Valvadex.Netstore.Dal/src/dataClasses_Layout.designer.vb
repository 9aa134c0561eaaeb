Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Regras_Parcelamento")> _
Partial Public Class Tb_Regras_Parcelamento
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _regraParcID As Integer
    
    Private _regraPagtoID As Integer
    
    Private _pagtoID As Integer
    
    Private _regraParcSemJuros As Integer
    
    Private _regraParcComJuros As Integer
    
    Private _regraParcTaxaJuros As Decimal
    
    Private _regraParcMinima As Decimal
    
    Private _regraParcDesconto As Decimal
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    Private _Tb_Formas_Pagto As EntityRef(Of Tb_Formas_Pagto)
    
    Private _Tb_Regras_Pagamento As EntityRef(Of Tb_Regras_Pagamento)
    
    Public Sub New()
        MyBase.New
        Me._Tb_Formas_Pagto = CType(Nothing,EntityRef(Of Tb_Formas_Pagto))
        Me._Tb_Regras_Pagamento = CType(Nothing,EntityRef(Of Tb_Regras_Pagamento))
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property regraParcID() As Integer
        Get
            Return Me._regraParcID
        End Get
        Set
            If ((Me._regraParcID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._regraParcID = value
                Me.SendPropertyChanged("regraParcID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property regraPagtoID() As Integer
        Get
            Return Me._regraPagtoID
        End Get
        Set
            If ((Me._regraPagtoID = value)  _
                        = false) Then
                If Me._Tb_Regras_Pagamento.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._regraPagtoID = value
                Me.SendPropertyChanged("regraPagtoID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property pagtoID() As Integer
        Get
            Return Me._pagtoID
        End Get
        Set
            If ((Me._pagtoID = value)  _
                        = false) Then
                If Me._Tb_Formas_Pagto.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._pagtoID = value
                Me.SendPropertyChanged("pagtoID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcSemJuros", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property regraParcSemJuros() As Integer
        Get
            Return Me._regraParcSemJuros
        End Get
        Set
            If ((Me._regraParcSemJuros = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._regraParcSemJuros = value
                Me.SendPropertyChanged("regraParcSemJuros")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcComJuros", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property regraParcComJuros() As Integer
        Get
            Return Me._regraParcComJuros
        End Get
        Set
            If ((Me._regraParcComJuros = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._regraParcComJuros = value
                Me.SendPropertyChanged("regraParcComJuros")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcTaxaJuros", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property regraParcTaxaJuros() As Decimal
        Get
            Return Me._regraParcTaxaJuros
        End Get
        Set
            If ((Me._regraParcTaxaJuros = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._regraParcTaxaJuros = value
                Me.SendPropertyChanged("regraParcTaxaJuros")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcMinima", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property regraParcMinima() As Decimal
        Get
            Return Me._regraParcMinima
        End Get
        Set
            If ((Me._regraParcMinima = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._regraParcMinima = value
                Me.SendPropertyChanged("regraParcMinima")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcDesconto", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property regraParcDesconto() As Decimal
        Get
            Return Me._regraParcDesconto
        End Get
        Set
            If ((Me._regraParcDesconto = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._regraParcDesconto = value
                Me.SendPropertyChanged("regraParcDesconto")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set
            If ((Me._voa_version = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set
            If (Object.Equals(Me._verCol, value) = false) Then
                Me.SendPropertyChanging
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Formas_Pagto_Tb_Regras_Parcelamento", Storage:="_Tb_Formas_Pagto", ThisKey:="pagtoID", OtherKey:="pagtoID", IsForeignKey:=true, DeleteRule:="CASCADE", DeleteOnNull:=true)> _
    Public Property Tb_Formas_Pagto() As Tb_Formas_Pagto
        Get
            Return Me._Tb_Formas_Pagto.Entity
        End Get
        Set
            Dim previousValue As Tb_Formas_Pagto = Me._Tb_Formas_Pagto.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Formas_Pagto.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then 
                    Me._Tb_Formas_Pagto.Entity = Nothing
                    previousValue.Tb_Regras_Parcelamentos.Remove(Me)
                End If
                Me._Tb_Formas_Pagto.Entity = value
                If ((value Is Nothing)  _
                            = false) Then 
                    value.Tb_Regras_Parcelamentos.Add(Me)
                    Me._pagtoID = value.pagtoID
                Else 
                    Me._pagtoID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Tb_Formas_Pagto")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Regras_Pagamento_Tb_Regras_Parcelamento", Storage:="_Tb_Regras_Pagamento", ThisKey:="regraPagtoID", OtherKey:="regraPagtoID", IsForeignKey:=true, DeleteRule:="CASCADE", DeleteOnNull:=true)> _
    Public Property Tb_Regras_Pagamento() As Tb_Regras_Pagamento
        Get
            Return Me._Tb_Regras_Pagamento.Entity
        End Get
        Set
            Dim previousValue As Tb_Regras_Pagamento = Me._Tb_Regras_Pagamento.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Regras_Pagamento.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If ((previousValue Is Nothing)  _
                            = false) Then 
                    Me._Tb_Regras_Pagamento.Entity = Nothing
                    previousValue.Tb_Regras_Parcelamentos.Remove(Me)
                End If
                Me._Tb_Regras_Pagamento.Entity = value
                If ((value Is Nothing)  _
                            = false) Then 
                    value.Tb_Regras_Parcelamentos.Add(Me)
                    Me._regraPagtoID = value.regraPagtoID
                Else 
                    Me._regraPagtoID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Tb_Regras_Pagamento")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Statistics_Tracker")> _
Partial Public Class Tb_Statistics_Tracker
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _TrackerDateID As Date
    
    Private _TrackerUniqueUsers As Integer
    
    Private _TrackerPageViews As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TrackerDateID", DbType:="SmallDateTime NOT NULL", IsPrimaryKey:=true)> _
    Public Property TrackerDateID() As Date
        Get
            Return Me._TrackerDateID
        End Get
        Set
            If ((Me._TrackerDateID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TrackerDateID = value
                Me.SendPropertyChanged("TrackerDateID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TrackerUniqueUsers", DbType:="Int NOT NULL")> _
    Public Property TrackerUniqueUsers() As Integer
        Get
            Return Me._TrackerUniqueUsers
        End Get
        Set
            If ((Me._TrackerUniqueUsers = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TrackerUniqueUsers = value
                Me.SendPropertyChanged("TrackerUniqueUsers")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TrackerPageViews", DbType:="Int NOT NULL")> _
    Public Property TrackerPageViews() As Integer
        Get
            Return Me._TrackerPageViews
        End Get
        Set
            If ((Me._TrackerPageViews = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TrackerPageViews = value
                Me.SendPropertyChanged("TrackerPageViews")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Tributacao_Servicos")> _
Partial Public Class Tb_Tributacao_Servico
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _tributacaoID As Integer
    
    Private _tributacaoNome As String
    
    Private _tributacaoValorIR As Decimal
    
    Private _tributacaoValorOutros As Decimal
    
    Private _tributacaoValorCompraMin As Decimal
    
    Private _tributacaoValorCompraMax As Decimal
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tributacaoID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property tributacaoID() As Integer
        Get
            Return Me._tributacaoID
        End Get
        Set
            If ((Me._tributacaoID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._tributacaoID = value
                Me.SendPropertyChanged("tributacaoID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tributacaoNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property tributacaoNome() As String
        Get
            Return Me._tributacaoNome
        End Get
        Set
            If (String.Equals(Me._tributacaoNome, value) = false) Then
                Me.SendPropertyChanging
                Me._tributacaoNome = value
                Me.SendPropertyChanged("tributacaoNome")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tributacaoValorIR", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property tributacaoValorIR() As Decimal
        Get
            Return Me._tributacaoValorIR
        End Get
        Set
            If ((Me._tributacaoValorIR = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._tributacaoValorIR = value
                Me.SendPropertyChanged("tributacaoValorIR")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tributacaoValorOutros", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property tributacaoValorOutros() As Decimal
        Get
            Return Me._tributacaoValorOutros
        End Get
        Set
            If ((Me._tributacaoValorOutros = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._tributacaoValorOutros = value
                Me.SendPropertyChanged("tributacaoValorOutros")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tributacaoValorCompraMin", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property tributacaoValorCompraMin() As Decimal
        Get
            Return Me._tributacaoValorCompraMin
        End Get
        Set
            If ((Me._tributacaoValorCompraMin = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._tributacaoValorCompraMin = value
                Me.SendPropertyChanged("tributacaoValorCompraMin")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tributacaoValorCompraMax", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property tributacaoValorCompraMax() As Decimal
        Get
            Return Me._tributacaoValorCompraMax
        End Get
        Set
            If ((Me._tributacaoValorCompraMax = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._tributacaoValorCompraMax = value
                Me.SendPropertyChanged("tributacaoValorCompraMax")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set
            If ((Me._voa_version = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set
            If (Object.Equals(Me._verCol, value) = false) Then
                Me.SendPropertyChanging
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.RandomView")> _
Partial Public Class RandomView
    
    Private _ID As System.Nullable(Of System.Guid)
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ID", DbType:="UniqueIdentifier")> _
    Public Property ID() As System.Nullable(Of System.Guid)
        Get
            Return Me._ID
        End Get
        Set
            If (Me._ID.Equals(value) = false) Then
                Me._ID = value
            End If
        End Set
    End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.nsvw_Categorias")> _
Partial Public Class nsvw_Categoria
    
    Private _departID As Integer
    
    Private _departParentID As System.Nullable(Of Integer)
    
    Private _departNome As String
    
    Private _departNavigateUrl As String
    
    Private _departNavigateUrlTarget As String
    
    Private _departMenuExpanded As Boolean
    
    Private _departLoadChildWebservice As Boolean
    
    Private _departLeftNavBarOnlyChild As Boolean
    
    Private _departLeftNavBarShowTotal As Boolean
    
    Private _departBreadCrumbShow As Boolean
    
    Private _departBreadCrumbOrder As Integer
    
    Private _prateleiraID As Integer
    
    Private _departHTMLheader As String
    
    Private _departMetaTitle As String
    
    Private _departMetaDescription As String
    
    Private _departMetaKeywords As String
    
    Private _departIcone As String
    
    Private _departLogo As String
    
    Private _departAtivo As Boolean
    
    Private _departShowPosition As Integer
    
    Private _ChildrenCount As Integer
    
    Private _departOrdenacao As Integer
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departID", DbType:="Int NOT NULL")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departParentID", DbType:="Int")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departNavigateUrl", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departNavigateUrlTarget", DbType:="VarChar(15) NOT NULL", CanBeNull:=false)> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departMenuExpanded", DbType:="Bit NOT NULL")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLoadChildWebservice", DbType:="Bit NOT NULL")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLeftNavBarOnlyChild", DbType:="Bit NOT NULL")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLeftNavBarShowTotal", DbType:="Bit NOT NULL")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departBreadCrumbShow", DbType:="Bit NOT NULL")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departBreadCrumbOrder", DbType:="Int NOT NULL")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraID", DbType:="Int NOT NULL")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departHTMLheader", DbType:="NVarChar(MAX)")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departMetaTitle", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false)> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departMetaDescription", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false)> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departMetaKeywords", DbType:="NVarChar(350) NOT NULL", CanBeNull:=false)> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departIcone", DbType:="VarChar(50)")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLogo", DbType:="VarChar(50)")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departAtivo", DbType:="Bit NOT NULL")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departShowPosition", DbType:="Int NOT NULL")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ChildrenCount", DbType:="Int NOT NULL")> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departOrdenacao", DbType:="Int NOT NULL")> _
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
End Class
