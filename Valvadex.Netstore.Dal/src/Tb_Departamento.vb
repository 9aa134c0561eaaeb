' Maps one row of the dbo.Tb_Departamentos table to an object that LINQ to SQL can query, track
' and save. Each column property wraps a private field, and its setter acts only when the value
' really differs: it raises PropertyChanging, stores the value, then raises PropertyChanged with
' the property name, and the DataContext uses these events to learn which rows are dirty. Two
' child collections are held as EntitySets, and one parent reference to Tb_Prateleira is held as
' an EntityRef. The attach and detach callbacks and the Tb_Prateleira setter keep both ends of
' each link in step. The rowversion column verCol is the concurrency token checked when changes
' are submitted.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


''' <summary>
''' The class name is singular while the mapped table name is plural; queries and SubmitChanges use
''' the table name given here.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Departamentos")>  _
Public Class Tb_Departamento
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' A single shared args object with an empty property name is reused for every PropertyChanging
    ''' raise on every instance, so no allocation happens per set; listeners learn only that this
    ''' object is about to change, not which member.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Holds zero on a new, unsaved object until the insert reads the identity value back.
    ''' </summary>
    Private _departID As Integer

    ''' <summary>
    ''' Nothing here maps to SQL NULL; no association is declared on this column, so only the raw
    ''' value is kept.
    ''' </summary>
    Private _departParentID As Nullable(Of Integer)

    Private _departNome As String

    Private _departShortDescription As String

    Private _departLegend As String

    Private _departHTMLheader As String

    Private _departMetaTitle As String

    Private _departMetaDescription As String

    Private _departMetaKeywords As String

    Private _departNavigateUrl As String

    Private _departNavigateUrlTarget As String

    Private _departMenuExpanded As Boolean

    Private _departOrdenacao As Integer

    Private _departIcone As String

    Private _departLogo As String

    Private _departLoadChildWebservice As Boolean

    Private _departLeftNavBarOnlyChild As Boolean

    Private _departLeftNavBarShowTotal As Boolean

    Private _departBreadCrumbShow As Boolean

    Private _departBreadCrumbOrder As Integer

    Private _departShowPosition As Integer

    ''' <summary>
    ''' Foreign key to Tb_Prateleira. The Tb_Prateleira setter writes this field directly, so the
    ''' field and _Tb_Prateleira stay consistent.
    ''' </summary>
    Private _prateleiraID As Integer

    Private _departAtivo As Boolean

    Private _departShowInAdm As Boolean

    ''' <summary>
    ''' A plain Int column; it is written as given and plays no part in concurrency checks, unlike
    ''' _verCol.
    ''' </summary>
    Private _voa_version As Integer

    ''' <summary>
    ''' The database rowversion value, refreshed after each insert and update and used to detect
    ''' conflicting updates.
    ''' </summary>
    Private _verCol As System.Data.Linq.Binary

    ''' <summary>
    ''' The departamento's tag cloud rows, linked by departID.
    ''' </summary>
    Private _Tb_Departamentos_TagClouds As EntitySet(Of Tb_Departamentos_TagCloud)

    ''' <summary>
    ''' The product link rows, linked by departID.
    ''' </summary>
    Private _Tb_Produtos_Departamentos As EntitySet(Of Tb_Produtos_Departamento)

    ''' <summary>
    ''' The parent reference for prateleiraID; until it is loaded or assigned, prateleiraID can
    ''' still be set directly.
    ''' </summary>
    Private _Tb_Prateleira As EntityRef(Of Tb_Prateleira)

    Public Sub New()
        MyBase.New
        ' The attach and detach delegates run whenever an entity is added to or removed from the
        ' set, so each child's back reference follows its membership.
        Me._Tb_Departamentos_TagClouds = New EntitySet(Of Tb_Departamentos_TagCloud)(AddressOf Me.attach_Tb_Departamentos_TagClouds, AddressOf Me.detach_Tb_Departamentos_TagClouds)
        Me._Tb_Produtos_Departamentos = New EntitySet(Of Tb_Produtos_Departamento)(AddressOf Me.attach_Tb_Produtos_Departamentos, AddressOf Me.detach_Tb_Produtos_Departamentos)
        ' Assigning Nothing to the EntityRef structure resets it to its default state: not loaded
        ' and not assigned, so HasLoadedOrAssignedValue starts as False.
        Me._Tb_Prateleira = Nothing
    End Sub

    ''' <summary>
    ''' IsDbGenerated keeps this value out of the INSERT, and AutoSync.OnInsert copies the generated
    ''' identity back into _departID after SubmitChanges inserts the row.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departID() As Integer
        Get
            Return Me._departID
        End Get
        Set
            ' This equality guard appears in every column setter: assigning the current value
            ' raises no events, so the context does not see a change. For example, setting
            ' departID from 5 to 5 does nothing, while setting it from 5 to 6 raises both events.
            If ((Me._departID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._departID = value
                Me.SendPropertyChanged("departID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departParentID", DbType:="Int", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departParentID() As Nullable(Of Integer)
        Get
            Return Me._departParentID
        End Get
        Set
            ' Nullable Equals treats two Nothing values as equal and Nothing versus 3 as unequal,
            ' so clearing a set parent id counts as a change.
            If (Me._departParentID.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._departParentID = value
                Me.SendPropertyChanged("departParentID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull false tells LINQ to SQL the column rejects NULL. The setter checks neither null
    ''' nor the 50-character length; an over-long or Nothing value reaches the database only on
    ''' submit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departNome() As String
        Get
            Return Me._departNome
        End Get
        Set
            ' The shared String.Equals accepts Nothing on either side and compares ordinally, so
            ' changing "Abc" to "abc" counts as a change and raises the events.
            If (String.Equals(Me._departNome, value) = false) Then
                Me.SendPropertyChanging
                Me._departNome = value
                Me.SendPropertyChanged("departNome")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departShortDescription", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departShortDescription() As String
        Get
            Return Me._departShortDescription
        End Get
        Set
            If (String.Equals(Me._departShortDescription, value) = false) Then
                Me.SendPropertyChanging
                Me._departShortDescription = value
                Me.SendPropertyChanged("departShortDescription")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar rather than NVarChar, so the text is stored in the column's code page, unlike the
    ''' NVarChar columns here.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLegend", DbType:="VarChar(10) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departLegend() As String
        Get
            Return Me._departLegend
        End Get
        Set
            If (String.Equals(Me._departLegend, value) = false) Then
                Me.SendPropertyChanging
                Me._departLegend = value
                Me.SendPropertyChanged("departLegend")
            End If
        End Set
    End Property

    ''' <summary>
    ''' No CanBeNull=false here, so Nothing is stored as NULL in this NVarChar(MAX) column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departHTMLheader", DbType:="NVarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departHTMLheader() As String
        Get
            Return Me._departHTMLheader
        End Get
        Set
            If (String.Equals(Me._departHTMLheader, value) = false) Then
                Me.SendPropertyChanging
                Me._departHTMLheader = value
                Me.SendPropertyChanged("departHTMLheader")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departMetaTitle", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departMetaTitle() As String
        Get
            Return Me._departMetaTitle
        End Get
        Set
            If (String.Equals(Me._departMetaTitle, value) = false) Then
                Me.SendPropertyChanging
                Me._departMetaTitle = value
                Me.SendPropertyChanged("departMetaTitle")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departMetaDescription", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departMetaDescription() As String
        Get
            Return Me._departMetaDescription
        End Get
        Set
            If (String.Equals(Me._departMetaDescription, value) = false) Then
                Me.SendPropertyChanging
                Me._departMetaDescription = value
                Me.SendPropertyChanged("departMetaDescription")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departMetaKeywords", DbType:="NVarChar(350) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departMetaKeywords() As String
        Get
            Return Me._departMetaKeywords
        End Get
        Set
            If (String.Equals(Me._departMetaKeywords, value) = false) Then
                Me.SendPropertyChanging
                Me._departMetaKeywords = value
                Me.SendPropertyChanged("departMetaKeywords")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departNavigateUrl", DbType:="VarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departNavigateUrl() As String
        Get
            Return Me._departNavigateUrl
        End Get
        Set
            If (String.Equals(Me._departNavigateUrl, value) = false) Then
                Me.SendPropertyChanging
                Me._departNavigateUrl = value
                Me.SendPropertyChanged("departNavigateUrl")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departNavigateUrlTarget", DbType:="VarChar(15) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departNavigateUrlTarget() As String
        Get
            Return Me._departNavigateUrlTarget
        End Get
        Set
            If (String.Equals(Me._departNavigateUrlTarget, value) = false) Then
                Me.SendPropertyChanging
                Me._departNavigateUrlTarget = value
                Me.SendPropertyChanged("departNavigateUrlTarget")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departMenuExpanded", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departMenuExpanded() As Boolean
        Get
            Return Me._departMenuExpanded
        End Get
        Set
            If ((Me._departMenuExpanded = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._departMenuExpanded = value
                Me.SendPropertyChanged("departMenuExpanded")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departOrdenacao", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departOrdenacao() As Integer
        Get
            Return Me._departOrdenacao
        End Get
        Set
            If ((Me._departOrdenacao = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._departOrdenacao = value
                Me.SendPropertyChanged("departOrdenacao")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nullable VarChar(50); departLogo below has the same mapping.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departIcone", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departIcone() As String
        Get
            Return Me._departIcone
        End Get
        Set
            If (String.Equals(Me._departIcone, value) = false) Then
                Me.SendPropertyChanging
                Me._departIcone = value
                Me.SendPropertyChanged("departIcone")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLogo", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departLogo() As String
        Get
            Return Me._departLogo
        End Get
        Set
            If (String.Equals(Me._departLogo, value) = false) Then
                Me.SendPropertyChanging
                Me._departLogo = value
                Me.SendPropertyChanged("departLogo")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLoadChildWebservice", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departLoadChildWebservice() As Boolean
        Get
            Return Me._departLoadChildWebservice
        End Get
        Set
            If ((Me._departLoadChildWebservice = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._departLoadChildWebservice = value
                Me.SendPropertyChanged("departLoadChildWebservice")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLeftNavBarOnlyChild", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departLeftNavBarOnlyChild() As Boolean
        Get
            Return Me._departLeftNavBarOnlyChild
        End Get
        Set
            If ((Me._departLeftNavBarOnlyChild = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._departLeftNavBarOnlyChild = value
                Me.SendPropertyChanged("departLeftNavBarOnlyChild")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departLeftNavBarShowTotal", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departLeftNavBarShowTotal() As Boolean
        Get
            Return Me._departLeftNavBarShowTotal
        End Get
        Set
            If ((Me._departLeftNavBarShowTotal = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._departLeftNavBarShowTotal = value
                Me.SendPropertyChanged("departLeftNavBarShowTotal")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departBreadCrumbShow", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departBreadCrumbShow() As Boolean
        Get
            Return Me._departBreadCrumbShow
        End Get
        Set
            If ((Me._departBreadCrumbShow = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._departBreadCrumbShow = value
                Me.SendPropertyChanged("departBreadCrumbShow")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departBreadCrumbOrder", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departBreadCrumbOrder() As Integer
        Get
            Return Me._departBreadCrumbOrder
        End Get
        Set
            If ((Me._departBreadCrumbOrder = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._departBreadCrumbOrder = value
                Me.SendPropertyChanged("departBreadCrumbOrder")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departShowPosition", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departShowPosition() As Integer
        Get
            Return Me._departShowPosition
        End Get
        Set
            If ((Me._departShowPosition = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._departShowPosition = value
                Me.SendPropertyChanged("departShowPosition")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A setter that differs from the others: once the Tb_Prateleira reference has been loaded or
    ''' assigned, changing the raw key throws, and the shelf must then be changed through the
    ''' Tb_Prateleira property instead.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property prateleiraID() As Integer
        Get
            Return Me._prateleiraID
        End Get
        Set
            If ((Me._prateleiraID = value)  _
                        = false) Then
                ' For example, after reading Tb_Prateleira on a loaded row, setting prateleiraID
                ' from 3 to 7 throws ForeignKeyReferenceAlreadyHasValueException. On a fresh
                ' object whose reference was never touched, the same assignment succeeds.
                If Me._Tb_Prateleira.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._prateleiraID = value
                Me.SendPropertyChanged("prateleiraID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departAtivo", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departAtivo() As Boolean
        Get
            Return Me._departAtivo
        End Get
        Set
            If ((Me._departAtivo = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._departAtivo = value
                Me.SendPropertyChanged("departAtivo")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_departShowInAdm", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departShowInAdm() As Boolean
        Get
            Return Me._departShowInAdm
        End Get
        Set
            If ((Me._departShowInAdm = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._departShowInAdm = value
                Me.SendPropertyChanged("departShowInAdm")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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

    ''' <summary>
    ''' IsVersion makes this the only column compared in the WHERE clause of UPDATE and DELETE,
    ''' which is why every other column can use UpdateCheck.Never; a mismatch makes SubmitChanges
    ''' report a change conflict. AutoSync.Always reads the new value back after both inserts and
    ''' updates.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set
            ' Object.Equals accepts Nothing on either side before comparing the two Binary values.
            If (Object.Equals(Me._verCol, value) = false) Then
                Me.SendPropertyChanging
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    ''' <summary>
    ''' One-to-many from this row's departID to the child rows' departID; this side holds no foreign
    ''' key.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Departamento_Tb_Departamentos_TagCloud", Storage:="_Tb_Departamentos_TagClouds", ThisKey:="departID", OtherKey:="departID")>  _
    Public Property Tb_Departamentos_TagClouds() As EntitySet(Of Tb_Departamentos_TagCloud)
        Get
            Return Me._Tb_Departamentos_TagClouds
        End Get
        Set
            ' The field keeps the EntitySet created in New, along with its callbacks; Assign
            ' replaces its contents with those of value instead of swapping in the given set.
            Me._Tb_Departamentos_TagClouds.Assign(value)
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Departamento_Tb_Produtos_Departamento", Storage:="_Tb_Produtos_Departamentos", ThisKey:="departID", OtherKey:="departID")>  _
    Public Property Tb_Produtos_Departamentos() As EntitySet(Of Tb_Produtos_Departamento)
        Get
            Return Me._Tb_Produtos_Departamentos
        End Get
        Set
            Me._Tb_Produtos_Departamentos.Assign(value)
        End Set
    End Property

    ''' <summary>
    ''' The foreign-key side of the link to Tb_Prateleira. DeleteRule describes the database
    ''' constraint and is not run by this setter.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Prateleira_Tb_Departamento", Storage:="_Tb_Prateleira", ThisKey:="prateleiraID", OtherKey:="prateleiraID", IsForeignKey:=true, DeleteRule:="SET DEFAULT")>  _
    Public Property Tb_Prateleira() As Tb_Prateleira
        Get
            Return Me._Tb_Prateleira.Entity
        End Get
        Set
            Dim previousValue As Tb_Prateleira = Me._Tb_Prateleira.Entity
            ' The second condition lets the first assignment through even when the value equals
            ' the current one. For example, setting Nothing on a new object whose reference is
            ' unloaded still runs: it sets _prateleiraID to 0 and marks the reference as assigned.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Prateleira.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    ' The reference is cleared before Remove and set before Add, so this property
                    ' already shows the new state if the shelf's collection calls back into it.
                    Me._Tb_Prateleira.Entity = Nothing
                    previousValue.Tb_Departamentos.Remove(Me)
                End If
                Me._Tb_Prateleira.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Departamentos.Add(Me)
                    ' The field is copied directly, bypassing the prateleiraID setter, which would
                    ' throw now that the reference is assigned; no "prateleiraID" change event is
                    ' raised here.
                    Me._prateleiraID = value.prateleiraID
                Else
                    ' The key column is Int NOT NULL, so detaching from a shelf stores 0 rather
                    ' than NULL, and 0 is what reaches the database on submit.
                    Me._prateleiraID = CType(0,Integer)
                End If
                Me.SendPropertyChanged("Tb_Prateleira")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' PropertyChangingEvent is the hidden field Visual Basic generates for the event; it is
    ''' Nothing when no handler is attached, and nothing is raised in that case. Every column setter
    ''' and every attach and detach callback calls this before changing state.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Unlike SendPropertyChanging, this builds new args on each call so that listeners receive the
    ''' name of the property that changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Adding a tag cloud to the set counts as a change to this object, so PropertyChanging is
    ''' raised first. The child's Tb_Departamento setter then links its side back to this
    ''' departamento.
    ''' </summary>
    Private Sub attach_Tb_Departamentos_TagClouds(ByVal entity As Tb_Departamentos_TagCloud)
        Me.SendPropertyChanging
        entity.Tb_Departamento = Me
    End Sub

    ''' <summary>
    ''' Runs on removal from the set: the child's reference is cleared so the child no longer points
    ''' at this departamento.
    ''' </summary>
    Private Sub detach_Tb_Departamentos_TagClouds(ByVal entity As Tb_Departamentos_TagCloud)
        Me.SendPropertyChanging
        entity.Tb_Departamento = Nothing
    End Sub

    ''' <summary>
    ''' Same pattern as the tag cloud callback, for product link rows added to
    ''' Tb_Produtos_Departamentos.
    ''' </summary>
    Private Sub attach_Tb_Produtos_Departamentos(ByVal entity As Tb_Produtos_Departamento)
        Me.SendPropertyChanging
        entity.Tb_Departamento = Me
    End Sub

    ''' <summary>
    ''' Clears the removed product link's back reference, matching
    ''' detach_Tb_Departamentos_TagClouds.
    ''' </summary>
    Private Sub detach_Tb_Produtos_Departamentos(ByVal entity As Tb_Produtos_Departamento)
        Me.SendPropertyChanging
        entity.Tb_Departamento = Nothing
    End Sub
End Class
