' Maps one row of dbo.Tb_Estoque_Movimentacao to an object that a LINQ to SQL DataContext can
' query, track and save. Every column setter skips equal values; otherwise it calls
' SendPropertyChanging, writes the field, then calls SendPropertyChanged with the property name,
' so the tracker sees the object before the old value is overwritten. produtoID and the Tb_Produto
' reference share one foreign key. The reference setter keeps the key and the parent's
' Tb_Estoque_Movimentacaos collection in step. The key setter refuses edits once the reference is
' loaded or assigned.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Estoque_Movimentacao")>  _
Public Class Tb_Estoque_Movimentacao
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared instance with an empty property name serves every PropertyChanging raise, so no
    ''' setter allocates; listeners learn only that the object is about to change, not which
    ''' property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As  _
            System.ComponentModel.PropertyChangingEventArgs = _
            New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _movID As Integer
    
    Private _produtoID As Integer
    
    Private _movQtd As Integer
    
    Private _movCurrentQtd As Integer
    
    Private _movType As Integer
    
    Private _movReason As String
    
    Private _movDate As Date
    
    Private _movUser As Integer
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    ''' <summary>
    ''' Created empty in the constructor, so HasLoadedOrAssignedValue stays False until the
    ''' DataContext loads the parent or the Tb_Produto setter assigns one.
    ''' </summary>
    Private _Tb_Produto As EntityRef(Of Tb_Produto)
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Public Sub New()
        MyBase.New
        Me._Tb_Produto = New EntityRef(Of Tb_Produto)
    End Sub
    
    ''' <summary>
    ''' The identity value exists only after insert; AutoSync.OnInsert copies the database number
    ''' back into _movID on submit, so a new object reads 0 until then.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_movID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property movID() As Integer
        Get
            Return Me._movID
        End Get
        Set
            ' Assigning the current value returns here, raising no events and leaving the object
            ' unmarked as changed.
            If ((Me._movID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._movID = value
                Me.SendPropertyChanged("movID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set
            If ((Me._produtoID = value)  _
                        = false) Then
                ' After the reference is loaded or assigned, the key may change only through
                ' Tb_Produto, so key and reference cannot point at different rows. For example, on
                ' a loaded movement of product 5, setting produtoID = 7 throws, while on a new
                ' object with no reference the write succeeds.
                If Me._Tb_Produto.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_movQtd", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property movQtd() As Integer
        Get
            Return Me._movQtd
        End Get
        Set
            If ((Me._movQtd = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._movQtd = value
                Me.SendPropertyChanged("movQtd")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_movCurrentQtd", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property movCurrentQtd() As Integer
        Get
            Return Me._movCurrentQtd
        End Get
        Set
            If ((Me._movCurrentQtd = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._movCurrentQtd = value
                Me.SendPropertyChanged("movCurrentQtd")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_movType", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property movType() As Integer
        Get
            Return Me._movType
        End Get
        Set
            If ((Me._movType = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._movType = value
                Me.SendPropertyChanged("movType")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' String.Equals is ordinal and case-sensitive, so "abc" to "ABC" counts as a change; the 255
    ''' length in DbType is not checked by this setter.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_movReason", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property movReason() As String
        Get
            Return Me._movReason
        End Get
        Set
            If (String.Equals(Me._movReason, value) = false) Then
                Me.SendPropertyChanging
                Me._movReason = value
                Me.SendPropertyChanged("movReason")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_movDate", DbType:="DateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property movDate() As Date
        Get
            Return Me._movDate
        End Get
        Set
            ' DateTime equality compares ticks only, so a value differing just in Kind is treated
            ' as equal and not written.
            If ((Me._movDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._movDate = value
                Me.SendPropertyChanged("movDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_movUser", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property movUser() As Integer
        Get
            Return Me._movUser
        End Get
        Set
            If ((Me._movUser = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._movUser = value
                Me.SendPropertyChanged("movUser")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
    ''' The server writes rowversion on each insert and update, and AutoSync.Always reloads it after
    ''' both. As the IsVersion member, with every other column on UpdateCheck.Never, it is the only
    ''' value compared when an update or delete checks for concurrent edits.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
    ''' DeleteOnNull makes the DataContext delete this row at submit when the reference is set to
    ''' Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produto_Tb_Estoque_Movimentacao", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
    Public Property Tb_Produto() As Tb_Produto
        Get
            Return Me._Tb_Produto.Entity
        End Get
        Set
            Dim previousValue As Tb_Produto = Me._Tb_Produto.Entity
            ' The second test lets the first assignment run even when value equals the unloaded
            ' Entity (both Nothing), so the reference becomes marked as assigned.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Produto.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    ' Cleared before Remove, so a callback from the old parent's collection that
                    ' sets this reference back to Nothing finds an equal, assigned value and
                    ' returns instead of recursing.
                    Me._Tb_Produto.Entity = Nothing
                    previousValue.Tb_Estoque_Movimentacaos.Remove(Me)
                End If
                ' Stored before Add for the same reason: a back-reference assignment made during
                ' Add finds value already current and assigned.
                Me._Tb_Produto.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Estoque_Movimentacaos.Add(Me)
                    Me._produtoID = value.produtoID
                Else
                    ' With no parent the key falls back to 0, the Integer default.
                    Me._produtoID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Tb_Produto")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Reads the hidden PropertyChangingEvent backing field, so the event is raised only when
    ''' someone has subscribed, such as a tracking DataContext.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike the changing notice, this one carries the property name, for example "movQtd", so new
    ''' args are built per call.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
