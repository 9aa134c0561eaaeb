''' <summary>
''' Maps a row of dbo.Tb_Produtos_Regioes_Entrega to a change-tracked LINQ to SQL entity. It has an
''' NVarChar(100) description, two VarChar(8) bounds, an optional NVarChar(1024) text and a set of
''' Tb_Produto rows linked by produtoRegiaoID. Column setters raise PropertyChanging before and
''' PropertyChanged after a write, only for a differing value, which lets a DataContext record
''' edits. The product set is created in the constructor with callbacks that point each added
''' product at this object and clear that reference on removal, raising PropertyChanging here too.
''' Every column opts out of update checks, and verCol's rowversion is the concurrency token.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Produtos_Regioes_Entrega")>  _
Public Class Tb_Produtos_Regioes_Entrega
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' A single shared args object with an empty name serves every PropertyChanging event, so
    ''' listeners cannot tell which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _produtoRegiaoID As Integer
    
    Private _produtoRegiaoDescr As String
    
    Private _produtoRegiaoCepIni As String
    
    Private _produtoRegiaoCepFim As String
    
    Private _produtoRegiaoAviso As String
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    ''' <summary>
    ''' This set holds the products tied to this row through produtoRegiaoID. Its membership and
    ''' each product's back-reference are kept in step by the callbacks below.
    ''' </summary>
    Private _Tb_Produtos As System.Data.Linq.EntitySet(Of Tb_Produto)
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' The callbacks must be wired here, because the set property's setter only calls Assign on
        ' this instance and never replaces it.
        Me._Tb_Produtos = New System.Data.Linq.EntitySet(Of Tb_Produto)(AddressOf Me.attach_Tb_Produtos, AddressOf Me.detach_Tb_Produtos)
    End Sub
    
    ''' <summary>
    ''' The identity key is generated by the database and read back after insert
    ''' (AutoSync.OnInsert), so it is 0 on a new row until then unless set by hand.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoRegiaoID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoRegiaoID() As Integer
        Get
            Return Me._produtoRegiaoID
        End Get
        Set
            ' Equal values are skipped, so an assignment that changes nothing is never recorded as
            ' an edit.
            If ((Me._produtoRegiaoID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._produtoRegiaoID = value
                Me.SendPropertyChanged("produtoRegiaoID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The column is mapped NOT NULL, so Nothing cannot be stored. String.Equals is ordinal, so a
    ''' case-only change such as "abc" to "ABC" raises events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoRegiaoDescr", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoRegiaoDescr() As String
        Get
            Return Me._produtoRegiaoDescr
        End Get
        Set
            If (String.Equals(Me._produtoRegiaoDescr, value) = false) Then
                Me.SendPropertyChanging
                Me._produtoRegiaoDescr = value
                Me.SendPropertyChanged("produtoRegiaoDescr")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Both bounds are mapped VarChar(8) NOT NULL. This setter checks neither length nor Nothing,
    ''' and nothing here compares the two bounds against each other.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoRegiaoCepIni", DbType:="VarChar(8) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoRegiaoCepIni() As String
        Get
            Return Me._produtoRegiaoCepIni
        End Get
        Set
            If (String.Equals(Me._produtoRegiaoCepIni, value) = false) Then
                Me.SendPropertyChanging
                Me._produtoRegiaoCepIni = value
                Me.SendPropertyChanged("produtoRegiaoCepIni")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoRegiaoCepFim", DbType:="VarChar(8) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoRegiaoCepFim() As String
        Get
            Return Me._produtoRegiaoCepFim
        End Get
        Set
            If (String.Equals(Me._produtoRegiaoCepFim, value) = false) Then
                Me.SendPropertyChanging
                Me._produtoRegiaoCepFim = value
                Me.SendPropertyChanged("produtoRegiaoCepFim")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This is the only string column without NOT NULL or CanBeNull:=false, so Nothing is a
    ''' storable value here.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoRegiaoAviso", DbType:="NVarChar(1024)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoRegiaoAviso() As String
        Get
            Return Me._produtoRegiaoAviso
        End Get
        Set
            If (String.Equals(Me._produtoRegiaoAviso, value) = false) Then
                Me.SendPropertyChanging
                Me._produtoRegiaoAviso = value
                Me.SendPropertyChanged("produtoRegiaoAviso")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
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
    ''' The server generates the rowversion and AutoSync.Always re-reads it after each insert and
    ''' update. IsVersion makes it the value compared to detect a concurrent change.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property verCol() As System.Data.Linq.Binary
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produtos_Regioes_Entrega_Tb_Produto", Storage:="_Tb_Produtos", ThisKey:="produtoRegiaoID", OtherKey:="produtoRegiaoID")>  _
    Public Property Tb_Produtos() As System.Data.Linq.EntitySet(Of Tb_Produto)
        Get
            Return Me._Tb_Produtos
        End Get
        Set
            ' Assign swaps the contents of the existing set rather than the set object, so the
            ' attach and detach callbacks wired in the constructor stay in effect.
            Me._Tb_Produtos.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' This is raised before a field is written so a tracker can capture the state before the edit.
    ''' It also fires from the set callbacks when products join or leave.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' A new args object carries the name of the property that was just written.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_Tb_Produtos(ByVal entity As Tb_Produto)
        ' The region is marked as changing before the added product's reference is pointed at it,
        ' so a tracker notices the membership change.
        Me.SendPropertyChanging
        entity.Tb_Produtos_Regioes_Entrega = Me
    End Sub
    
    Private Sub detach_Tb_Produtos(ByVal entity As Tb_Produto)
        ' Removing a product from the set marks this region as changing and then clears that
        ' product's reference to it.
        Me.SendPropertyChanging
        entity.Tb_Produtos_Regioes_Entrega = Nothing
    End Sub
End Class
