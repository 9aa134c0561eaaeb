' Maps two SQL Server tables, per-product meta tags and per-product prices, to LINQ to SQL entity
' classes. Their attributes tell the DataContext the table names, column types, keys,
' database-generated values and associations. Each setter compares the new value with the stored
' one and, only on a real change, raises PropertyChanging before writing the field and
' PropertyChanged after, which is what the change tracker listens to. Foreign key integers and
' their EntityRef associations share state: once an association is loaded or assigned, its key can
' only change through the association property. Concurrency rests on the rowversion column, since
' every column opts out of update checks.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel


''' <summary>
''' Classe geradora da entidade "Meta Tag"
''' Table: Tb_Produtos_Meta_Tags
''' </summary>
<Table(Name:="dbo.Tb_Produtos_Meta_Tags")> _
Public Class Tb_Produtos_Meta_Tag
    Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Properties"
    ''' <summary>
    ''' One shared instance with an empty property name is reused for every PropertyChanging
    ''' notification, so listeners learn that something is about to change but not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _produtoMetaID As Integer

    Private _metaTagTypeID As Integer

    Private _produtoID As Integer

    Private _produtoMetaTitle As String

    Private _produtoMetaDescr As String

    Private _produtoMetaKeywords As String

    Private _voa_version As Integer

    ''' <summary>
    ''' Holds the rowversion bytes the database rewrites on each insert or update; with IsVersion
    ''' set, this is the column LINQ to SQL compares to tell whether the row changed since it was
    ''' read.
    ''' </summary>
    Private _verCol As Binary

    ''' <summary>
    ''' Lazy reference to the parent meta tag type; its HasLoadedOrAssignedValue flag decides
    ''' whether metaTagTypeID may still be set directly.
    ''' </summary>
    Private _Tb_MetaTag_Type As EntityRef(Of Tb_MetaTag_Type)

    Private _Tb_Produto As EntityRef(Of Tb_Produto)

    ''' <summary>
    ''' Resetting both EntityRef structures to their default leaves them empty, with nothing loaded
    ''' or assigned, so the key setters accept direct assignments until an association is touched.
    ''' </summary>
    Public Sub New()
        Me._Tb_MetaTag_Type = CType(Nothing, EntityRef(Of Tb_MetaTag_Type))
        Me._Tb_Produto = CType(Nothing, EntityRef(Of Tb_Produto))
    End Sub

    ''' <summary>
    ''' Identity primary key: the database assigns it on insert and AutoSync.OnInsert copies it back
    ''' into this field after SubmitChanges, so a new instance reads 0 until then.
    ''' </summary>
    <Column(Storage:="_produtoMetaID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property produtoMetaID() As Integer
        Get
            Return Me._produtoMetaID
        End Get
        Set(ByVal value As Integer)
            ' Skipping equal values keeps no-op assignments from raising events and from marking
            ' the entity as modified.
            If ((Me._produtoMetaID = value) _
                        = False) Then
                ' PropertyChanging goes out before the field is written so a tracker can capture
                ' the original value first; reversing the order would hand it the new value as the
                ' original.
                Me.SendPropertyChanging()
                Me._produtoMetaID = value
                Me.SendPropertyChanged("produtoMetaID")
            End If
        End Set
    End Property

    <Column(Storage:="_metaTagTypeID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property metaTagTypeID() As Integer
        Get
            Return Me._metaTagTypeID
        End Get
        Set(ByVal value As Integer)
            If ((Me._metaTagTypeID = value) _
                        = False) Then
                ' A loaded or assigned Tb_MetaTag_Type already fixes the key, so changing the
                ' integer alone would let the two disagree; the exception forces the change
                ' through the association property instead.
                If Me._Tb_MetaTag_Type.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._metaTagTypeID = value
                Me.SendPropertyChanged("metaTagTypeID")
            End If
        End Set
    End Property

    <Column(Storage:="_produtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoID = value) _
                        = False) Then
                ' Same guard as metaTagTypeID, tied to the Tb_Produto reference.
                If Me._Tb_Produto.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Length and non-null are declared for the mapping, but the setter enforces neither; the
    ''' database column does when the row is sent.
    ''' </summary>
    <Column(Storage:="_produtoMetaTitle", DbType:="NVarChar(150) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property produtoMetaTitle() As String
        Get
            Return Me._produtoMetaTitle
        End Get
        Set(ByVal value As String)
            ' Shared String.Equals treats two Nothing values as equal and compares text ordinally,
            ' so setting "abc" over "abc" raises nothing while Nothing over "" counts as a change.
            If (String.Equals(Me._produtoMetaTitle, value) = False) Then
                Me.SendPropertyChanging()
                Me._produtoMetaTitle = value
                Me.SendPropertyChanged("produtoMetaTitle")
            End If
        End Set
    End Property

    <Column(Storage:="_produtoMetaDescr", DbType:="NVarChar(255) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property produtoMetaDescr() As String
        Get
            Return Me._produtoMetaDescr
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoMetaDescr, value) = False) Then
                Me.SendPropertyChanging()
                Me._produtoMetaDescr = value
                Me.SendPropertyChanged("produtoMetaDescr")
            End If
        End Set
    End Property

    <Column(Storage:="_produtoMetaKeywords", DbType:="NVarChar(350) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property produtoMetaKeywords() As String
        Get
            Return Me._produtoMetaKeywords
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoMetaKeywords, value) = False) Then
                Me.SendPropertyChanging()
                Me._produtoMetaKeywords = value
                Me.SendPropertyChanged("produtoMetaKeywords")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Plain integer column: neither database-generated nor a version column, so the application
    ''' must set it and it plays no part in concurrency checks.
    ''' </summary>
    <Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set(ByVal value As Integer)
            If ((Me._voa_version = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Database-generated rowversion refreshed after every insert and update through
    ''' AutoSync.Always; LINQ to SQL does not write IsDbGenerated columns, so a value assigned here
    ''' is not sent to the database as new data.
    ''' </summary>
    <Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As Binary)
            ' Object.Equals tolerates Nothing on either side, so the first assignment over an
            ' empty field still counts as a change.
            If (Object.Equals(Me._verCol, value) = False) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Many-to-one link to the meta tag type, joined on metaTagTypeID on both sides; IsForeignKey
    ''' marks this side as the one holding the key.
    ''' </summary>
    <Association(Name:="Tb_MetaTag_Type_Tb_Produtos_Meta_Tag", Storage:="_Tb_MetaTag_Type", ThisKey:="metaTagTypeID", OtherKey:="metaTagTypeID", IsForeignKey:=True)> _
    Public Property Tb_MetaTag_Type() As Tb_MetaTag_Type
        Get
            Return Me._Tb_MetaTag_Type.Entity
        End Get
        Set(ByVal value As Tb_MetaTag_Type)
            Dim previousValue As Tb_MetaTag_Type = Me._Tb_MetaTag_Type.Entity
            ' The second condition lets the first assignment through even when the value matches,
            ' for example Nothing on a fresh instance, so HasLoadedOrAssignedValue becomes true
            ' and the key setter is locked from then on.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_MetaTag_Type.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' The old parent drops this row from its Tb_Produtos_Meta_Tags collection; the
                ' reference is emptied first so this side already shows no parent while that
                ' removal runs.
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_MetaTag_Type.Entity = Nothing
                    previousValue.Tb_Produtos_Meta_Tags.Remove(Me)
                End If
                Me._Tb_MetaTag_Type.Entity = value
                ' Attaching to the new parent's collection and copying its key keeps both sides
                ' and the integer column in step; the key goes straight into the field, bypassing
                ' the guard in metaTagTypeID.
                If (Not (value) Is Nothing) Then
                    value.Tb_Produtos_Meta_Tags.Add(Me)
                    Me._metaTagTypeID = value.metaTagTypeID
                Else
                    ' Nothing converts to 0 for an Integer, so clearing the type leaves
                    ' metaTagTypeID reading 0 until another type is assigned.
                    Me._metaTagTypeID = Nothing
                End If
                Me.SendPropertyChanged("Tb_MetaTag_Type")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Link to the owning product. DeleteOnNull makes LINQ to SQL delete this meta tag row on
    ''' SubmitChanges when the reference is set to Nothing, instead of saving a row without a
    ''' product; the CASCADE rule is what CreateDatabase would emit for the foreign key.
    ''' </summary>
    <Association(Name:="Tb_Produto_Tb_Produtos_Meta_Tag", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")> _
    Public Property Tb_Produto() As Tb_Produto
        Get
            Return Me._Tb_Produto.Entity
        End Get
        Set(ByVal value As Tb_Produto)
            Dim previousValue As Tb_Produto = Me._Tb_Produto.Entity
            ' Same first-assignment rule as the type association.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_Produto.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Produto.Entity = Nothing
                    previousValue.Tb_Produtos_Meta_Tags.Remove(Me)
                End If
                Me._Tb_Produto.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Produtos_Meta_Tags.Add(Me)
                    Me._produtoID = value.produtoID
                Else
                    ' Setting Tb_Produto to Nothing zeroes produtoID here and, through
                    ' DeleteOnNull, schedules the row for deletion at the next submit.
                    Me._produtoID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Produto")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Raised through SendPropertyChanging before each real change; LINQ to SQL subscribes to it to
    ''' detect modifications on entities that implement INotifyPropertyChanging.
    ''' </summary>
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Overridable so a subclass can add work around each notification; the check on the hidden
    ''' PropertyChangingEvent field skips the raise when nobody subscribed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh event argument per call carrying the property name, unlike the shared empty
    ''' argument used before the change.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

#End Region

End Class

''' <summary>
''' Classe geradora da entidade Preço
''' Table: Tb_Produtos_Precos
''' </summary>
<Table(Name:="dbo.Tb_Produtos_Precos")> _
Public Class Tb_Produtos_Preco
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' Same shared empty argument as in the meta tag entity, reused for every PropertyChanging
    ''' notification of a price row.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    ''' <summary>
    ''' Long matches the BigInt identity column.
    ''' </summary>
    Private _precoID As Long

    Private _produtoID As Integer

    Private _clientePerfilID As Integer

    Private _precoGrupoID As Integer

    Private _moedaID As Integer

    Private _moedaValor As Decimal

    Private _produtoIPI As Decimal

    Private _precoCusto As Decimal

    Private _precoMarkup1 As Decimal

    ''' <summary>
    ''' Nullable because the column allows NULL and the database fills it itself.
    ''' </summary>
    Private _precoSemDesconto As System.Nullable(Of Decimal)

    Private _precoComDesconto As Decimal

    Private _CreateDate As DateTime

    Private _voa_version As Integer

    Private _verCol As Binary

    Private _Tb_Moeda As EntityRef(Of Tb_Moeda)

    Private _Tb_Produtos_Precos_Grupo As EntityRef(Of Tb_Produtos_Precos_Grupo)

    Private _Tb_Clientes_Perfi As EntityRef(Of Tb_Clientes_Perfi)

    ''' <summary>
    ''' All three EntityRef structures start empty, so the three guarded key setters accept direct
    ''' values until their association is loaded or assigned.
    ''' </summary>
    Public Sub New()
        Me._Tb_Moeda = CType(Nothing, EntityRef(Of Tb_Moeda))
        Me._Tb_Produtos_Precos_Grupo = CType(Nothing, EntityRef(Of Tb_Produtos_Precos_Grupo))
        Me._Tb_Clientes_Perfi = CType(Nothing, EntityRef(Of Tb_Clientes_Perfi))
    End Sub

    <Column(Storage:="_precoID", AutoSync:=AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property precoID() As Long
        Get
            Return Me._precoID
        End Get
        Set(ByVal value As Long)
            If ((Me._precoID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._precoID = value
                Me.SendPropertyChanged("precoID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other key columns of this class, produtoID has no association here, so its setter
    ''' writes the value with no guard.
    ''' </summary>
    <Column(Storage:="_produtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
            End If
        End Set
    End Property

    <Column(Storage:="_clientePerfilID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property clientePerfilID() As Integer
        Get
            Return Me._clientePerfilID
        End Get
        Set(ByVal value As Integer)
            If ((Me._clientePerfilID = value) _
                        = False) Then
                ' Same guard: once Tb_Clientes_Perfi is loaded or assigned, clientePerfilID can
                ' only change through it.
                If Me._Tb_Clientes_Perfi.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._clientePerfilID = value
                Me.SendPropertyChanged("clientePerfilID")
            End If
        End Set
    End Property

    <Column(Storage:="_precoGrupoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property precoGrupoID() As Integer
        Get
            Return Me._precoGrupoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._precoGrupoID = value) _
                        = False) Then
                If Me._Tb_Produtos_Precos_Grupo.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._precoGrupoID = value
                Me.SendPropertyChanged("precoGrupoID")
            End If
        End Set
    End Property

    <Column(Storage:="_moedaID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property moedaID() As Integer
        Get
            Return Me._moedaID
        End Get
        Set(ByVal value As Integer)
            If ((Me._moedaID = value) _
                        = False) Then
                If Me._Tb_Moeda.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._moedaID = value
                Me.SendPropertyChanged("moedaID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money columns map to Decimal, which keeps the four decimal places SQL Server money stores
    ''' without binary rounding.
    ''' </summary>
    <Column(Storage:="_moedaValor", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property moedaValor() As Decimal
        Get
            Return Me._moedaValor
        End Get
        Set(ByVal value As Decimal)
            If ((Me._moedaValor = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._moedaValor = value
                Me.SendPropertyChanged("moedaValor")
            End If
        End Set
    End Property

    <Column(Storage:="_produtoIPI", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property produtoIPI() As Decimal
        Get
            Return Me._produtoIPI
        End Get
        Set(ByVal value As Decimal)
            If ((Me._produtoIPI = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._produtoIPI = value
                Me.SendPropertyChanged("produtoIPI")
            End If
        End Set
    End Property

    <Column(Storage:="_precoCusto", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property precoCusto() As Decimal
        Get
            Return Me._precoCusto
        End Get
        Set(ByVal value As Decimal)
            If ((Me._precoCusto = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._precoCusto = value
                Me.SendPropertyChanged("precoCusto")
            End If
        End Set
    End Property

    <Column(Storage:="_precoMarkup1", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property precoMarkup1() As Decimal
        Get
            Return Me._precoMarkup1
        End Get
        Set(ByVal value As Decimal)
            If ((Me._precoMarkup1 = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._precoMarkup1 = value
                Me.SendPropertyChanged("precoMarkup1")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Generated by the database and read back after every insert and update, so whatever the
    ''' application assigns is replaced by the stored value once SubmitChanges completes; it holds
    ''' Nothing when the column is NULL.
    ''' </summary>
    <Column(Storage:="_precoSemDesconto", AutoSync:=AutoSync.Always, DbType:="Money", IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property precoSemDesconto() As System.Nullable(Of Decimal)
        Get
            Return Me._precoSemDesconto
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            ' Nullable Equals counts two empty values as equal and an empty against a number as
            ' different, so 10.5 over Nothing raises events while Nothing over Nothing does not.
            If (Me._precoSemDesconto.Equals(value) = False) Then
                Me.SendPropertyChanging()
                Me._precoSemDesconto = value
                Me.SendPropertyChanged("precoSemDesconto")
            End If
        End Set
    End Property

    <Column(Storage:="_precoComDesconto", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property precoComDesconto() As Decimal
        Get
            Return Me._precoComDesconto
        End Get
        Set(ByVal value As Decimal)
            If ((Me._precoComDesconto = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._precoComDesconto = value
                Me.SendPropertyChanged("precoComDesconto")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime stores only to the minute, so seconds set here are rounded by the database and
    ''' may differ after a reload; it is not database-generated, so the caller must supply it.
    ''' </summary>
    <Column(Storage:="_CreateDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property CreateDate() As DateTime
        Get
            Return Me._CreateDate
        End Get
        Set(ByVal value As DateTime)
            If ((Me._CreateDate = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._CreateDate = value
                Me.SendPropertyChanged("CreateDate")
            End If
        End Set
    End Property

    <Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set(ByVal value As Integer)
            If ((Me._voa_version = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same rowversion concurrency column as the meta tag entity, refreshed after every insert and
    ''' update.
    ''' </summary>
    <Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As Binary)
            If (Object.Equals(Me._verCol, value) = False) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Link to the currency row; the SET DEFAULT rule describes the database foreign key. Setting
    ''' this reference moves the price from the old currency's Tb_Produtos_Precos collection to the
    ''' new one and copies moedaID.
    ''' </summary>
    <Association(Name:="Tb_Moeda_Tb_Produtos_Preco", Storage:="_Tb_Moeda", ThisKey:="moedaID", OtherKey:="moedaID", IsForeignKey:=True, DeleteRule:="SET DEFAULT")> _
    Public Property Tb_Moeda() As Tb_Moeda
        Get
            Return Me._Tb_Moeda.Entity
        End Get
        Set(ByVal value As Tb_Moeda)
            Dim previousValue As Tb_Moeda = Me._Tb_Moeda.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_Moeda.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Moeda.Entity = Nothing
                    previousValue.Tb_Produtos_Precos.Remove(Me)
                End If
                Me._Tb_Moeda.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Produtos_Precos.Add(Me)
                    Me._moedaID = value.moedaID
                Else
                    ' Clearing the currency leaves moedaID at 0, the Integer default for Nothing;
                    ' with no DeleteOnNull here, the row is kept rather than deleted.
                    Me._moedaID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Moeda")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same association pattern for the price group: removal from the old group's collection,
    ''' addition to the new one, and precoGrupoID copied directly past its guard.
    ''' </summary>
    <Association(Name:="Tb_Produtos_Precos_Grupo_Tb_Produtos_Preco", Storage:="_Tb_Produtos_Precos_Grupo", ThisKey:="precoGrupoID", OtherKey:="precoGrupoID", IsForeignKey:=True, DeleteRule:="SET DEFAULT")> _
    Public Property Tb_Produtos_Precos_Grupo() As Tb_Produtos_Precos_Grupo
        Get
            Return Me._Tb_Produtos_Precos_Grupo.Entity
        End Get
        Set(ByVal value As Tb_Produtos_Precos_Grupo)
            Dim previousValue As Tb_Produtos_Precos_Grupo = Me._Tb_Produtos_Precos_Grupo.Entity
            ' First-assignment rule again: even assigning the same group, or Nothing, on a fresh
            ' instance passes, so the key becomes locked.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_Produtos_Precos_Grupo.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Produtos_Precos_Grupo.Entity = Nothing
                    previousValue.Tb_Produtos_Precos.Remove(Me)
                End If
                Me._Tb_Produtos_Precos_Grupo.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Produtos_Precos.Add(Me)
                    Me._precoGrupoID = value.precoGrupoID
                Else
                    Me._precoGrupoID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Produtos_Precos_Grupo")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern for the customer profile link, keyed on clientePerfilID.
    ''' </summary>
    <Association(Name:="Tb_Clientes_Perfi_Tb_Produtos_Preco", Storage:="_Tb_Clientes_Perfi", ThisKey:="clientePerfilID", OtherKey:="clientePerfilID", IsForeignKey:=True, DeleteRule:="SET DEFAULT")> _
    Public Property Tb_Clientes_Perfi() As Tb_Clientes_Perfi
        Get
            Return Me._Tb_Clientes_Perfi.Entity
        End Get
        Set(ByVal value As Tb_Clientes_Perfi)
            Dim previousValue As Tb_Clientes_Perfi = Me._Tb_Clientes_Perfi.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_Clientes_Perfi.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Clientes_Perfi.Entity = Nothing
                    previousValue.Tb_Produtos_Precos.Remove(Me)
                End If
                Me._Tb_Clientes_Perfi.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Produtos_Precos.Add(Me)
                    Me._clientePerfilID = value.clientePerfilID
                Else
                    ' Nothing becomes 0 here too, so clearing the profile leaves clientePerfilID
                    ' at 0.
                    Me._clientePerfilID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Clientes_Perfi")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Same raise-if-subscribed logic as the meta tag entity; every setter calls it before writing
    ''' its field.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Called after the field is written, with the name of the property or association that
    ''' changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
