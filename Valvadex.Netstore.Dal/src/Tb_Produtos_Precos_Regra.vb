''' <summary>
''' Maps a row of dbo.Tb_Produtos_Precos_Regras that belongs to one Tb_Produtos_Precos_Grupo through
''' precoGrupoID. It carries two Int bounds, a Money value, a SmallDateTime, an Int code and a Bit
''' flag. The rule holds both the raw key and an EntityRef to its group. The association setter
''' keeps the key, the reference and the group's Tb_Produtos_Precos_Regras set consistent, while the
''' key setter refuses changes once the reference is loaded or assigned. Each column setter raises
''' PropertyChanging and then PropertyChanged only for a differing value, feeding the DataContext's
''' change tracking, and verCol's rowversion serves as the concurrency token.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Produtos_Precos_Regras")>  _
Public Class Tb_Produtos_Precos_Regra
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' A single shared args object with an empty name serves every PropertyChanging event, so
    ''' listeners are not told which property is changing.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _precoRegraID As Integer
    
    Private _precoGrupoID As Integer
    
    Private _precoRegraQtdMin As Integer
    
    Private _precoRegraQtdMax As Integer
    
    Private _precoRegraDesconto As Decimal
    
    Private _precoRegraDescontoValidade As Date
    
    Private _precoRegraDescontoTipo As Integer
    
    Private _precoRegraDescontoCumulativo As Boolean
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    ''' <summary>
    ''' This reference to the owning group starts empty. HasLoadedOrAssignedValue reports whether a
    ''' group has been loaded into it or assigned to it.
    ''' </summary>
    Private _Tb_Produtos_Precos_Grupo As System.Data.Linq.EntityRef(Of Tb_Produtos_Precos_Grupo)
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        ' This resets the EntityRef to its default state, with nothing loaded or assigned, so the
        ' first assignment through Tb_Produtos_Precos_Grupo always runs its full body.
        Me._Tb_Produtos_Precos_Grupo = CType(Nothing,System.Data.Linq.EntityRef(Of Tb_Produtos_Precos_Grupo))
    End Sub
    
    ''' <summary>
    ''' The identity key comes from the database and is read back after insert (AutoSync.OnInsert),
    ''' so it stays 0 until then unless set by hand.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoRegraID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property precoRegraID() As Integer
        Get
            Return Me._precoRegraID
        End Get
        Set
            If ((Me._precoRegraID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._precoRegraID = value
                Me.SendPropertyChanged("precoRegraID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoGrupoID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property precoGrupoID() As Integer
        Get
            Return Me._precoGrupoID
        End Get
        Set
            If ((Me._precoGrupoID = value)  _
                        = false) Then
                ' Once the group reference holds a value, the key can only change through
                ' Tb_Produtos_Precos_Grupo, which writes _precoGrupoID directly. For example, a
                ' rule whose group 5 has been loaded throws here if set to 7, but a new rule whose
                ' reference was never touched accepts any key.
                If Me._Tb_Produtos_Precos_Grupo.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._precoGrupoID = value
                Me.SendPropertyChanged("precoGrupoID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The two bounds are independent Int columns, and this class enforces no relation between the
    ''' minimum and the maximum.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoRegraQtdMin", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property precoRegraQtdMin() As Integer
        Get
            Return Me._precoRegraQtdMin
        End Get
        Set
            If ((Me._precoRegraQtdMin = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._precoRegraQtdMin = value
                Me.SendPropertyChanged("precoRegraQtdMin")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoRegraQtdMax", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property precoRegraQtdMax() As Integer
        Get
            Return Me._precoRegraQtdMax
        End Get
        Set
            If ((Me._precoRegraQtdMax = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._precoRegraQtdMax = value
                Me.SendPropertyChanged("precoRegraQtdMax")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The value is stored as Money, which keeps four decimal places. Decimal equality is by value,
    ''' so changing 1.5 to 1.50 is treated as no change and raises no events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoRegraDesconto", DbType:="Money NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property precoRegraDesconto() As Decimal
        Get
            Return Me._precoRegraDesconto
        End Get
        Set
            If ((Me._precoRegraDesconto = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._precoRegraDesconto = value
                Me.SendPropertyChanged("precoRegraDesconto")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' SmallDateTime has minute precision and a narrower range than Date, so the unset Date default
    ''' cannot be stored. The equality check here compares the full Date, so a change of seconds
    ''' alone still raises events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoRegraDescontoValidade", DbType:="SmallDateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property precoRegraDescontoValidade() As Date
        Get
            Return Me._precoRegraDescontoValidade
        End Get
        Set
            If ((Me._precoRegraDescontoValidade = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._precoRegraDescontoValidade = value
                Me.SendPropertyChanged("precoRegraDescontoValidade")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoRegraDescontoTipo", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property precoRegraDescontoTipo() As Integer
        Get
            Return Me._precoRegraDescontoTipo
        End Get
        Set
            If ((Me._precoRegraDescontoTipo = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._precoRegraDescontoTipo = value
                Me.SendPropertyChanged("precoRegraDescontoTipo")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoRegraDescontoCumulativo", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property precoRegraDescontoCumulativo() As Boolean
        Get
            Return Me._precoRegraDescontoCumulativo
        End Get
        Set
            If ((Me._precoRegraDescontoCumulativo = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._precoRegraDescontoCumulativo = value
                Me.SendPropertyChanged("precoRegraDescontoCumulativo")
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
    ''' The server generates the rowversion and re-reads it after every insert and update. IsVersion
    ''' makes LINQ to SQL compare it on update and delete to detect concurrent edits.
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
    ''' This is the foreign-key side of the group link. DeleteOnNull makes setting it to Nothing
    ''' delete the rule on submit, and DeleteRule records a cascade from group to rules.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produtos_Precos_Grupo_Tb_Produtos_Precos_Regra", Storage:="_Tb_Produtos_Precos_Grupo", ThisKey:="precoGrupoID", OtherKey:="precoGrupoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
    Public Property Tb_Produtos_Precos_Grupo() As Tb_Produtos_Precos_Grupo
        Get
            Return Me._Tb_Produtos_Precos_Grupo.Entity
        End Get
        Set
            Dim previousValue As Tb_Produtos_Precos_Grupo = Me._Tb_Produtos_Precos_Grupo.Entity
            ' The body runs when the group differs or when the reference was never loaded or
            ' assigned. So even assigning Nothing to a new rule marks the reference as assigned
            ' and sets the key to 0.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Produtos_Precos_Grupo.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    ' The reference is cleared before Remove because Remove calls the old group's
                    ' detach callback, which assigns Nothing back into this property. With the
                    ' reference already Nothing and assigned, that nested call finds no change and
                    ' returns.
                    Me._Tb_Produtos_Precos_Grupo.Entity = Nothing
                    previousValue.Tb_Produtos_Precos_Regras.Remove(Me)
                End If
                Me._Tb_Produtos_Precos_Grupo.Entity = value
                If (Not (value) Is Nothing) Then
                    ' Add calls the new group's attach callback, which assigns this same group
                    ' again and so returns at once. For example, moving a rule from group 5 to
                    ' group 7 removes it from 5's set, adds it to 7's set and leaves _precoGrupoID
                    ' at 7.
                    value.Tb_Produtos_Precos_Regras.Add(Me)
                    ' The key is written straight to the field, bypassing the precoGrupoID setter,
                    ' which would throw now that the reference is assigned. For a group not yet
                    ' inserted, the copied value is whatever that group's precoGrupoID holds, 0
                    ' unless it was set.
                    Me._precoGrupoID = value.precoGrupoID
                Else
                    ' Having no group means a key of 0. Under DeleteOnNull the rule is deleted on
                    ' submit instead of being saved with that key.
                    Me._precoGrupoID = 0
                End If
                ' The notification names the association rather than precoGrupoID, even though the
                ' key field changed too.
                Me.SendPropertyChanged("Tb_Produtos_Precos_Grupo")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' This is called before any field is written, so a listener can capture the entity's state
    ''' before the edit.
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
End Class
