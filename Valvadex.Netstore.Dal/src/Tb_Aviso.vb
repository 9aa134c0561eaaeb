' Maps one row of dbo.Tb_Avisos for LINQ to SQL: a text, five Boolean display flags and an integer
' position, with no associations to other tables. Every setter follows the same order: compare
' with the stored value, and only on a difference raise PropertyChanging, write the field, then
' raise PropertyChanged. This lets a listening DataContext capture the original state before the
' write. The identity key and the rowversion come from the database. Every other column is written
' by the client and excluded from update checks, so concurrency rests on verCol alone.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Avisos")> _
Public Class Tb_Aviso
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    ''' <summary>
    ''' A single shared instance with an empty name is reused for every PropertyChanging raise, so
    ''' listeners learn only that something is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _avisoID As Int32

    Private _avisoTexto As String

    Private _avisoExibirCarrinho As Boolean

    Private _avisoExibirPagto As Boolean

    Private _avisoExibirEntrega As Boolean

    Private _avisoExibirEmail As Boolean

    Private _avisoExibirVitrine As Boolean

    Private _AvisoExibirPosicao As Int32

    Private _voa_version As Int32

    Private _verCol As System.Data.Linq.Binary

    ''' <summary>
    ''' Nothing to set up: with no association fields there is no EntitySet or EntityRef to wire,
    ''' and every field keeps its type default until assigned or loaded.
    ''' </summary>
    Public Sub New()

    End Sub

    ''' <summary>
    ''' Identity key generated by the database; AutoSync.OnInsert copies it back after insert, so a
    ''' new object reads 0 until then.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisoID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisoID() As Integer
        Get
            Return Me._avisoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._avisoID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._avisoID = value
                Me.SendPropertyChanged("avisoID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisoTexto", DbType:="NVarChar(3000) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisoTexto() As String
        Get
            Return Me._avisoTexto
        End Get
        Set(ByVal value As String)
            ' Ordinal, case-sensitive comparison: changing only letter case raises both events,
            ' and Nothing over Nothing raises none. NVarChar(3000) caps the stored length, and
            ' nothing here checks it.
            If (String.Equals(Me._avisoTexto, value) = False) Then
                Me.SendPropertyChanging()
                Me._avisoTexto = value
                Me.SendPropertyChanged("avisoTexto")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisoExibirCarrinho", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisoExibirCarrinho() As Boolean
        Get
            Return Me._avisoExibirCarrinho
        End Get
        Set(ByVal value As Boolean)
            ' The Boolean setters all skip their events when the flag already holds the assigned
            ' value, so setting True twice notifies once.
            If ((Me._avisoExibirCarrinho = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._avisoExibirCarrinho = value
                Me.SendPropertyChanged("avisoExibirCarrinho")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisoExibirPagto", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisoExibirPagto() As Boolean
        Get
            Return Me._avisoExibirPagto
        End Get
        Set(ByVal value As Boolean)
            If ((Me._avisoExibirPagto = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._avisoExibirPagto = value
                Me.SendPropertyChanged("avisoExibirPagto")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisoExibirEntrega", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisoExibirEntrega() As Boolean
        Get
            Return Me._avisoExibirEntrega
        End Get
        Set(ByVal value As Boolean)
            If ((Me._avisoExibirEntrega = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._avisoExibirEntrega = value
                Me.SendPropertyChanged("avisoExibirEntrega")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisoExibirEmail", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisoExibirEmail() As Boolean
        Get
            Return Me._avisoExibirEmail
        End Get
        Set(ByVal value As Boolean)
            If ((Me._avisoExibirEmail = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._avisoExibirEmail = value
                Me.SendPropertyChanged("avisoExibirEmail")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisoExibirVitrine", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisoExibirVitrine() As Boolean
        Get
            Return Me._avisoExibirVitrine
        End Get
        Set(ByVal value As Boolean)
            If ((Me._avisoExibirVitrine = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._avisoExibirVitrine = value
                Me.SendPropertyChanged("avisoExibirVitrine")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_AvisoExibirPosicao", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property AvisoExibirPosicao() As Integer
        Get
            Return Me._AvisoExibirPosicao
        End Get
        Set(ByVal value As Integer)
            ' Any Int32 is accepted here; no range or uniqueness of the position is enforced by
            ' this class.
            If ((Me._AvisoExibirPosicao = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._AvisoExibirPosicao = value
                Me.SendPropertyChanged("AvisoExibirPosicao")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set(ByVal value As Integer)
            ' Ordinary client-written Int column: not generated by the database and, with
            ' UpdateCheck.Never, not compared on update.
            If ((Me._voa_version = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Rowversion marked IsVersion: as every other column has UpdateCheck.Never, LINQ to SQL
    ''' compares only this value when updating or deleting, and AutoSync.Always reloads it after
    ''' each insert and update.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsVersion:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            ' Binary equality compares contents, so an equal byte copy raises no events.
            If (Object.Equals(Me._verCol, value) = False) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        ' Reading the event's backing field skips raising when there are no subscribers.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        ' A new args object carries the property name, unlike the shared empty args used for
        ' PropertyChanging.
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
