' Maps one row of dbo.Tb_Brindes_Itens to a LINQ to SQL entity that links one Tb_Brindes_Config to
' one Tb_Produto. Each link exists both as an integer key column and as an EntityRef. The
' reference setters keep the key, this object's own reference and the parent's Tb_Brindes_Itens
' collection in step. The key setters refuse changes once their reference has been loaded or
' assigned. Tb_Brindes_Config calls back into the Tb_Brindes_Config setter from its attach and
' detach callbacks, so that setter must tolerate being re-entered.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<TableAttribute(Name:="dbo.Tb_Brindes_Itens")>
Public Class Tb_Brindes_Iten
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _brindeItemID As Integer
    Private _brindeConfigID As Integer
    Private _produtoID As Integer
    Private _voa_version As Integer
    Private _verCol As Binary
    ''' <summary>
    ''' These are structures that record both the parent and whether one has been loaded or
    ''' assigned; each guards its matching key setter.
    ''' </summary>
    Private _Tb_Brindes_Config As EntityRef(Of Tb_Brindes_Config)
    Private _Tb_Produto As EntityRef(Of Tb_Produto)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New
        ' Resetting to the default leaves both references unloaded, so the two keys can be set
        ' freely until a reference is read or assigned.
        Me._Tb_Brindes_Config = Nothing
        Me._Tb_Produto = Nothing
    End Sub

    ''' <summary>
    ''' An identity key, generated by the database and read back after insert.
    ''' </summary>
    <ColumnAttribute(Storage:="_brindeItemID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property brindeItemID() As Integer
        Get
            Return Me._brindeItemID
        End Get
        Set(ByVal value As Integer)
            If Me._brindeItemID <> value Then
                Me.SendPropertyChanging()
                Me._brindeItemID = value
                Me.SendPropertyChanged("brindeItemID")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_brindeConfigID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property brindeConfigID() As Integer
        Get
            Return Me._brindeConfigID
        End Get
        Set(ByVal value As Integer)
            If Me._brindeConfigID <> value Then
                ' Once the parent reference is loaded or assigned, moving the item must go through
                ' Tb_Brindes_Config. After reading Tb_Brindes_Config, setting brindeConfigID from
                ' 7 to 8 throws here.
                If Me._Tb_Brindes_Config.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._brindeConfigID = value
                Me.SendPropertyChanged("brindeConfigID")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_produtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set(ByVal value As Integer)
            If Me._produtoID <> value Then
                ' Same rule for the product: once Tb_Produto is loaded or assigned, changing
                ' produtoID directly throws, and the new product must be assigned instead.
                If Me._Tb_Produto.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' An ordinary column that this class does not increment and does not use for conflict checks.
    ''' </summary>
    <ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set(ByVal value As Integer)
            If Me._voa_version <> value Then
                Me.SendPropertyChanging()
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The rowversion value that is checked when an update is submitted, refreshed after every
    ''' insert and update.
    ''' </summary>
    <ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property verCol() As Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As Binary)
            If Not Object.Equals(Me._verCol, value) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is not marked DeleteOnNull, so setting it to Nothing only sets brindeConfigID to 0 and
    ''' leaves deletion of the row to the caller.
    ''' </summary>
    <AssociationAttribute(Name:="Tb_Brindes_Config_Tb_Brindes_Iten", Storage:="_Tb_Brindes_Config", ThisKey:="brindeConfigID", OtherKey:="brindeConfigID", IsForeignKey:=True)>
    Public Property Tb_Brindes_Config() As Tb_Brindes_Config
        Get
            Return Me._Tb_Brindes_Config.Entity
        End Get
        Set(ByVal value As Tb_Brindes_Config)
            Dim previousValue As Tb_Brindes_Config = Me._Tb_Brindes_Config.Entity
            ' An equal value still passes while the reference is unloaded, so a first assignment
            ' always marks it as assigned.
            If Not Object.Equals(previousValue, value) OrElse Not Me._Tb_Brindes_Config.HasLoadedOrAssignedValue Then
                Me.SendPropertyChanging()
                If previousValue IsNot Nothing Then
                    ' Cleared first because Remove triggers the old parent's detach callback,
                    ' which sets this property to Nothing; the re-entered setter then finds
                    ' Nothing equal to Nothing on an assigned reference and returns at once.
                    Me._Tb_Brindes_Config.Entity = Nothing
                    previousValue.Tb_Brindes_Itens.Remove(Me)
                End If
                ' Set before Add because Add triggers the parent's attach callback, which assigns
                ' this same parent back; the re-entered call sees an equal, assigned value and
                ' does nothing.
                Me._Tb_Brindes_Config.Entity = value
                If value IsNot Nothing Then
                    value.Tb_Brindes_Itens.Add(Me)
                    ' Written to the field because the brindeConfigID property would now throw
                    ' with the reference assigned; for a parent with key 7, this sets 7.
                    Me._brindeConfigID = value.brindeConfigID
                Else
                    Me._brindeConfigID = 0
                End If
                Me.SendPropertyChanged("Tb_Brindes_Config")
            End If
        End Set
    End Property

    ''' <summary>
    ''' DeleteOnNull makes LINQ to SQL delete this item on submit when Tb_Produto is set to Nothing.
    ''' </summary>
    <AssociationAttribute(Name:="Tb_Produto_Tb_Brindes_Iten", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")>
    Public Property Tb_Produto() As Tb_Produto
        Get
            Return Me._Tb_Produto.Entity
        End Get
        Set(ByVal value As Tb_Produto)
            Dim previousValue As Tb_Produto = Me._Tb_Produto.Entity
            If Not Object.Equals(previousValue, value) OrElse Not Me._Tb_Produto.HasLoadedOrAssignedValue Then
                Me.SendPropertyChanging()
                If previousValue IsNot Nothing Then
                    ' The reference is cleared before removal so that any call back into this
                    ' setter from the old product finds nothing left to change.
                    Me._Tb_Produto.Entity = Nothing
                    previousValue.Tb_Brindes_Itens.Remove(Me)
                End If
                ' The new product is stored before Add, so a call back into this setter from the
                ' product sees the same value and stops.
                Me._Tb_Produto.Entity = value
                If value IsNot Nothing Then
                    value.Tb_Brindes_Itens.Add(Me)
                    ' The key is written to the field directly, because the produtoID property
                    ' throws once the reference is assigned.
                    Me._produtoID = value.produtoID
                Else
                    Me._produtoID = 0
                End If
                Me.SendPropertyChanged("Tb_Produto")
            End If
        End Set
    End Property

    Protected Overridable Sub SendPropertyChanging()
        If Me.PropertyChangingEvent IsNot Nothing Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        ' The null check avoids allocating event args when no handler is attached.
        If Me.PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
