''' <summary>
''' Maps each row of dbo.Tb_Produtos_Media to a LINQ to SQL entity that holds a file name and three
''' account strings, plus two foreign keys: produtoID to Tb_Produto and mediaTypeID to
''' Tb_Media_Type. Setters raise PropertyChanging before and PropertyChanged after every real
''' change, so a DataContext can track edits, and verCol carries a server rowversion for concurrency
''' checks. Each reference setter removes this row from the old parent's Tb_Produtos_Medias set,
''' adds it to the new one and copies the parent's key into the raw field, after which the raw key
''' setter throws. Both associations use DeleteOnNull, so clearing either reference schedules this
''' row for deletion.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Produtos_Media")>  _
Public Class Tb_Produtos_Media
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Shared across all instances; the empty property name carries no detail, so one object can
    ''' serve every PropertyChanging event.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _produtoMediaID As Integer
    
    Private _produtoID As Integer
    
    Private _mediaTypeID As Integer
    
    Private _produtoMediaFileName As String
    
    Private _produtoMediaAccountID As String
    
    Private _produtoMediaAccountKey As String
    
    Private _produtoMediaAccountSite As String
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    ''' <summary>
    ''' HasLoadedOrAssignedValue on this EntityRef decides whether the mediaTypeID setter accepts a
    ''' raw value or throws.
    ''' </summary>
    Private _Tb_Media_Type As System.Data.Linq.EntityRef(Of Tb_Media_Type)
    
    Private _Tb_Produto As System.Data.Linq.EntityRef(Of Tb_Produto)
    
    Public Sub New()
        MyBase.New
        ' EntityRef is a structure, so both references start empty with nothing loaded or
        ' assigned, and the raw key setters accept values until a parent object is set.
        Me._Tb_Media_Type = CType(Nothing,System.Data.Linq.EntityRef(Of Tb_Media_Type))
        Me._Tb_Produto = CType(Nothing,System.Data.Linq.EntityRef(Of Tb_Produto))
    End Sub
    
    ''' <summary>
    ''' The database generates this value on insert and AutoSync.OnInsert writes it back, so a new
    ''' object reads 0 until after SubmitChanges.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoMediaID() As Integer
        Get
            Return Me._produtoMediaID
        End Get
        
        Set
            If ((Me._produtoMediaID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._produtoMediaID = value
                Me.SendPropertyChanged("produtoMediaID")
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
                ' A raw change is refused once Tb_Produto is loaded or assigned, because the key
                ' would then disagree with the referenced object; assign Tb_Produto to move the
                ' row.
                If Me._Tb_Produto.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
            End If
            
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_mediaTypeID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property mediaTypeID() As Integer
        Get
            Return Me._mediaTypeID
        End Get
        
        Set
            If ((Me._mediaTypeID = value)  _
                        = false) Then
                ' The same lock applies to mediaTypeID: after Tb_Media_Type is loaded or assigned,
                ' change the type through that reference instead.
                If Me._Tb_Media_Type.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._mediaTypeID = value
                Me.SendPropertyChanged("mediaTypeID")
            End If
            
        End Set
    End Property
    
    ''' <summary>
    ''' The setter checks neither length nor Nothing; the VarChar(300) limit lives only in the
    ''' mapping and the database column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaFileName", DbType:="VarChar(300) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoMediaFileName() As String
        Get
            Return Me._produtoMediaFileName
        End Get
        
        Set
            ' String.Equals is ordinal and case-sensitive, so changing only letter case counts as
            ' a change and raises both events.
            If (String.Equals(Me._produtoMediaFileName, value) = false) Then
                Me.SendPropertyChanging
                Me._produtoMediaFileName = value
                Me.SendPropertyChanged("produtoMediaFileName")
            End If
            
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaAccountID", DbType:="VarChar(256) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoMediaAccountID() As String
        Get
            Return Me._produtoMediaAccountID
        End Get
        
        Set
            If (String.Equals(Me._produtoMediaAccountID, value) = false) Then
                Me.SendPropertyChanging
                Me._produtoMediaAccountID = value
                Me.SendPropertyChanged("produtoMediaAccountID")
            End If
            
        End Set
    End Property
    
    ''' <summary>
    ''' Stored like the other account strings: compared, assigned and reported by name, with no
    ''' transformation in this class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaAccountKey", DbType:="VarChar(350) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoMediaAccountKey() As String
        Get
            Return Me._produtoMediaAccountKey
        End Get
        
        Set
            If (String.Equals(Me._produtoMediaAccountKey, value) = false) Then
                Me.SendPropertyChanging
                Me._produtoMediaAccountKey = value
                Me.SendPropertyChanged("produtoMediaAccountKey")
            End If
            
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaAccountSite", DbType:="VarChar(300) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoMediaAccountSite() As String
        Get
            Return Me._produtoMediaAccountSite
        End Get
        
        Set
            If (String.Equals(Me._produtoMediaAccountSite, value) = false) Then
                Me.SendPropertyChanging
                Me._produtoMediaAccountSite = value
                Me.SendPropertyChanged("produtoMediaAccountSite")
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
    ''' IsVersion makes LINQ to SQL include this value in update and delete conditions to detect a
    ''' concurrent edit; AutoSync.Always replaces it with the server's new value after every insert
    ''' and update.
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
    ''' DeleteOnNull means that assigning Nothing to Tb_Media_Type marks this row for deletion at
    ''' the next SubmitChanges; DeleteRule only describes the database's cascade rule.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Media_Type_Tb_Produtos_Media", Storage:="_Tb_Media_Type", ThisKey:="mediaTypeID", OtherKey:="mediaTypeID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
    Public Property Tb_Media_Type() As Tb_Media_Type
        Get
            Return Me._Tb_Media_Type.Entity
        End Get
        
        Set
            Dim previousValue As Tb_Media_Type = Me._Tb_Media_Type.Entity
            ' The second test lets the first assignment run even when the value looks unchanged:
            ' on an unloaded reference, assigning Nothing still marks it assigned and sets
            ' mediaTypeID to 0.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Media_Type.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    ' Entity is cleared before Remove so that, if the parent set calls back into
                    ' this setter, the nested call sees the reference already Nothing and returns
                    ' without recursing.
                    Me._Tb_Media_Type.Entity = Nothing
                    previousValue.Tb_Produtos_Medias.Remove(Me)
                End If
                Me._Tb_Media_Type.Entity = value
                If (Not (value) Is Nothing) Then
                    ' Entity was set just before this Add, so any callback that assigns the same
                    ' parent finds it in place and does nothing.
                    value.Tb_Produtos_Medias.Add(Me)
                    ' The field is written directly because the mediaTypeID setter would now
                    ' throw; a type whose mediaTypeID is 3 leaves 3 here.
                    Me._mediaTypeID = value.mediaTypeID
                Else
                    ' CType(Nothing, Integer) is 0, so clearing the reference leaves the key at 0
                    ' while DeleteOnNull schedules the row for deletion.
                    Me._mediaTypeID = CType(Nothing,Integer)
                End If
                Me.SendPropertyChanged("Tb_Media_Type")
            End If
            
        End Set
    End Property
    
    ''' <summary>
    ''' As with Tb_Media_Type, clearing this reference schedules the row for deletion rather than
    ''' leaving it without a parent.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produto_Tb_Produtos_Media", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
    Public Property Tb_Produto() As Tb_Produto
        Get
            Return Me._Tb_Produto.Entity
        End Get
        
        Set
            Dim previousValue As Tb_Produto = Me._Tb_Produto.Entity
            ' Same guard as Tb_Media_Type: a first assignment of Nothing to an unloaded reference
            ' still runs, marks it assigned and sets produtoID to 0.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Produto.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Produto.Entity = Nothing
                    previousValue.Tb_Produtos_Medias.Remove(Me)
                End If
                Me._Tb_Produto.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Produtos_Medias.Add(Me)
                    ' The parent's current produtoID is copied, so a parent not yet inserted
                    ' passes on the 0 it holds at this moment.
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
    
    Protected Overridable Sub SendPropertyChanging()
        RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End Sub
    
    ''' <summary>
    ''' Each call builds new args carrying the property name, so listeners can tell which member
    ''' changed; association setters pass the reference name rather than the key name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
