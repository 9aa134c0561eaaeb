' Maps one row of dbo.Tb_Anuncios_Midia for LINQ to SQL and exposes the Tb_Cliente rows whose
' clienteAnuncioID points at its anuncioID. Each column setter acts only when the value changes:
' it raises PropertyChanging, writes the field, then raises PropertyChanged. A listening
' DataContext can therefore capture the old state before the write. The Tb_Clientes set calls
' attach_Tb_Clientes and detach_Tb_Clientes as items are added and removed, which keeps each
' client's back-reference in step with the collection.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Anuncios_Midia")> _
Public Class Tb_Anuncios_Midia
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    ''' <summary>
    ''' One shared instance with an empty property name serves every PropertyChanging raised by any
    ''' object of this class, so listeners learn only that a change is coming, not which property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _anuncioID As Int32

    Private _anuncioNome As String

    Private _anuncioExibir As Boolean

    Private _voa_version As Int32

    Private _verCol As System.Data.Linq.Binary

    Private _Tb_Clientes As EntitySet(Of Tb_Cliente)

    Public Sub New()
        ' The set is built with callbacks bound to this instance, so the link upkeep works only
        ' while this field keeps that same set; the Tb_Clientes setter preserves this by never
        ' replacing it.
        Me._Tb_Clientes = New EntitySet(Of Tb_Cliente)(New Action(Of Tb_Cliente)(AddressOf Me.attach_Tb_Clientes), New Action(Of Tb_Cliente)(AddressOf Me.detach_Tb_Clientes))
    End Sub

    ''' <summary>
    ''' Identity key: the database assigns it, and AutoSync.OnInsert copies the generated value into
    ''' _anuncioID after insert, so a new object holds 0 until then.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_anuncioID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property anuncioID() As Integer
        Get
            Return Me._anuncioID
        End Get
        Set(ByVal value As Integer)
            If ((Me._anuncioID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._anuncioID = value
                Me.SendPropertyChanged("anuncioID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_anuncioNome", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property anuncioNome() As String
        Get
            Return Me._anuncioNome
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._anuncioNome, value) = False) Then
                Me.SendPropertyChanging()
                Me._anuncioNome = value
                Me.SendPropertyChanged("anuncioNome")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_anuncioExibir", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property anuncioExibir() As Boolean
        Get
            Return Me._anuncioExibir
        End Get
        Set(ByVal value As Boolean)
            If ((Me._anuncioExibir = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._anuncioExibir = value
                Me.SendPropertyChanged("anuncioExibir")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set(ByVal value As Integer)
            If ((Me._voa_version = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Rowversion marked IsVersion: with every other column on UpdateCheck.Never, it is the only
    ''' value compared when updating or deleting, and AutoSync.Always reloads it after each insert
    ''' and update. Binary equality compares contents, so an equal byte copy raises no events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsVersion:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            If (Object.Equals(Me._verCol, value) = False) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Anuncios_Midia_Tb_Cliente", Storage:="_Tb_Clientes", ThisKey:="anuncioID", OtherKey:="clienteAnuncioID")> _
    Public Property Tb_Clientes() As EntitySet(Of Tb_Cliente)
        Get
            Return Me._Tb_Clientes
        End Get
        Set(ByVal value As EntitySet(Of Tb_Cliente))
            ' Assign replaces the contents of the existing set rather than the instance, so the
            ' callbacks wired in the constructor still fire for items moved in and out.
            Me._Tb_Clientes.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Runs when a client enters Tb_Clientes: it signals a pending change on this object, then
    ''' points the client's Tb_Anuncios_Midia at this instance so both sides of the link agree.
    ''' </summary>
    Private Sub attach_Tb_Clientes(ByVal entity As Tb_Cliente)
        Me.SendPropertyChanging()
        entity.Tb_Anuncios_Midia = Me
    End Sub

    ''' <summary>
    ''' Removal counterpart of attach_Tb_Clientes: the client's reference is cleared to Nothing.
    ''' </summary>
    Private Sub detach_Tb_Clientes(ByVal entity As Tb_Cliente)
        Me.SendPropertyChanging()
        entity.Tb_Anuncios_Midia = Nothing
    End Sub
End Class
