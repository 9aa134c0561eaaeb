' Maps one row of dbo.Tb_Produtos_Departamentos for LINQ to SQL, joining a product and a
' department by their keys. Each key has a matching entity reference, _Tb_Produto or
' _Tb_Departamento, and each pair is kept consistent the same way. Assigning the reference copies
' the parent's key into the column field, and writing the key directly throws once that reference
' is loaded or assigned. All setters skip unchanged values and wrap each write in PropertyChanging
' and PropertyChanged for change tracking.
Imports System.Data.Linq.Mapping 
Imports System.ComponentModel 
Imports System.Data.Linq 
Imports System.Collections.Generic

<Table(Name:="dbo.Tb_Produtos_Departamentos")>  _
Public Class Tb_Produtos_Departamento
    Inherits Object
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    Private _produtoDepID As Integer
    
    Private _produtoID As Integer
    
    Private _departID As Integer
    
    Private _voa_version As Integer
    
    Private _verCol As Binary
    
    ''' <summary>
    ''' Department side of the join; its loaded or assigned state guards departID.
    ''' </summary>
    Private _Tb_Departamento As EntityRef(Of Tb_Departamento)
    
    ''' <summary>
    ''' Product side of the join; its loaded or assigned state guards produtoID.
    ''' </summary>
    Private _Tb_Produto As EntityRef(Of Tb_Produto)
    
    #Region "Extensibility Method Definitions"
    #End Region
    
    Public Sub New()
        MyBase.New
        ' Both references start unassigned, so on a new row either key can still be set directly.
        Me._Tb_Departamento = New EntityRef(Of Tb_Departamento)
        Me._Tb_Produto = New EntityRef(Of Tb_Produto)
    End Sub
    
    ''' <summary>
    ''' Identity key: 0 until the insert is submitted, then AutoSync.OnInsert copies the
    ''' database-generated value back.
    ''' </summary>
    <Column(Storage:="_produtoDepID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property produtoDepID() As Integer
        Get
            Return Me._produtoDepID
        End Get
        Set
            If ((Me._produtoDepID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._produtoDepID = value
                Me.SendPropertyChanged("produtoDepID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set
            If ((Me._produtoID = value)  _
                        = false) Then
                ' Only the product reference is checked here. A loaded product forces key changes
                ' through Tb_Produto, so the column and the entity cannot point at different
                ' products.
                If Me._Tb_Produto.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_departID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property departID() As Integer
        Get
            Return Me._departID
        End Get
        Set
            If ((Me._departID = value)  _
                        = false) Then
                ' Same rule for the department: once Tb_Departamento is loaded or assigned, this
                ' key must change through that property.
                If Me._Tb_Departamento.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._departID = value
                Me.SendPropertyChanged("departID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
    ''' The rowversion is regenerated by the server on each write and read back by AutoSync.Always.
    ''' As the only column with a version check, it alone decides whether an update hits a
    ''' concurrency conflict.
    ''' </summary>
    <Column(Storage:="_verCol", DbType:="rowversion NOT NULL", CanBeNull:=false, AutoSync:=AutoSync.Always, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property verCol() As Binary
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
    
    ''' <summary>
    ''' DeleteOnNull makes setting Tb_Departamento to Nothing delete this join row on submit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Departamento_Tb_Produtos_Departamento", Storage:="_Tb_Departamento", ThisKey:="departID", OtherKey:="departID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
    Public Property Tb_Departamento() As Tb_Departamento
        Get
            Return Me._Tb_Departamento.Entity
        End Get
        Set
            Dim previousValue As Tb_Departamento = Me._Tb_Departamento.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Departamento.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    ' Emptying the reference before leaving the old department's collection means
                    ' a callback into this setter from that collection finds the state already
                    ' settled and does nothing.
                    Me._Tb_Departamento.Entity = Nothing
                    previousValue.Tb_Produtos_Departamentos.Remove(Me)
                End If
                Me._Tb_Departamento.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Produtos_Departamentos.Add(Me)
                    ' Takes the department's key directly into the field: department 5 gives
                    ' departID 5. The public setter would throw here because the reference is now
                    ' assigned.
                    Me._departID = value.departID
                Else
                    ' Nothing becomes 0 for an Integer, so a cleared department leaves departID 0.
                    Me._departID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Departamento")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produto_Tb_Produtos_Departamento", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
    Public Property Tb_Produto() As Tb_Produto
        Get
            Return Me._Tb_Produto.Entity
        End Get
        Set
            Dim previousValue As Tb_Produto = Me._Tb_Produto.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Produto.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Produto.Entity = Nothing
                    ' The reference is cleared first, so any callback triggered by removing this
                    ' row from the old product's collection meets an already empty reference.
                    previousValue.Tb_Produtos_Departamentos.Remove(Me)
                End If
                Me._Tb_Produto.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Produtos_Departamentos.Add(Me)
                    ' Copies the product's key, bypassing the throwing setter; product 42 sets
                    ' produtoID to 42.
                    Me._produtoID = value.produtoID
                Else
                    ' A cleared product leaves produtoID at 0, the Integer value of Nothing.
                    Me._produtoID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Produto")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' A single shared empty-named argument object is reused for every changing notification, so
    ''' listeners cannot tell which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Protected Overridable Sub SendPropertyChanging()
        ' Raised ahead of each field write so a change tracker can capture the prior values; no
        ' event fires without subscribers.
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
