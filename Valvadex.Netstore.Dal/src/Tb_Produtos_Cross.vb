' Maps one row of dbo.Tb_Produtos_Cross for LINQ to SQL. The row links a product, through
' produtoID and the _Tb_Produto reference, to a second integer key in produtoParentID, plus a type
' and two optional text columns. Each setter ignores an unchanged value and wraps its write
' between PropertyChanging and PropertyChanged, which is how a DataContext sees the edit. Only
' produtoID is tied to an association: assigning Tb_Produto rewrites it, and once that reference
' is set, writing produtoID directly throws.
Imports System.Data.Linq.Mapping 
Imports System.ComponentModel 
Imports System.Data.Linq 
Imports System.Collections.Generic 

<Table(Name:="dbo.Tb_Produtos_Cross")>  _
Public Class Tb_Produtos_Cross
    Inherits Object
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    Private _produtoCrossID As Integer
    
    Private _produtoCrossType As Integer
    
    Private _produtoCrossLocation As String
    
    Private _produtoCrossPosition As String
    
    Private _produtoParentID As Integer
    
    Private _produtoID As Integer
    
    Private _voa_version As Integer
    
    Private _verCol As Binary
    
    ''' <summary>
    ''' Holds the owning product; until it is loaded or assigned, produtoID may be written freely.
    ''' </summary>
    Private _Tb_Produto As EntityRef(Of Tb_Produto)
    
    #Region "Extensibility Method Definitions"
    #End Region
    
    Public Sub New()
        MyBase.New
        ' The reference starts empty and unassigned, so HasLoadedOrAssignedValue is False on a new
        ' instance.
        Me._Tb_Produto = New EntityRef(Of Tb_Produto)
    
    End Sub
    
    ''' <summary>
    ''' Database identity: it stays 0 on an unsaved row, and AutoSync.OnInsert writes the generated
    ''' value back after the insert is submitted.
    ''' </summary>
    <Column(Storage:="_produtoCrossID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property produtoCrossID() As Integer
        Get
            Return Me._produtoCrossID
        End Get
        Set
            If ((Me._produtoCrossID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._produtoCrossID = value
                Me.SendPropertyChanged("produtoCrossID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoCrossType", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property produtoCrossType() As Integer
        Get
            Return Me._produtoCrossType
        End Get
        Set
            If ((Me._produtoCrossType = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._produtoCrossType = value
                Me.SendPropertyChanged("produtoCrossType")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Nullable VarChar(50); String.Equals treats two Nothing values as equal, so setting Nothing
    ''' over Nothing raises no events. Longer text is not checked here, so the database rejects it
    ''' at submit.
    ''' </summary>
    <Column(Storage:="_produtoCrossLocation", DbType:="VarChar(50)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property produtoCrossLocation() As String
        Get
            Return Me._produtoCrossLocation
        End Get
        Set
            If (String.Equals(Me._produtoCrossLocation, value) = false) Then
                Me.SendPropertyChanging
                Me._produtoCrossLocation = value
                Me.SendPropertyChanged("produtoCrossLocation")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Nullable VarChar(25). As with the location column, length is only enforced by the database
    ''' when changes are submitted.
    ''' </summary>
    <Column(Storage:="_produtoCrossPosition", DbType:="VarChar(25)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property produtoCrossPosition() As String
        Get
            Return Me._produtoCrossPosition
        End Get
        Set
            If (String.Equals(Me._produtoCrossPosition, value) = false) Then
                Me.SendPropertyChanging
                Me._produtoCrossPosition = value
                Me.SendPropertyChanged("produtoCrossPosition")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' A plain integer column with no association behind it, so changing it never throws and never
    ''' touches _Tb_Produto.
    ''' </summary>
    <Column(Storage:="_produtoParentID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property produtoParentID() As Integer
        Get
            Return Me._produtoParentID
        End Get
        Set
            If ((Me._produtoParentID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._produtoParentID = value
                Me.SendPropertyChanged("produtoParentID")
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
                ' When a product entity is already loaded or assigned, the key must be changed
                ' through Tb_Produto. Otherwise the column and the reference could disagree, so
                ' the write is refused with an exception.
                If Me._Tb_Produto.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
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
    ''' The server-generated rowversion, refreshed after every insert and update by AutoSync.Always,
    ''' is the sole concurrency check because every other column opts out with UpdateCheck.Never.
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
    ''' With DeleteOnNull, setting this reference to Nothing marks the row for deletion on submit.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produto_Tb_Produtos_Cross", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")> _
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
                    ' Clearing the stored entity before Remove means a callback from the old
                    ' product's collection that sets this property again finds nothing left to
                    ' change.
                    Me._Tb_Produto.Entity = Nothing
                    previousValue.Tb_Produtos_Crosses.Remove(Me)
                End If
                Me._Tb_Produto.Entity = value
                If (Not (value) Is Nothing) Then
                    ' Adding to the new product's collection keeps its Tb_Produtos_Crosses in step
                    ' with this reference.
                    value.Tb_Produtos_Crosses.Add(Me)
                    ' Written to the field rather than the property, because the property would
                    ' throw now that the reference holds a value. For example, product 17 gives
                    ' produtoID 17.
                    Me._produtoID = value.produtoID
                Else
                    ' Nothing converts to 0 for Integer, so an unlinked row carries produtoID 0.
                    Me._produtoID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Produto")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Shared, name-less arguments reused for every PropertyChanging raise, so no allocation
    ''' happens per change and no property name is reported.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Protected Overridable Sub SendPropertyChanging()
        ' Fires before each field assignment so change tracking can record the original state;
        ' skipped when nothing is subscribed.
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
