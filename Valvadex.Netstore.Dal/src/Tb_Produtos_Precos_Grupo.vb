''' <summary>
''' Maps a row of dbo.Tb_Produtos_Precos_Grupos to an entity that LINQ to SQL can track and save. It
''' holds two child sets, Tb_Produtos_Preco and Tb_Produtos_Precos_Regra rows, joined on
''' precoGrupoID. Each column setter raises PropertyChanging before it writes and PropertyChanged
''' after, and only when the value differs; this is how a DataContext learns what to update. The
''' child sets are built in the constructor with attach and detach callbacks, so adding or removing
''' a child points that child's back-reference at this group or clears it. Every mapped column is
''' marked UpdateCheck.Never, and verCol is the version column.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Produtos_Precos_Grupos")>  _
Public Class Tb_Produtos_Precos_Grupo
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' A single shared args object with an empty property name serves every PropertyChanging event,
    ''' so handlers learn that the entity is about to change but not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _precoGrupoID As Integer
    
    Private _precoGrupoDescricao As String
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    Private _Tb_Produtos_Precos As System.Data.Linq.EntitySet(Of Tb_Produtos_Preco)
    
    Private _Tb_Produtos_Precos_Regras As System.Data.Linq.EntitySet(Of Tb_Produtos_Precos_Regra)
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' The callbacks run when an item enters or leaves the set, which keeps each child's
        ' reference to this group in step with set membership.
        Me._Tb_Produtos_Precos = New System.Data.Linq.EntitySet(Of Tb_Produtos_Preco)(AddressOf Me.attach_Tb_Produtos_Precos, AddressOf Me.detach_Tb_Produtos_Precos)
        Me._Tb_Produtos_Precos_Regras = New System.Data.Linq.EntitySet(Of Tb_Produtos_Precos_Regra)(AddressOf Me.attach_Tb_Produtos_Precos_Regras, AddressOf Me.detach_Tb_Produtos_Precos_Regras)
    End Sub
    
    ''' <summary>
    ''' The identity key is generated by the database. AutoSync.OnInsert reads the generated value
    ''' back into this property after an insert, so a new group that was never saved or assigned
    ''' still holds 0.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoGrupoID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property precoGrupoID() As Integer
        Get
            Return Me._precoGrupoID
        End Get
        Set
            ' Equal values are skipped, so the change tracker never records an edit that changes
            ' nothing.
            If ((Me._precoGrupoID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._precoGrupoID = value
                Me.SendPropertyChanged("precoGrupoID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The column is mapped NOT NULL, so a description left as Nothing cannot be stored.
    ''' String.Equals below is ordinal and case-sensitive, so changing "abc" to "ABC" counts as a
    ''' change.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoGrupoDescricao", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property precoGrupoDescricao() As String
        Get
            Return Me._precoGrupoDescricao
        End Get
        Set
            If (String.Equals(Me._precoGrupoDescricao, value) = false) Then
                Me.SendPropertyChanging
                Me._precoGrupoDescricao = value
                Me.SendPropertyChanged("precoGrupoDescricao")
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
    ''' The server generates the rowversion, and AutoSync.Always re-reads it after every insert and
    ''' update. IsVersion makes it the value LINQ to SQL compares to detect a concurrent edit, which
    ''' matters because every other column opts out of update checks.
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produtos_Precos_Grupo_Tb_Produtos_Preco", Storage:="_Tb_Produtos_Precos", ThisKey:="precoGrupoID", OtherKey:="precoGrupoID")>  _
    Public Property Tb_Produtos_Precos() As System.Data.Linq.EntitySet(Of Tb_Produtos_Preco)
        Get
            Return Me._Tb_Produtos_Precos
        End Get
        Set
            ' Assign replaces the contents of the existing set instead of replacing the set
            ' object, so the attach and detach callbacks wired in the constructor stay in effect.
            Me._Tb_Produtos_Precos.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produtos_Precos_Grupo_Tb_Produtos_Precos_Regra", Storage:="_Tb_Produtos_Precos_Regras", ThisKey:="precoGrupoID", OtherKey:="precoGrupoID")>  _
    Public Property Tb_Produtos_Precos_Regras() As System.Data.Linq.EntitySet(Of Tb_Produtos_Precos_Regra)
        Get
            Return Me._Tb_Produtos_Precos_Regras
        End Get
        Set
            Me._Tb_Produtos_Precos_Regras.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' This is called before a field is written, so a listener can capture the entity's state
    ''' before the change.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_Tb_Produtos_Precos(ByVal entity As Tb_Produtos_Preco)
        ' Raising PropertyChanging on the group first lets a tracker note the collection change
        ' before the child's reference is pointed here.
        Me.SendPropertyChanging
        entity.Tb_Produtos_Precos_Grupo = Me
    End Sub
    
    Private Sub detach_Tb_Produtos_Precos(ByVal entity As Tb_Produtos_Preco)
        Me.SendPropertyChanging
        entity.Tb_Produtos_Precos_Grupo = Nothing
    End Sub
    
    Private Sub attach_Tb_Produtos_Precos_Regras(ByVal entity As Tb_Produtos_Precos_Regra)
        ' Setting the rule's reference runs its association setter, which also copies this group's
        ' precoGrupoID into the rule's foreign key.
        Me.SendPropertyChanging
        entity.Tb_Produtos_Precos_Grupo = Me
    End Sub
    
    Private Sub detach_Tb_Produtos_Precos_Regras(ByVal entity As Tb_Produtos_Precos_Regra)
        ' Clearing the reference sets the rule's precoGrupoID to 0. Because that association is
        ' DeleteOnNull, a rule removed this way is deleted on submit rather than updated.
        Me.SendPropertyChanging
        entity.Tb_Produtos_Precos_Grupo = Nothing
    End Sub
End Class
