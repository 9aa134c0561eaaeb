' Maps one row of dbo.Tb_Brindes_Config to an object that LINQ to SQL can track, and holds the
' Tb_Brindes_Iten rows whose brindeConfigID matches this row's key. Each column setter compares
' the new value with the stored one. Only on a real change does it raise PropertyChanging, write
' the field, then raise PropertyChanged, which lets a DataContext record original values before
' they are overwritten. The item collection is wired to attach and detach callbacks, so adding or
' removing an item also sets or clears that item's reference back to this object.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<TableAttribute(Name:="dbo.Tb_Brindes_Config")>
Public Class Tb_Brindes_Config
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _brindeConfigID As Integer
    Private _brindeConfigDescr As String
    ''' <summary>
    ''' Money columns keep four decimal places, so a Decimal with more digits is rounded when saved,
    ''' and the reloaded value can compare unequal to the one set here.
    ''' </summary>
    Private _brindeConfigValorIni As Decimal
    Private _brindeConfigValorFim As Decimal
    Private _brindeConfigItensMax As Integer
    Private _brindeConfigParceiro As Integer
    ''' <summary>
    ''' SmallDateTime stores times to the minute, so any seconds set on these two values are not
    ''' kept by the database.
    ''' </summary>
    Private _brindeConfigDataIni As DateTime
    Private _brindeConfigDataFim As DateTime
    Private _brindeConfigType As Integer
    ''' <summary>
    ''' An ordinary integer column: nothing in this class changes it on its own, and it takes no
    ''' part in conflict detection.
    ''' </summary>
    Private _voa_version As Integer
    Private _verCol As Binary
    ''' <summary>
    ''' Created in the constructor and never replaced; the property setter only swaps its contents,
    ''' so the attach and detach callbacks stay wired for the object's whole life.
    ''' </summary>
    Private _Tb_Brindes_Itens As EntitySet(Of Tb_Brindes_Iten)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' One shared instance with an empty property name, reused for every PropertyChanging call so
    ''' that no allocation happens per change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New
        ' The callbacks must be in place before any item is added or loaded, which is why the set
        ' is built here rather than on first use.
        Me._Tb_Brindes_Itens = New EntitySet(Of Tb_Brindes_Iten)(AddressOf Me.attach_Tb_Brindes_Itens, AddressOf Me.detach_Tb_Brindes_Itens)
    End Sub

    ''' <summary>
    ''' The database generates this identity value, and AutoSync.OnInsert reads it back after the
    ''' insert, so on a new object it stays 0 until changes are submitted.
    ''' </summary>
    <ColumnAttribute(Storage:="_brindeConfigID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property brindeConfigID() As Integer
        Get
            Return Me._brindeConfigID
        End Get
        Set(ByVal value As Integer)
            If Me._brindeConfigID <> value Then
                ' Raised before the field is written so a tracking DataContext can copy the old
                ' value; if it came after the write, the new value would be taken as the original.
                Me.SendPropertyChanging()
                Me._brindeConfigID = value
                Me.SendPropertyChanged("brindeConfigID")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_brindeConfigDescr", DbType:="NVarChar(255) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)>
    Public Property brindeConfigDescr() As String
        Get
            Return Me._brindeConfigDescr
        End Get
        Set(ByVal value As String)
            ' Shared String.Equals accepts Nothing on either side and compares ordinally, so "a"
            ' to "A" counts as a change while Nothing to Nothing does not.
            If Not String.Equals(Me._brindeConfigDescr, value) Then
                Me.SendPropertyChanging()
                Me._brindeConfigDescr = value
                Me.SendPropertyChanged("brindeConfigDescr")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_brindeConfigValorIni", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property brindeConfigValorIni() As Decimal
        Get
            Return Me._brindeConfigValorIni
        End Get
        Set(ByVal value As Decimal)
            ' Decimal.Compare ignores scale, so replacing 10.0 with 10.00 raises no events and
            ' marks nothing as changed.
            If Decimal.Compare(Me._brindeConfigValorIni, value) <> 0 Then
                Me.SendPropertyChanging()
                Me._brindeConfigValorIni = value
                Me.SendPropertyChanged("brindeConfigValorIni")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_brindeConfigValorFim", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property brindeConfigValorFim() As Decimal
        Get
            Return Me._brindeConfigValorFim
        End Get
        Set(ByVal value As Decimal)
            If Decimal.Compare(Me._brindeConfigValorFim, value) <> 0 Then
                Me.SendPropertyChanging()
                Me._brindeConfigValorFim = value
                Me.SendPropertyChanged("brindeConfigValorFim")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_brindeConfigItensMax", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property brindeConfigItensMax() As Integer
        Get
            Return Me._brindeConfigItensMax
        End Get
        Set(ByVal value As Integer)
            If Me._brindeConfigItensMax <> value Then
                Me.SendPropertyChanging()
                Me._brindeConfigItensMax = value
                Me.SendPropertyChanged("brindeConfigItensMax")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_brindeConfigParceiro", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property brindeConfigParceiro() As Integer
        Get
            Return Me._brindeConfigParceiro
        End Get
        Set(ByVal value As Integer)
            If Me._brindeConfigParceiro <> value Then
                Me.SendPropertyChanging()
                Me._brindeConfigParceiro = value
                Me.SendPropertyChanged("brindeConfigParceiro")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_brindeConfigDataIni", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property brindeConfigDataIni() As DateTime
        Get
            Return Me._brindeConfigDataIni
        End Get
        Set(ByVal value As DateTime)
            ' DateTime.Compare looks only at ticks and ignores Kind, so the same clock time in
            ' local and UTC kinds counts as unchanged.
            If DateTime.Compare(Me._brindeConfigDataIni, value) <> 0 Then
                Me.SendPropertyChanging()
                Me._brindeConfigDataIni = value
                Me.SendPropertyChanged("brindeConfigDataIni")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_brindeConfigDataFim", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property brindeConfigDataFim() As DateTime
        Get
            Return Me._brindeConfigDataFim
        End Get
        Set(ByVal value As DateTime)
            If DateTime.Compare(Me._brindeConfigDataFim, value) <> 0 Then
                Me.SendPropertyChanging()
                Me._brindeConfigDataFim = value
                Me.SendPropertyChanged("brindeConfigDataFim")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_brindeConfigType", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property brindeConfigType() As Integer
        Get
            Return Me._brindeConfigType
        End Get
        Set(ByVal value As Integer)
            If Me._brindeConfigType <> value Then
                Me.SendPropertyChanging()
                Me._brindeConfigType = value
                Me.SendPropertyChanged("brindeConfigType")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set(ByVal value As Integer)
            If Me._voa_version <> value Then
                Me.SendPropertyChanging()
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Every other column uses UpdateCheck.Never, so conflicting updates are detected only through
    ''' this rowversion. AutoSync.Always makes the DataContext read it back after each insert and
    ''' update.
    ''' </summary>
    <ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property verCol() As Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As Binary)
            ' Object.Equals handles Nothing on either side before it defers to the value's own
            ' Equals.
            If Not Object.Equals(Me._verCol, value) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Parent side of the link: no foreign key lives here, and items belong to this set when their
    ''' brindeConfigID equals this object's brindeConfigID.
    ''' </summary>
    <AssociationAttribute(Name:="Tb_Brindes_Config_Tb_Brindes_Iten", Storage:="_Tb_Brindes_Itens", ThisKey:="brindeConfigID", OtherKey:="brindeConfigID")>
    Public Property Tb_Brindes_Itens() As EntitySet(Of Tb_Brindes_Iten)
        Get
            Return Me._Tb_Brindes_Itens
        End Get
        Set(ByVal value As EntitySet(Of Tb_Brindes_Iten))
            ' Assign replaces the contents of the existing set rather than the set itself, so the
            ' callbacks wired in the constructor keep firing.
            Me._Tb_Brindes_Itens.Assign(value)
        End Set
    End Property

    Protected Overridable Sub SendPropertyChanging()
        If Me.PropertyChangingEvent IsNot Nothing Then
            ' The empty name in the shared args tells listeners the object changed without naming
            ' a property.
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        ' RaiseEvent already does nothing when there are no handlers; this check also avoids
        ' allocating event args in that case.
        If Me.PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Runs when the set adds an item. Assigning the item's reference goes through its setter,
    ''' which copies this brindeConfigID into the item; with brindeConfigID 7, the item's
    ''' brindeConfigID becomes 7.
    ''' </summary>
    Private Sub attach_Tb_Brindes_Itens(ByVal entity As Tb_Brindes_Iten)
        ' Set membership is part of this object's tracked state, so a change to it is announced
        ' like a column change.
        Me.SendPropertyChanging()
        entity.Tb_Brindes_Config = Me
    End Sub

    Private Sub detach_Tb_Brindes_Itens(ByVal entity As Tb_Brindes_Iten)
        ' Through the item's setter, clearing the reference also sets the item's brindeConfigID to
        ' 0.
        Me.SendPropertyChanging()
        entity.Tb_Brindes_Config = Nothing
    End Sub
End Class
