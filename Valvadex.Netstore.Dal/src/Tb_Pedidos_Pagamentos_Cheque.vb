' Maps each row of dbo.Tb_Pedidos_Pagamentos_Cheques to an object, so LINQ to SQL can load, track
' and save cheque payments linked to an order. Each property setter first checks whether the value
' really differs. If it does, it raises PropertyChanging, stores the value and raises
' PropertyChanged, and the DataContext uses these events to track changes. The Tb_Pedido property
' keeps both sides of the link in step: it updates the order's cheque collection and the pedidoID
' key. Concurrency checks rest only on the verCol rowversion, since every other column uses
' UpdateCheck.Never.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name:="dbo.Tb_Pedidos_Pagamentos_Cheques")> _
Public Class Tb_Pedidos_Pagamentos_Cheque
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' One shared instance serves every changing notification, so listeners are never told which
    ''' property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _pagtoChequeID As Integer

    Private _pedidoID As Long

    Private _pagtoChequeBanco As String

    Private _pagtoChequeAgencia As String

    Private _pagtoChequeConta As String

    Private _pagtoChequeNumero As String

    Private _pagtoChequeValor As Decimal

    Private _pagtoChequeDataDep As Date

    Private _voa_version As Integer

    Private _verCol As Binary

    ''' <summary>
    ''' Holds the related order, loaded lazily. It reports HasLoadedOrAssignedValue, and the
    ''' pedidoID setter depends on that flag.
    ''' </summary>
    Private _Tb_Pedido As EntityRef(Of Tb_Pedido)

    Public Sub New()
        MyBase.New()
        ' A new cheque starts with no order loaded or assigned, so pedidoID can still be set
        ' directly until Tb_Pedido is touched.
        Me._Tb_Pedido = New EntityRef(Of Tb_Pedido)
    End Sub

    ''' <summary>
    ''' The database generates the identity. AutoSync.OnInsert copies the new key back into this
    ''' object after SubmitChanges inserts the row.
    ''' </summary>
    <Column(Storage:="_pagtoChequeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property pagtoChequeID() As Integer
        Get
            Return Me._pagtoChequeID
        End Get
        Set(ByVal value As Integer)
            ' Assigning the current value raises no events, so the entity is not marked as
            ' modified.
            If ((Me._pagtoChequeID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._pagtoChequeID = value
                Me.SendPropertyChanged("pagtoChequeID")
            End If
        End Set
    End Property

    <Column(Storage:="_pedidoID", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property pedidoID() As Long
        Get
            Return Me._pedidoID
        End Get
        Set(ByVal value As Long)
            If ((Me._pedidoID = value)  _
                        = false) Then
                ' Once the order reference is loaded or assigned, changing the raw key would leave
                ' the key and the reference out of step. To move the cheque to another order,
                ' assign Tb_Pedido instead.
                If Me._Tb_Pedido.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._pedidoID = value
                Me.SendPropertyChanged("pedidoID")
            End If
        End Set
    End Property

    <Column(Storage:="_pagtoChequeBanco", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property pagtoChequeBanco() As String
        Get
            Return Me._pagtoChequeBanco
        End Get
        Set(ByVal value As String)
            ' String.Equals treats Nothing and an empty string as different, so switching between
            ' them counts as a change. The same holds for the other string columns.
            If (String.Equals(Me._pagtoChequeBanco, value) = false) Then
                Me.SendPropertyChanging
                Me._pagtoChequeBanco = value
                Me.SendPropertyChanged("pagtoChequeBanco")
            End If
        End Set
    End Property

    <Column(Storage:="_pagtoChequeAgencia", DbType:="VarChar(6) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property pagtoChequeAgencia() As String
        Get
            Return Me._pagtoChequeAgencia
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pagtoChequeAgencia, value) = false) Then
                Me.SendPropertyChanging
                Me._pagtoChequeAgencia = value
                Me.SendPropertyChanged("pagtoChequeAgencia")
            End If
        End Set
    End Property

    <Column(Storage:="_pagtoChequeConta", DbType:="VarChar(15) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property pagtoChequeConta() As String
        Get
            Return Me._pagtoChequeConta
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pagtoChequeConta, value) = false) Then
                Me.SendPropertyChanging
                Me._pagtoChequeConta = value
                Me.SendPropertyChanged("pagtoChequeConta")
            End If
        End Set
    End Property

    <Column(Storage:="_pagtoChequeNumero", DbType:="VarChar(20) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property pagtoChequeNumero() As String
        Get
            Return Me._pagtoChequeNumero
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pagtoChequeNumero, value) = false) Then
                Me.SendPropertyChanging
                Me._pagtoChequeNumero = value
                Me.SendPropertyChanged("pagtoChequeNumero")
            End If
        End Set
    End Property

    <Column(Storage:="_pagtoChequeValor", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property pagtoChequeValor() As Decimal
        Get
            Return Me._pagtoChequeValor
        End Get
        Set(ByVal value As Decimal)
            ' Decimal equality ignores scale: 10.0 and 10.00 compare equal, so assigning one over
            ' the other raises no events.
            If ((Me._pagtoChequeValor = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._pagtoChequeValor = value
                Me.SendPropertyChanged("pagtoChequeValor")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A SQL smalldatetime column keeps only whole minutes, so 14:30:45 is stored rounded to the
    ''' minute and reloads differently from what was set.
    ''' </summary>
    <Column(Storage:="_pagtoChequeDataDep", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property pagtoChequeDataDep() As Date
        Get
            Return Me._pagtoChequeDataDep
        End Get
        Set(ByVal value As Date)
            If ((Me._pagtoChequeDataDep = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._pagtoChequeDataDep = value
                Me.SendPropertyChanged("pagtoChequeDataDep")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is an ordinary integer column and takes no part in LINQ to SQL concurrency checks.
    ''' </summary>
    <Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set(ByVal value As Integer)
            If ((Me._voa_version = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property

    ''' <summary>
    ''' IsVersion makes this rowversion the only value compared when updates and deletes are
    ''' submitted. AutoSync.Always reloads it after every insert and update.
    ''' </summary>
    <Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As Binary)
            If (Object.Equals(Me._verCol, value) = false) Then
                Me.SendPropertyChanging
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Because DeleteOnNull is set, assigning Nothing here makes the DataContext delete this cheque
    ''' row on SubmitChanges, rather than saving a row without an order.
    ''' </summary>
    <Association(Name:="Tb_Pedido_Tb_Pedidos_Pagamentos_Cheque", Storage:="_Tb_Pedido", ThisKey:="pedidoID", OtherKey:="pedidoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")> _
    Public Property Tb_Pedido() As Tb_Pedido
        Get
            Return Me._Tb_Pedido.Entity
        End Get
        Set(ByVal value As Tb_Pedido)
            Dim previousValue As Tb_Pedido = Me._Tb_Pedido.Entity
            ' The setter also runs when nothing has been loaded or assigned yet, so even a first
            ' assignment of Nothing marks the reference as assigned.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Pedido.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                ' The cheque is detached from its previous order on both sides before it is
                ' attached to the new one, so it is never listed under two orders.
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Pedido.Entity = Nothing
                    previousValue.Tb_Pedidos_Pagamentos_Cheques.Remove(Me)
                End If
                Me._Tb_Pedido.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Pedidos_Pagamentos_Cheques.Add(Me)
                    ' The key is written to the field directly. Going through pedidoID would
                    ' throw, because the reference now counts as assigned, so no separate pedidoID
                    ' notification is raised.
                    Me._pedidoID = value.pedidoID
                Else
                    ' With no order, the key falls back to the Long default of 0.
                    Me._pedidoID = CType(Nothing,Long)
                End If
                Me.SendPropertyChanged("Tb_Pedido")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the hidden field VB creates for the event. It is Nothing while
        ' no handler is attached, and then nothing is raised.
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' A new argument object is built for each call so it can carry the property's name. Subclasses
    ''' may override this to observe every change.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
