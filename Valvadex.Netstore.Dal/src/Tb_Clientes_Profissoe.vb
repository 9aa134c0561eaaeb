' Maps each row of the dbo.Tb_Clientes_Profissoes table to an object that LINQ to SQL can track
' and save. Every column setter does nothing when the value is equal. Otherwise it raises
' PropertyChanging, stores the value, then raises PropertyChanged, so listeners hear about the
' change before and after it. The one-to-many link to Tb_Cliente rows is an EntitySet whose attach
' and detach callbacks point each child back at this object.
Option Explicit On
Option Strict On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name:="dbo.Tb_Clientes_Profissoes")>  _
Partial Public Class Tb_Clientes_Profissoe
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared instance with an empty property name serves every changing notification, so
    ''' raising the event allocates nothing, but listeners cannot tell from it which property is
    ''' about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _profissaoID As Integer
    
    Private _profissaoNome As String
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    Private _Tb_Clientes As EntitySet(Of Tb_Cliente)
    
    #Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    #End Region
    
    Public Sub New()
        MyBase.New
        ' The set is built before OnCreated runs, so partial-class code there can already use
        ' Tb_Clientes. Each child added to or removed from the set goes through attach_Tb_Clientes
        ' or detach_Tb_Clientes.
        Me._Tb_Clientes = New EntitySet(Of Tb_Cliente)(AddressOf Me.attach_Tb_Clientes, AddressOf Me.detach_Tb_Clientes)
        OnCreated
    End Sub
    
    ''' <summary>
    ''' The database generates this identity key, and AutoSync.OnInsert copies it back into the
    ''' object after the insert. A new object therefore holds 0 here until SubmitChanges inserts it,
    ''' unless code sets it.
    ''' </summary>
    <Column(Storage:="_profissaoID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property profissaoID() As Integer
        Get
            Return Me._profissaoID
        End Get
        Set
            If (Not (Me._profissaoID = value)) Then
                Me.SendPropertyChanging
                Me._profissaoID = value
                Me.SendPropertyChanged("profissaoID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_profissaoNome", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property profissaoNome() As String
        Get
            Return Me._profissaoNome
        End Get
        Set
            ' String.Equals compares ordinally and case-sensitively and treats two Nothing values
            ' as equal. Changing "abc" to "ABC" raises both events, while assigning the same text
            ' again raises neither.
            If (String.Equals(Me._profissaoNome, value) = false) Then
                Me.SendPropertyChanging
                Me._profissaoNome = value
                Me.SendPropertyChanged("profissaoNome")
            End If
        End Set
    End Property
    
    <Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set
            If (Not (Me._voa_version = value)) Then
                Me.SendPropertyChanging
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' IsVersion marks this rowversion as the concurrency token, and every column has
    ''' UpdateCheck.Never, so update and delete conflicts are detected by this value alone.
    ''' AutoSync.Always reloads it after each insert and update.
    ''' </summary>
    <Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set
            If (Not (Object.Equals(Me._verCol, value))) Then
                Me.SendPropertyChanging
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property
    
    <Association(Name:="Tb_Clientes_Profissoe_Tb_Cliente", Storage:="_Tb_Clientes", ThisKey:="profissaoID", OtherKey:="profissaoID")>  _
    Public Property Tb_Clientes() As EntitySet(Of Tb_Cliente)
        Get
            Return Me._Tb_Clientes
        End Get
        Set
            ' Assign replaces the set's contents with the items of value, so every removed child
            ' passes through detach_Tb_Clientes and every added one through attach_Tb_Clientes.
            Me._Tb_Clientes.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing) = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing) = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_Tb_Clientes(entity As Tb_Cliente)
        ' Announces a change on this object before the child's back-reference is set.
        Me.SendPropertyChanging
        entity.Tb_Clientes_Profissoe = Me
    End Sub
    
    Private Sub detach_Tb_Clientes(entity As Tb_Cliente)
        Me.SendPropertyChanging
        entity.Tb_Clientes_Profissoe = Nothing
    End Sub
End Class
