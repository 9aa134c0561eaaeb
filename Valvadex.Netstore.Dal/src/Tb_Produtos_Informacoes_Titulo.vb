''' <summary>
''' Maps dbo.Tb_Produtos_Informacoes_Titulos rows to a LINQ to SQL entity that is the parent side of
''' Tb_Produtos_Informacoe, linked through produtoInfoTabID. Scalar setters raise PropertyChanging
''' and PropertyChanged only on real changes, and verCol is a server rowversion reloaded after each
''' insert and update. The child collection is an EntitySet wired to attach and detach handlers, so
''' adding or removing a child here sets or clears that child's parent reference, and the child's
''' reference setter then updates its own foreign key.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Produtos_Informacoes_Titulos")>  _
Public Class Tb_Produtos_Informacoes_Titulo
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _produtoInfoTabID As Integer
    
    Private _produtoInfoTabName As String
    
    Private _produtoInfoTabExibir As Boolean
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    ''' <summary>
    ''' Created in the constructor and never replaced, so code can call Add or Remove on it without
    ''' checking for Nothing.
    ''' </summary>
    Private _Tb_Produtos_Informacoes As System.Data.Linq.EntitySet(Of Tb_Produtos_Informacoe)
    
    Public Sub New()
        MyBase.New
        ' Built in the constructor so the handlers bind to this instance; the set calls attach on
        ' each Add and detach on each Remove, passing the affected child.
        Me._Tb_Produtos_Informacoes = New System.Data.Linq.EntitySet(Of Tb_Produtos_Informacoe)(AddressOf Me.attach_Tb_Produtos_Informacoes, AddressOf Me.detach_Tb_Produtos_Informacoes)
    End Sub
    
    ''' <summary>
    ''' Identity key filled by the database; children added before the first submit copy the 0 this
    ''' field holds at that time.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoInfoTabID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoInfoTabID() As Integer
        Get
            Return Me._produtoInfoTabID
        End Get
        
        Set
            If ((Me._produtoInfoTabID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._produtoInfoTabID = value
                Me.SendPropertyChanged("produtoInfoTabID")
            End If
            
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoInfoTabName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoInfoTabName() As String
        Get
            Return Me._produtoInfoTabName
        End Get
        
        Set
            If (String.Equals(Me._produtoInfoTabName, value) = false) Then
                Me.SendPropertyChanging
                Me._produtoInfoTabName = value
                Me.SendPropertyChanged("produtoInfoTabName")
            End If
            
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoInfoTabExibir", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property produtoInfoTabExibir() As Boolean
        Get
            Return Me._produtoInfoTabExibir
        End Get
        
        Set
            ' Compared by value, so assigning the current Boolean again raises no events.
            If ((Me._produtoInfoTabExibir = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._produtoInfoTabExibir = value
                Me.SendPropertyChanged("produtoInfoTabExibir")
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
    ''' No IsForeignKey here: this side holds the primary key, and each child's produtoInfoTabID
    ''' points at it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produtos_Informacoes_Titulo_Tb_Produtos_Informacoe", Storage:="_Tb_Produtos_Informacoes", ThisKey:="produtoInfoTabID", OtherKey:="produtoInfoTabID")>  _
    Public Property Tb_Produtos_Informacoes() As System.Data.Linq.EntitySet(Of Tb_Produtos_Informacoe)
        Get
            Return Me._Tb_Produtos_Informacoes
        End Get
        
        Set
            ' Assign loads the given entities into the existing set rather than replacing the set
            ' object, so the attach and detach handlers wired in the constructor stay in place.
            Me._Tb_Produtos_Informacoes.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
    
    ''' <summary>
    ''' PropertyChanging is raised first so this parent is reported as changing, although none of
    ''' its own columns change; the assignment then runs the child's reference setter, which copies
    ''' this row's produtoInfoTabID into the child.
    ''' </summary>
    Private Sub attach_Tb_Produtos_Informacoes(ByVal entity As Tb_Produtos_Informacoe)
        Me.SendPropertyChanging
        entity.Tb_Produtos_Informacoes_Titulo = Me
    End Sub
    
    ''' <summary>
    ''' The child's reference setter sets its produtoInfoTabID to 0; because that association has no
    ''' DeleteOnNull, the child is not scheduled for deletion and remains tracked with a key of 0.
    ''' </summary>
    Private Sub detach_Tb_Produtos_Informacoes(ByVal entity As Tb_Produtos_Informacoe)
        Me.SendPropertyChanging
        entity.Tb_Produtos_Informacoes_Titulo = Nothing
    End Sub
End Class
