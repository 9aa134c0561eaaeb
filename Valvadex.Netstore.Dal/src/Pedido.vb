' Maps four database tables to LINQ to SQL entity classes, all in the same style. Each column
' value lives in a private field. Its property setter raises PropertyChanging before a real change
' and PropertyChanged after it, which lets a tracking DataContext see edits. Child rows hold an
' EntityRef to Tb_Pedido or Tb_Pedidos_Adicionais_Tipo and keep their foreign key field equal to
' the referenced entity's key. Tb_Pedidos_Adicionais_Tipo holds the matching EntitySet, and its
' attach and detach callbacks set the child's back reference. Once a reference is loaded or
' assigned, the key can only change through the reference property.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
''' <summary>
''' Maps dbo.Tb_Pedidos_Adicionais. Each row links one Tb_Pedido through pedidoID and one
''' Tb_Pedidos_Adicionais_Tipo through adicionalID, and carries a percentage, a value and a
''' description.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Pedidos_Adicionais")> _
Public Class Tb_Pedidos_Adicionai
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' A single shared args instance with an empty property name is reused for every
    ''' PropertyChanging event. Nothing is allocated per change, but listeners learn only that
    ''' something is about to change, not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _id As Integer

    Private _pedidoID As Long

    Private _adicionalID As Integer

    Private _adicionalPercentual As Decimal

    Private _adicionalValor As Decimal

    Private _adicionalDescr As String

    Private _voa_version As Integer

    Private _verCol As Binary

    ''' <summary>
    ''' Holds the loaded or assigned Tb_Pedido. While it has a value, pedidoID can change only
    ''' through the Tb_Pedido property.
    ''' </summary>
    Private _Tb_Pedido As EntityRef(Of Tb_Pedido)

    Private _Tb_Pedidos_Adicionais_Tipo As EntityRef(Of Tb_Pedidos_Adicionais_Tipo)

    Public Sub New()
        ' EntityRef is a structure, so assigning its default leaves it with no loaded or assigned
        ' value. HasLoadedOrAssignedValue stays False until the reference is set or loaded, which
        ' is what allows the key setters to run first.
        Me._Tb_Pedido = CType(Nothing, EntityRef(Of Tb_Pedido))
        Me._Tb_Pedidos_Adicionais_Tipo = CType(Nothing, EntityRef(Of Tb_Pedidos_Adicionais_Tipo))
    End Sub

    ''' <summary>
    ''' IsDbGenerated with AutoSync OnInsert means the database assigns the identity and the value
    ''' is read back into _id after an insert. UpdateCheck Never keeps the column out of the
    ''' concurrency check, which rests on verCol instead.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_id", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property id() As Integer
        Get
            Return Me._id
        End Get
        Set(ByVal value As Integer)
            ' An unchanged value skips both events, so reassigning the same id does not mark the
            ' entity as modified.
            If ((Me._id = value) _
                        = False) Then
                ' PropertyChanging has to fire before the field is written, so a tracking context
                ' can capture the original value.
                Me.SendPropertyChanging()
                Me._id = value
                Me.SendPropertyChanged("id")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoID", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property pedidoID() As Long
        Get
            Return Me._pedidoID
        End Get
        Set(ByVal value As Long)
            ' The equality test runs before the foreign key check. Setting pedidoID to the value
            ' it already holds therefore never throws, even while Tb_Pedido is assigned.
            If ((Me._pedidoID = value) _
                        = False) Then
                ' Once the reference holds an entity, or was explicitly set (even to Nothing), the
                ' key follows the reference. Writing the key directly would make the two disagree,
                ' so this throws and callers must assign Tb_Pedido instead.
                If Me._Tb_Pedido.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._pedidoID = value
                Me.SendPropertyChanged("pedidoID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_adicionalID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property adicionalID() As Integer
        Get
            Return Me._adicionalID
        End Get
        Set(ByVal value As Integer)
            If ((Me._adicionalID = value) _
                        = False) Then
                ' Same rule for the type link: after Tb_Pedidos_Adicionais_Tipo is loaded or
                ' assigned, adicionalID changes only through that property.
                If Me._Tb_Pedidos_Adicionais_Tipo.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._adicionalID = value
                Me.SendPropertyChanged("adicionalID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' adicionalPercentual and adicionalValor are both Money columns mapped to Decimal. The setters
    ''' apply no range or rounding, so values with more than four decimal places are rounded only by
    ''' the database.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_adicionalPercentual", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property adicionalPercentual() As Decimal
        Get
            Return Me._adicionalPercentual
        End Get
        Set(ByVal value As Decimal)
            If ((Me._adicionalPercentual = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._adicionalPercentual = value
                Me.SendPropertyChanged("adicionalPercentual")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_adicionalValor", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property adicionalValor() As Decimal
        Get
            Return Me._adicionalValor
        End Get
        Set(ByVal value As Decimal)
            If ((Me._adicionalValor = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._adicionalValor = value
                Me.SendPropertyChanged("adicionalValor")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull False marks the column as non-nullable for LINQ to SQL. The setter still accepts
    ''' Nothing and does not check the 255-character limit; both rules are enforced only when the
    ''' row is written.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_adicionalDescr", DbType:="NVarChar(255) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property adicionalDescr() As String
        Get
            Return Me._adicionalDescr
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals compares ordinally and treats two Nothing values as equal,
            ' so it works when either side is Nothing.
            If (String.Equals(Me._adicionalDescr, value) = False) Then
                Me.SendPropertyChanging()
                Me._adicionalDescr = value
                Me.SendPropertyChanged("adicionalDescr")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A plain Int column with UpdateCheck Never. Nothing in this class changes it, so whatever
    ''' value the caller sets is saved unchanged.
    ''' </summary>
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
    ''' IsVersion makes verCol the row's concurrency token: updates and deletes are qualified by it.
    ''' AutoSync Always reloads it after every insert and update, so the next update compares
    ''' against the current value.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As Binary)
            ' Object.Equals uses Binary's value equality, so a reloaded array holding the same
            ' bytes counts as unchanged.
            If (Object.Equals(Me._verCol, value) = False) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    ''' <summary>
    ''' DeleteOnNull True means that setting Tb_Pedido to Nothing on a tracked row schedules the row
    ''' for deletion on submit. DeleteRule CASCADE only describes the database rule used when the
    ''' schema is created from this mapping.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_Pedidos_Adicionai", Storage:="_Tb_Pedido", ThisKey:="pedidoID", OtherKey:="pedidoID", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")> _
    Public Property Tb_Pedido() As Tb_Pedido
        Get
            Return Me._Tb_Pedido.Entity
        End Get
        Set(ByVal value As Tb_Pedido)
            Dim previousValue As Tb_Pedido = Me._Tb_Pedido.Entity
            ' The body also runs when the values are equal but the reference was never loaded or
            ' assigned. Assigning Nothing in that state still marks the reference as assigned,
            ' which then blocks direct writes to pedidoID.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_Pedido.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' Entity is cleared before Remove. If removal calls back into this setter with
                ' Nothing, it finds Nothing equal to Nothing on an assigned reference and does
                ' nothing, so no recursion occurs.
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Pedido.Entity = Nothing
                    previousValue.Tb_Pedidos_Adicionais.Remove(Me)
                End If
                ' The new entity is stored before Add, so a callback from the collection that
                ' assigns Me back finds the same value already set and returns at once.
                Me._Tb_Pedido.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Pedidos_Adicionais.Add(Me)
                    ' Writing the field directly keeps pedidoID equal to the parent's key. Going
                    ' through the pedidoID setter would throw here, because the reference now has
                    ' a value.
                    Me._pedidoID = value.pedidoID
                Else
                    ' Nothing on a Long is 0, so a detached row has key 0. For example, clearing a
                    ' link to pedidoID 42 leaves _pedidoID = 0, and only "Tb_Pedido" is reported
                    ' as changed, not "pedidoID".
                    Me._pedidoID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Pedido")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This association has no DeleteOnNull, so clearing the type leaves the row in place with
    ''' adicionalID 0.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedidos_Adicionais_Tipo_Tb_Pedidos_Adicionai", Storage:="_Tb_Pedidos_Adicionais_Tipo", ThisKey:="adicionalID", OtherKey:="adicionalID", IsForeignKey:=True)> _
    Public Property Tb_Pedidos_Adicionais_Tipo() As Tb_Pedidos_Adicionais_Tipo
        Get
            Return Me._Tb_Pedidos_Adicionais_Tipo.Entity
        End Get
        Set(ByVal value As Tb_Pedidos_Adicionais_Tipo)
            Dim previousValue As Tb_Pedidos_Adicionais_Tipo = Me._Tb_Pedidos_Adicionais_Tipo.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_Pedidos_Adicionais_Tipo.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                ' Remove(Me) runs the type's detach_Tb_Pedidos_Adicionais, which sets this
                ' property to Nothing. Because Entity is already Nothing and the reference counts
                ' as assigned, that nested call is a no-op.
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Pedidos_Adicionais_Tipo.Entity = Nothing
                    previousValue.Tb_Pedidos_Adicionais.Remove(Me)
                End If
                ' Add(Me) below runs attach_Tb_Pedidos_Adicionais, which assigns this same type
                ' back. Entity already equals value at that point, so the nested call returns
                ' without raising events.
                Me._Tb_Pedidos_Adicionais_Tipo.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Pedidos_Adicionais.Add(Me)
                    ' The key is copied from the type as it stands at the moment of assignment.
                    Me._adicionalID = value.adicionalID
                Else
                    Me._adicionalID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Pedidos_Adicionais_Tipo")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Checking the hidden PropertyChangingEvent field skips raising the event when nothing is
    ''' subscribed. Overridable lets a derived class add its own handling around the notification.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A new PropertyChangedEventArgs is built only when a handler is attached. It carries the
    ''' property name, so listeners can tell which value changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' Maps dbo.Tb_Pedidos_Adicionais_Tipos, the one side of the adicionalID association. Many
''' Tb_Pedidos_Adicionai rows can point at one type row, and they are reached through
''' Tb_Pedidos_Adicionais.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Pedidos_Adicionais_Tipos")> _
Public Class Tb_Pedidos_Adicionais_Tipo
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _adicionalID As Integer

    Private _adicionalDescr As String

    Private _voa_version As Integer

    Private _verCol As Binary

    ''' <summary>
    ''' The set is created once, in the constructor, and is never replaced. The property setter
    ''' copies into it, so the callbacks stay wired for the object's whole life.
    ''' </summary>
    Private _Tb_Pedidos_Adicionais As EntitySet(Of Tb_Pedidos_Adicionai)

    Public Sub New()
        MyBase.New()
        ' The two callbacks run whenever a child is added to or removed from the set. They keep
        ' each child's Tb_Pedidos_Adicionais_Tipo reference, and through it adicionalID, in step
        ' with set membership.
        Me._Tb_Pedidos_Adicionais = New EntitySet(Of Tb_Pedidos_Adicionai)(AddressOf Me.attach_Tb_Pedidos_Adicionais, AddressOf Me.detach_Tb_Pedidos_Adicionais)
    End Sub

    ''' <summary>
    ''' An identity key assigned by the database and read back on insert. Linked children copy this
    ''' value into their own adicionalID.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_adicionalID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property adicionalID() As Integer
        Get
            Return Me._adicionalID
        End Get
        Set(ByVal value As Integer)
            If ((Me._adicionalID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._adicionalID = value
                Me.SendPropertyChanged("adicionalID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Limited to 50 characters, shorter than the 255 allowed for the description on child rows.
    ''' The length is enforced only when the row is written.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_adicionalDescr", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property adicionalDescr() As String
        Get
            Return Me._adicionalDescr
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._adicionalDescr, value) = False) Then
                Me.SendPropertyChanging()
                Me._adicionalDescr = value
                Me.SendPropertyChanged("adicionalDescr")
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
    ''' The same concurrency token as on the child rows: it is checked on update and delete and
    ''' refreshed after every write.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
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
    ''' There is no IsForeignKey here: this end holds the collection, and the key column lives on
    ''' the child side.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedidos_Adicionais_Tipo_Tb_Pedidos_Adicionai", Storage:="_Tb_Pedidos_Adicionais", ThisKey:="adicionalID", OtherKey:="adicionalID")> _
    Public Property Tb_Pedidos_Adicionais() As EntitySet(Of Tb_Pedidos_Adicionai)
        Get
            Return Me._Tb_Pedidos_Adicionais
        End Get
        Set(ByVal value As EntitySet(Of Tb_Pedidos_Adicionai))
            ' Assign replaces the set's contents with those of value instead of swapping the
            ' instance. Detach fires for removed children and attach fires for added ones.
            Me._Tb_Pedidos_Adicionais.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Raises PropertyChanging on the type first, then points the added child at this type. The
    ''' child's setter in turn copies this adicionalID into it.
    ''' </summary>
    Private Sub attach_Tb_Pedidos_Adicionais(ByVal entity As Tb_Pedidos_Adicionai)
        Me.SendPropertyChanging()
        entity.Tb_Pedidos_Adicionais_Tipo = Me
    End Sub

    ''' <summary>
    ''' Clears the child's reference when it leaves the set. The child row is kept, but its
    ''' adicionalID drops to 0, because this association has no DeleteOnNull.
    ''' </summary>
    Private Sub detach_Tb_Pedidos_Adicionais(ByVal entity As Tb_Pedidos_Adicionai)
        Me.SendPropertyChanging()
        entity.Tb_Pedidos_Adicionais_Tipo = Nothing
    End Sub
End Class

''' <summary>
''' Maps dbo.Tb_Pedidos_Controle. Each row is tied to a Tb_Pedido by pedidoID and carries a Money
''' value, two SmallDateTime columns and a Bit flag.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Pedidos_Controle")> _
Public Class Tb_Pedidos_Controle
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _controleID As Integer

    Private _pedidoID As Long

    Private _pedidoValor As Decimal

    Private _pedidoData As Date

    Private _controleStatus As Boolean

    Private _dataProc As Date

    Private _voa_version As Integer

    Private _verCol As Binary

    ''' <summary>
    ''' The reference to the owning Tb_Pedido. Its state decides whether pedidoID may be set
    ''' directly.
    ''' </summary>
    Private _Tb_Pedido As EntityRef(Of Tb_Pedido)

    Public Sub New()
        ' Starts unloaded and unassigned, so pedidoID can be set directly until Tb_Pedido is
        ' assigned or loaded.
        Me._Tb_Pedido = CType(Nothing, EntityRef(Of Tb_Pedido))
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_controleID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property controleID() As Integer
        Get
            Return Me._controleID
        End Get
        Set(ByVal value As Integer)
            If ((Me._controleID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._controleID = value
                Me.SendPropertyChanged("controleID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A BigInt column mapped to Long, matching the key type that Tb_Pedido exposes as pedidoID.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoID", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property pedidoID() As Long
        Get
            Return Me._pedidoID
        End Get
        Set(ByVal value As Long)
            If ((Me._pedidoID = value) _
                        = False) Then
                ' While the reference has a value, only the Tb_Pedido property may change the key.
                ' Equal values return before this check and never throw.
                If Me._Tb_Pedido.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._pedidoID = value
                Me.SendPropertyChanged("pedidoID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoValor", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property pedidoValor() As Decimal
        Get
            Return Me._pedidoValor
        End Get
        Set(ByVal value As Decimal)
            If ((Me._pedidoValor = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._pedidoValor = value
                Me.SendPropertyChanged("pedidoValor")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime keeps only minutes, and its range is far narrower than Date's. For example,
    ''' 10:15:40 is stored as 10:16, and Date's default of year 1 is outside the range, so a row
    ''' whose value was never set is rejected on insert.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoData", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property pedidoData() As Date
        Get
            Return Me._pedidoData
        End Get
        Set(ByVal value As Date)
            If ((Me._pedidoData = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._pedidoData = value
                Me.SendPropertyChanged("pedidoData")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit maps to Boolean with no null state, so a new row starts as False.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_controleStatus", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property controleStatus() As Boolean
        Get
            Return Me._controleStatus
        End Get
        Set(ByVal value As Boolean)
            If ((Me._controleStatus = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._controleStatus = value
                Me.SendPropertyChanged("controleStatus")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Follows the same SmallDateTime precision and range rules as pedidoData.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_dataProc", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property dataProc() As Date
        Get
            Return Me._dataProc
        End Get
        Set(ByVal value As Date)
            If ((Me._dataProc = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._dataProc = value
                Me.SendPropertyChanged("dataProc")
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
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
    ''' DeleteOnNull True: setting Tb_Pedido to Nothing on a tracked control row deletes the row on
    ''' submit instead of saving it with key 0.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_Pedidos_Controle", Storage:="_Tb_Pedido", ThisKey:="pedidoID", OtherKey:="pedidoID", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")> _
    Public Property Tb_Pedido() As Tb_Pedido
        Get
            Return Me._Tb_Pedido.Entity
        End Get
        Set(ByVal value As Tb_Pedido)
            Dim previousValue As Tb_Pedido = Me._Tb_Pedido.Entity
            ' Also runs for an unassigned reference, so even assigning Nothing marks it as
            ' assigned and locks pedidoID against direct writes.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_Pedido.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    ' Clearing Entity before Remove means any callback that sets this property to
                    ' Nothing finds it already cleared.
                    Me._Tb_Pedido.Entity = Nothing
                    previousValue.Tb_Pedidos_Controles.Remove(Me)
                End If
                Me._Tb_Pedido.Entity = value
                If (Not (value) Is Nothing) Then
                    ' Entity is set before Add, so a callback that assigns this row back sees no
                    ' change.
                    value.Tb_Pedidos_Controles.Add(Me)
                    ' Written to the field, not the property, because the pedidoID setter would
                    ' throw now that the reference is assigned.
                    Me._pedidoID = value.pedidoID
                Else
                    ' Nothing on a Long gives 0, and no pedidoID change event is raised; only
                    ' Tb_Pedido is reported.
                    Me._pedidoID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Pedido")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Skips raising when no handler is attached. Every call shares the same empty-name args.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Allocates args only when a listener exists.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' Maps dbo.Tb_Pedidos_Dados_Acesso: an optional text value stored per Tb_Pedido, linked by
''' pedidoID with the same reference and key rules as the other child rows.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Pedidos_Dados_Acesso")> _
Public Class Tb_Pedidos_Dados_Acesso
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _dadosAcessoID As Integer

    Private _pedidoID As Long

    Private _dadosAcesso As String

    Private _voa_version As Integer

    Private _verCol As Binary

    ''' <summary>
    ''' The reference to the owning Tb_Pedido. Once set or loaded, it alone controls pedidoID.
    ''' </summary>
    Private _Tb_Pedido As EntityRef(Of Tb_Pedido)

    Public Sub New()
        Me._Tb_Pedido = CType(Nothing, EntityRef(Of Tb_Pedido))
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_dadosAcessoID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property dadosAcessoID() As Integer
        Get
            Return Me._dadosAcessoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._dadosAcessoID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._dadosAcessoID = value
                Me.SendPropertyChanged("dadosAcessoID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoID", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property pedidoID() As Long
        Get
            Return Me._pedidoID
        End Get
        Set(ByVal value As Long)
            If ((Me._pedidoID = value) _
                        = False) Then
                ' Throws only when the value actually differs and the reference is loaded or
                ' assigned.
                If Me._Tb_Pedido.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._pedidoID = value
                Me.SendPropertyChanged("pedidoID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(MAX) with CanBeNull left at its default of True, so Nothing is saved as NULL and
    ''' there is no length limit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_dadosAcesso", DbType:="NVarChar(MAX)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property dadosAcesso() As String
        Get
            Return Me._dadosAcesso
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals treats Nothing and Nothing as equal, so clearing an
            ' already-empty value raises no events.
            If (String.Equals(Me._dadosAcesso, value) = False) Then
                Me.SendPropertyChanging()
                Me._dadosAcesso = value
                Me.SendPropertyChanged("dadosAcesso")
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
    ''' The concurrency token, reloaded after every insert and update and used to qualify updates
    ''' and deletes.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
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
    ''' DeleteOnNull means that clearing Tb_Pedido on a tracked row deletes the row on submit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_Pedidos_Dados_Acesso", Storage:="_Tb_Pedido", ThisKey:="pedidoID", OtherKey:="pedidoID", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")> _
    Public Property Tb_Pedido() As Tb_Pedido
        Get
            Return Me._Tb_Pedido.Entity
        End Get
        Set(ByVal value As Tb_Pedido)
            Dim previousValue As Tb_Pedido = Me._Tb_Pedido.Entity
            ' Runs when the value differs or the reference has never been loaded or assigned.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_Pedido.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Pedido.Entity = Nothing
                    ' Entity is cleared first, so a re-entrant assignment of Nothing becomes a
                    ' no-op.
                    previousValue.Tb_Pedidos_Dados_Acessos.Remove(Me)
                End If
                Me._Tb_Pedido.Entity = value
                If (Not (value) Is Nothing) Then
                    ' The row is added to the parent's Tb_Pedidos_Dados_Acessos after Entity is
                    ' set, so a callback assigning it back changes nothing.
                    value.Tb_Pedidos_Dados_Acessos.Add(Me)
                    ' Copies the parent's key directly into the field, bypassing the throwing
                    ' setter.
                    Me._pedidoID = value.pedidoID
                Else
                    ' Detaching sets the key to 0, the Long value of Nothing.
                    Me._pedidoID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Pedido")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Raises the shared empty-name args only when subscribed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Raises PropertyChanged with the property's name, only when a handler is attached.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
