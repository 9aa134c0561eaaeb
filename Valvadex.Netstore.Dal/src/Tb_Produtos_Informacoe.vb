''' <summary>
''' Maps each row of dbo.Tb_Produtos_Informacoes to a LINQ to SQL entity whose setters raise
''' PropertyChanging before and PropertyChanged after every real change, which is how a DataContext
''' tracks edits. The row has a server-generated identity key, a rowversion used for concurrency
''' checks, and two foreign keys, produtoID and produtoInfoTabID, each paired with an EntityRef to
''' its parent object. The reference setters keep both sides in step: they move this row between the
''' parents' Tb_Produtos_Informacoes sets and copy the parent's key into the foreign-key field. Once
''' a reference is loaded or assigned, the matching raw key setter refuses changes.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Produtos_Informacoes")>  _
Public Class Tb_Produtos_Informacoe
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared instance serves every PropertyChanging event; the empty name only signals that
    ''' some change is coming, so no new args object is built per setter call.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _produtoInfoID As Integer
    
    Private _produtoID As Integer
    
    Private _produtoInfoTabID As Integer
    
    Private _produtoInfoContent As String
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    Private _Tb_Produtos_Informacoes_Titulo As System.Data.Linq.EntityRef(Of Tb_Produtos_Informacoes_Titulo)
    
    ''' <summary>
    ''' EntityRef state drives two rules: HasLoadedOrAssignedValue locks the produtoID setter, and
    ''' Entity is what the Tb_Produto getter returns.
    ''' </summary>
    Private _Tb_Produto As System.Data.Linq.EntityRef(Of Tb_Produto)
    
    Public Sub New()
        MyBase.New
        ' EntityRef is a structure, so this resets it to its empty default with nothing loaded or
        ' assigned; until a parent is set, the raw key setters accept values.
        Me._Tb_Produtos_Informacoes_Titulo = CType(Nothing,System.Data.Linq.EntityRef(Of Tb_Produtos_Informacoes_Titulo))
        Me._Tb_Produto = CType(Nothing,System.Data.Linq.EntityRef(Of Tb_Produto))
    End Sub
    
    ''' <summary>
    ''' The database fills this on insert and AutoSync.OnInsert copies it back, so a new object
    ''' reads 0 until SubmitChanges has written the row.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoInfoID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoInfoID() As Integer
        Get
            Return Me._produtoInfoID
        End Get
        
        Set
            ' Events fire only when the value really differs, so writing the same number back
            ' marks nothing as changed.
            If ((Me._produtoInfoID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._produtoInfoID = value
                Me.SendPropertyChanged("produtoInfoID")
            End If
            
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        
        Set
            If ((Me._produtoID = value)  _
                        = false) Then
                ' The key is owned by the Tb_Produto reference once that reference is loaded or
                ' assigned; to move this row to another parent, set Tb_Produto instead of
                ' produtoID.
                If Me._Tb_Produto.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
            End If
            
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoInfoTabID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoInfoTabID() As Integer
        Get
            Return Me._produtoInfoTabID
        End Get
        
        Set
            If ((Me._produtoInfoTabID = value)  _
                        = false) Then
                If Me._Tb_Produtos_Informacoes_Titulo.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._produtoInfoTabID = value
                Me.SendPropertyChanged("produtoInfoTabID")
            End If
            
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoInfoContent", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoInfoContent() As String
        Get
            Return Me._produtoInfoContent
        End Get
        
        Set
            ' String.Equals is True for two Nothing values, so assigning Nothing over Nothing
            ' raises no events.
            If (String.Equals(Me._produtoInfoContent, value) = false) Then
                Me.SendPropertyChanging
                Me._produtoInfoContent = value
                Me.SendPropertyChanged("produtoInfoContent")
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
    ''' IsVersion makes LINQ to SQL compare this value in update and delete statements to detect a
    ''' concurrent edit, and AutoSync.Always reloads it after every insert and update.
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
    
    ''' <summary>
    ''' Unlike Tb_Produto, this association has no DeleteOnNull, so setting the reference to Nothing
    ''' only zeroes produtoInfoTabID and the row stays tracked.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produtos_Informacoes_Titulo_Tb_Produtos_Informacoe", Storage:="_Tb_Produtos_Informacoes_Titulo", ThisKey:="produtoInfoTabID", OtherKey:="produtoInfoTabID", IsForeignKey:=true)>  _
    Public Property Tb_Produtos_Informacoes_Titulo() As Tb_Produtos_Informacoes_Titulo
        Get
            Return Me._Tb_Produtos_Informacoes_Titulo.Entity
        End Get
        
        Set
            Dim previousValue As Tb_Produtos_Informacoes_Titulo = Me._Tb_Produtos_Informacoes_Titulo.Entity
            ' The second test lets a first assignment through even when nothing seems to change:
            ' on an unloaded reference, assigning Nothing still marks it assigned and sets the key
            ' to 0.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Produtos_Informacoes_Titulo.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                ' Entity is cleared before Remove because Remove runs the parent's detach handler,
                ' which sets this property to Nothing again; with Entity already Nothing and
                ' assigned, that nested call matches the test above as unchanged and returns at
                ' once.
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Produtos_Informacoes_Titulo.Entity = Nothing
                    previousValue.Tb_Produtos_Informacoes.Remove(Me)
                End If
                ' Entity is set before Add for the same reason: the attach handler assigns this
                ' property the same parent, and the nested call finds it already there.
                Me._Tb_Produtos_Informacoes_Titulo.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Produtos_Informacoes.Add(Me)
                    ' The field is written directly because the produtoInfoTabID setter would now
                    ' throw; a parent whose produtoInfoTabID is 7 leaves 7 here.
                    Me._produtoInfoTabID = value.produtoInfoTabID
                Else
                    Me._produtoInfoTabID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Tb_Produtos_Informacoes_Titulo")
            End If
            
        End Set
    End Property
    
    ''' <summary>
    ''' DeleteOnNull means that setting Tb_Produto to Nothing schedules this row for deletion at the
    ''' next SubmitChanges instead of leaving it without a parent.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produto_Tb_Produtos_Informacoe", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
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
                    previousValue.Tb_Produtos_Informacoes.Remove(Me)
                End If
                Me._Tb_Produto.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Produtos_Informacoes.Add(Me)
                    Me._produtoID = value.produtoID
                Else
                    Me._produtoID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Tb_Produto")
            End If
            
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Raised before each field write, so a listener such as the DataContext can record the old
    ''' state before it changes.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
