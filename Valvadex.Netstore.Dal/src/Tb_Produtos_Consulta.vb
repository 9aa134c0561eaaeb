' Maps one row of dbo.Tb_Produtos_Consultas for LINQ to SQL: a product key, a period, a count and
' a reference to the owning Tb_Produto. Every column setter works the same way. It skips an
' unchanged value, raises PropertyChanging, stores the field, then raises PropertyChanged with the
' property name, so a DataContext can track the edit. The product link is held twice, as the
' produtoID column and as the _Tb_Produto reference, and the setters keep the two in step.
Imports System.Data.Linq.Mapping 
Imports System.ComponentModel 
Imports System.Data.Linq 
Imports System.Collections.Generic 

<Table(Name:="dbo.Tb_Produtos_Consultas")> _
Public Class Tb_Produtos_Consulta
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    #Region "Private Fields"

    Private _produtoConsultaID As Integer
    
    Private _produtoID As Integer
    
    Private _produtoConsultaPeriodo As DateTime

    Private _produtoConsultaCount As Long

    Private _voa_version As Integer

    Private _verCol As Binary
    
    ''' <summary>
    ''' Parent reference that can be loaded lazily; its HasLoadedOrAssignedValue flag decides
    ''' whether produtoID may still be written directly.
    ''' </summary>
    Private _Tb_Produto As EntityRef(Of Tb_Produto)
    
    #End Region
       
    ''' <summary>
    ''' Identity key generated by the database. On a new instance it reads 0 until an insert is
    ''' submitted, and then AutoSync.OnInsert copies the generated value back.
    ''' </summary>
    <Column(Storage:="_produtoConsultaID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property produtoConsultaID() As Integer
        Get
            Return Me._produtoConsultaID
        End Get
        Set
            If ((Me._produtoConsultaID = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._produtoConsultaID = value
                Me.SendPropertyChanged("produtoConsultaID")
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
                ' Once the parent reference is loaded or assigned, the key can only change through
                ' Tb_Produto. A direct write would leave the key and the reference naming
                ' different products, so LINQ to SQL's exception is thrown instead.
                If Me._Tb_Produto.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoConsultaPeriodo", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property produtoConsultaPeriodo() As Date
        Get
            Return Me._produtoConsultaPeriodo
        End Get
        Set
            ' SQL Server smalldatetime keeps whole minutes only and a narrower range than
            ' DateTime, so a value with seconds set here can differ from the one read back later.
            If ((DateTime.Compare(Me._produtoConsultaPeriodo, value) = 0) _
                        = false) Then
                Me.SendPropertyChanging
                Me._produtoConsultaPeriodo = value
                Me.SendPropertyChanged("produtoConsultaPeriodo")
            End If
        End Set
    End Property

    <Column(Storage:="_produtoConsultaCount", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property produtoConsultaCount() As Long
        Get
            Return Me._produtoConsultaCount
        End Get
        Set
            If ((Me._produtoConsultaCount = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._produtoConsultaCount = value
                Me.SendPropertyChanged("produtoConsultaCount")
            End If
        End Set
    End Property
    
    <Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set
            If ((Me._voa_version = value) _
                        = false) Then
                Me.SendPropertyChanging
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The server rewrites this rowversion on every insert and update, and AutoSync.Always reads it
    ''' back after each submit. IsVersion makes it the row's concurrency check, since every other
    ''' column is marked UpdateCheck.Never.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", DbType:="rowversion NOT NULL", CanBeNull:=false, AutoSync:=AutoSync.Always, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
    ''' DeleteOnNull means that setting this reference to Nothing and then submitting deletes the
    ''' row instead of leaving it without a parent.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produto_Tb_Produtos_Consulta", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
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
                    ' The reference is cleared before the row leaves the old parent's collection.
                    ' If that removal calls back into this setter, the guard finds Nothing already
                    ' stored and stops, so the call does not recurse.
                    Me._Tb_Produto.Entity = Nothing
                    previousValue.Tb_Produtos_Consultas.Remove(Me)
                End If
                Me._Tb_Produto.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Produtos_Consultas.Add(Me)
                    ' Copies the parent's key: a product with produtoID 42 makes this row's
                    ' produtoID 42. The field is written directly because the public setter would
                    ' throw now that the reference is assigned.
                    Me._produtoID = value.produtoID
                Else
                    ' Nothing for an Integer is 0, so detaching the parent leaves produtoID at 0.
                    Me._produtoID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Produto")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    ''' <summary>
    ''' One shared instance with an empty name serves every PropertyChanging raise, so listeners
    ''' learn that a change is coming but not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    #Region "Constructors"
    
    Public Sub New()
        MyBase.New
        ' A fresh row starts with no loaded or assigned parent, which is what lets produtoID be
        ' set directly before any Tb_Produto is attached.
        Me._Tb_Produto = New EntityRef(Of Tb_Produto)
    
    End Sub
    #End Region
    
    
    Protected Overridable Sub SendPropertyChanging()
        ' Raised before every field write so a tracker can capture the old values; nothing is
        ' raised when no handler is attached.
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
