' Maps one row of dbo.Tb_Produtos_Disponibilidades for LINQ to SQL, a text label with an optional
' note, and holds the set of Tb_Produto rows that point to it by dispoID. Column setters skip
' unchanged values and surround each write with PropertyChanging and PropertyChanged. The child
' collection is an EntitySet whose attach and detach callbacks set each child's back-reference.
' Adding or removing a product through Tb_Produtos therefore also updates that product's side of
' the link.
Imports System.Data.Linq.Mapping 
Imports System.ComponentModel 
Imports System.Data.Linq 

<Table(Name:="dbo.Tb_Produtos_Disponibilidades")> _
Public Class Tb_Produtos_Disponibilidade
    Inherits Object
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    Private _dispoID As Integer
    
    Private _dispoTexto As String
    
    Private _dispoObs As String
    
    Private _voa_version As Integer
    
    Private _verCol As Binary
    
    ''' <summary>
    ''' Products that refer to this row; its contents are managed through attach_Tb_Produtos and
    ''' detach_Tb_Produtos.
    ''' </summary>
    Private _Tb_Produtos As EntitySet(Of Tb_Produto)
    
    #Region "Extensibility Method Definitions"
    #End Region
    
    Public Sub New()
        MyBase.New
        ' The two callbacks run whenever an entity is added to or removed from the set, so the set
        ' stays consistent with each child's reference.
        Me._Tb_Produtos = New EntitySet(Of Tb_Produto)(AddressOf Me.attach_Tb_Produtos, AddressOf Me.detach_Tb_Produtos)
    
    End Sub
    
    ''' <summary>
    ''' Identity key: it reads 0 before the insert is submitted and is filled in afterwards by
    ''' AutoSync.OnInsert.
    ''' </summary>
    <Column(Storage:="_dispoID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)> _
    Public Property dispoID() As Integer
        Get
            Return Me._dispoID
        End Get
        Set
            If ((Me._dispoID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._dispoID = value
                Me.SendPropertyChanged("dispoID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CanBeNull:=False matches the NOT NULL column, so Nothing here fails when changes are
    ''' submitted.
    ''' </summary>
    <Column(Storage:="_dispoTexto", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)> _
    Public Property dispoTexto() As String
        Get
            Return Me._dispoTexto
        End Get
        Set
            If (String.Equals(Me._dispoTexto, value) = false) Then
                Me.SendPropertyChanging
                Me._dispoTexto = value
                Me.SendPropertyChanged("dispoTexto")
            End If
        End Set
    End Property
    
    <Column(Storage:="_dispoObs", DbType:="NVarChar(1024)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property dispoObs() As String
        Get
            Return Me._dispoObs
        End Get
        Set
            If (String.Equals(Me._dispoObs, value) = false) Then
                Me.SendPropertyChanging
                Me._dispoObs = value
                Me.SendPropertyChanged("dispoObs")
            End If
        End Set
    End Property
    
    <Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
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
    ''' The server-maintained rowversion is re-read after every submit by AutoSync.Always and is the
    ''' only column checked for concurrency.
    ''' </summary>
    <Column(Storage:="_verCol", DbType:="rowversion NOT NULL", CanBeNull:=false, AutoSync:=AutoSync.Always, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)> _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produtos_Disponibilidade_Tb_Produto", Storage:="_Tb_Produtos", ThisKey:="dispoID", OtherKey:="dispoID")>  _
    Public Property Tb_Produtos() As EntitySet(Of Tb_Produto)
        Get
            Return Me._Tb_Produtos
        End Get
        Set
            ' Assign replaces the set's contents with the given items, so the attach and detach
            ' callbacks run for the products that enter or leave.
            Me._Tb_Produtos.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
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
    
    Private Sub attach_Tb_Produtos(ByVal entity As Tb_Produto)
        ' The row's own change notification is raised before the child is linked, so tracking sees
        ' this side as modified too.
        Me.SendPropertyChanging
        ' Sets the child's back-reference to this row, so both sides of the link agree after an
        ' Add.
        entity.Tb_Produtos_Disponibilidade = Me
    End Sub
    
    Private Sub detach_Tb_Produtos(ByVal entity As Tb_Produto)
        Me.SendPropertyChanging
        ' Clears the child's back-reference after a Remove, so the product no longer points to
        ' this row.
        entity.Tb_Produtos_Disponibilidade = Nothing
    End Sub
End Class
