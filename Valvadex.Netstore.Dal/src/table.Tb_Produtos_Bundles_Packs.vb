' Maps one row of dbo.Tb_Produtos_Bundles_Packs for LINQ to SQL, linking a Tb_Produto to a
' Tb_Produtos_Bundle through the integer keys produtoID and bundleID. Each column setter acts only
' when the value really changes. It then raises PropertyChanging, stores the value and raises
' PropertyChanged, which is the order a tracking DataContext needs. Each foreign-key integer is
' paired with an EntityRef. The association setters copy the key from the assigned entity and move
' this pack between the parents' Tb_Produtos_Bundles_Packs collections. The plain key setters
' refuse a change once their reference has been loaded or assigned.
Imports System.Data.Linq.Mapping

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Produtos_Bundles_Packs")> _
Public Class Tb_Produtos_Bundles_Pack
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' One shared PropertyChangingEventArgs with an empty property name is reused for every
    ''' PropertyChanging raise, so no new args object is built per change and listeners are not told
    ''' which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _bundlePackID As Integer

    Private _produtoID As Integer

    Private _bundleID As Integer

    Private _voa_version As Integer

    Private _verCol As System.Data.Linq.Binary

    ''' <summary>
    ''' Both EntityRef fields are created empty in the constructor, so HasLoadedOrAssignedValue
    ''' stays False until the related row is loaded or an entity is assigned; the key setters and
    ''' association setters below branch on that flag.
    ''' </summary>
    Private _Tb_Produtos_Bundle As System.Data.Linq.EntityRef(Of Tb_Produtos_Bundle)

    Private _Tb_Produto As System.Data.Linq.EntityRef(Of Tb_Produto)

#Region "Construtor"
    Public Sub New()
        MyBase.New()
        Me._Tb_Produtos_Bundle = New System.Data.Linq.EntityRef(Of Tb_Produtos_Bundle)()
        Me._Tb_Produto = New System.Data.Linq.EntityRef(Of Tb_Produto)()
    End Sub
#End Region

#Region "Propriedades"
    ''' <summary>
    ''' Identity primary key filled by the database: with IsDbGenerated the value is not sent on
    ''' insert, and AutoSync.OnInsert reads the generated number back into _bundlePackID afterwards.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_bundlePackID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property bundlePackID() As Integer
        Get
            Return Me._bundlePackID
        End Get
        Set(ByVal value As Integer)
            ' An equal value returns without raising any event, so reassigning the current key
            ' does nothing.
            If ((Me._bundlePackID = value) _
                = False) Then
                Me.SendPropertyChanging()
                Me._bundlePackID = value
                Me.SendPropertyChanged("bundlePackID")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoID = value) _
                = False) Then
                ' Once Tb_Produto has been loaded or assigned, the key can only change through
                ' that association; writing a different number here throws
                ' ForeignKeyReferenceAlreadyHasValueException rather than letting key and object
                ' disagree.
                If Me._Tb_Produto.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If

                ' PropertyChanging fires before the field changes so a listening DataContext can
                ' capture the old values first.
                Me.SendPropertyChanging()
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_bundleID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property bundleID() As Integer
        Get
            Return Me._bundleID
        End Get
        Set(ByVal value As Integer)
            If ((Me._bundleID = value) _
                = False) Then
                ' Same guard as produtoID, tied to the Tb_Produtos_Bundle reference.
                If Me._Tb_Produtos_Bundle.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If

                Me.SendPropertyChanging()
                Me._bundleID = value
                Me.SendPropertyChanged("bundleID")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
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
    ''' Row version column: IsVersion makes it the concurrency token checked on update and delete,
    ''' which is why every other column uses UpdateCheck.Never; AutoSync.Always rereads it after
    ''' each insert and update.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, CanBeNull:=False, DbType:="rowversion NOT NULL", IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            If (System.Data.Linq.Binary.Equals(Me._verCol, value) = False) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produtos_Bundle_Tb_Produtos_Bundles_Pack", Storage:="_Tb_Produtos_Bundle", ThisKey:="bundleID", OtherKey:="bundleID", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")> _
    Public Property Tb_Produtos_Bundle() As Tb_Produtos_Bundle
        Get
            Return Me._Tb_Produtos_Bundle.Entity
        End Get
        Set(ByVal value As Tb_Produtos_Bundle)
            Dim previousValue As Tb_Produtos_Bundle = Me._Tb_Produtos_Bundle.Entity
            ' Proceeds when the entity differs or when the reference was never loaded or assigned,
            ' so even assigning Nothing to a new instance runs once and marks the reference as
            ' assigned.
            If ((Object.Equals(previousValue, value) _
                = False) _
                OrElse (Me._Tb_Produtos_Bundle.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) _
                    = False) Then
                    ' The reference is cleared before this pack is removed from the old bundle's
                    ' collection, so a call back into this setter with Nothing during Remove finds
                    ' Nothing stored and does no further work.
                    Me._Tb_Produtos_Bundle.Entity = Nothing
                    previousValue.Tb_Produtos_Bundles_Packs.Remove(Me)
                End If

                Me._Tb_Produtos_Bundle.Entity = value
                If ((value Is Nothing) _
                    = False) Then
                    ' The pack is added to the new bundle's collection only after Entity is set,
                    ' so a call back with the same bundle sees no change; the key is then copied,
                    ' e.g. a bundle whose bundleID is 7 makes _bundleID 7 without going through
                    ' the guarded bundleID setter.
                    value.Tb_Produtos_Bundles_Packs.Add(Me)
                    Me._bundleID = value.bundleID
                Else
                    ' Clearing the association sets the key to 0, the Integer default; with
                    ' DeleteOnNull the pack is treated as an orphan to delete when changes are
                    ' submitted.
                    Me._bundleID = CType(Nothing, Integer)
                End If

                Me.SendPropertyChanged("Tb_Produtos_Bundle")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produto_Tb_Produtos_Bundles_Pack", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")> _
    Public Property Tb_Produto() As Tb_Produto
        Get
            Return Me._Tb_Produto.Entity
        End Get
        Set(ByVal value As Tb_Produto)
            ' Mirrors Tb_Produtos_Bundle: detach from the old product's Tb_Produtos_Bundles_Packs,
            ' attach to the new one, and copy produtoID or set it to 0.
            Dim previousValue As Tb_Produto = Me._Tb_Produto.Entity
            If ((Object.Equals(previousValue, value) _
                = False) _
                OrElse (Me._Tb_Produto.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) _
                    = False) Then
                    Me._Tb_Produto.Entity = Nothing
                    previousValue.Tb_Produtos_Bundles_Packs.Remove(Me)
                End If

                Me._Tb_Produto.Entity = value
                If ((value Is Nothing) _
                    = False) Then
                    value.Tb_Produtos_Bundles_Packs.Add(Me)
                    Me._produtoID = value.produtoID
                Else
                    Me._produtoID = CType(Nothing, Integer)
                End If

                Me.SendPropertyChanged("Tb_Produto")
            End If

        End Set
    End Property
#End Region

#Region "Eventos"

    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Raises only when a handler is attached; being Overridable lets a subclass change how the
    ''' notice goes out.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Builds new args on each call, carrying the name of the property that just changed, including
    ''' association names such as Tb_Produto.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If

    End Sub
#End Region

End Class
