' Maps one row of dbo.Tb_Busca_Controle to a LINQ to SQL entity with no associations. Each setter
' raises PropertyChanging, writes the field, then raises PropertyChanged, and only when the value
' really differs, so a tracking DataContext sees a change only when one happens. Conflict
' detection relies solely on the rowversion column, because every column is marked
' UpdateCheck.Never.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<TableAttribute(Name:="dbo.Tb_Busca_Controle")>
Public Class Tb_Busca_Controle
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    ''' <summary>
    ''' An identity key generated by the database and read back on insert, so it is 0 on an unsaved
    ''' object.
    ''' </summary>
    Private _buscaID As Integer
    ''' <summary>
    ''' A plain integer column with no association in this class, so setting it loads nothing and
    ''' checks no other row.
    ''' </summary>
    Private _clienteID As Integer
    ''' <summary>
    ''' The only column that may be NULL, so Nothing is a valid value; the column holds at most 50
    ''' characters.
    ''' </summary>
    Private _buscaFrase As String
    Private _buscaEncontrados As Integer
    ''' <summary>
    ''' SmallDateTime keeps only whole minutes, so seconds set here are lost when saved.
    ''' </summary>
    Private _buscaData As DateTime
    ''' <summary>
    ''' An ordinary column that this class neither increments nor uses for concurrency.
    ''' </summary>
    Private _voa_version As Integer
    Private _verCol As Binary

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' One shared args object with an empty name is reused for every PropertyChanging raise.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        ' Nothing to initialise beyond defaults, because this entity holds no EntityRef or
        ' EntitySet.
        MyBase.New
    End Sub

    <ColumnAttribute(Storage:="_buscaID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property buscaID() As Integer
        Get
            Return Me._buscaID
        End Get
        Set(ByVal value As Integer)
            If Me._buscaID <> value Then
                ' Announced before the write so a tracking DataContext can save the old value
                ' first.
                Me.SendPropertyChanging()
                Me._buscaID = value
                Me.SendPropertyChanged("buscaID")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_clienteID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property clienteID() As Integer
        Get
            Return Me._clienteID
        End Get
        Set(ByVal value As Integer)
            If Me._clienteID <> value Then
                Me.SendPropertyChanging()
                Me._clienteID = value
                Me.SendPropertyChanged("clienteID")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_buscaFrase", DbType:="NVarChar(50)", UpdateCheck:=UpdateCheck.Never)>
    Public Property buscaFrase() As String
        Get
            Return Me._buscaFrase
        End Get
        Set(ByVal value As String)
            ' Shared String.Equals handles Nothing and compares ordinally, so a change of case
            ' alone still raises the events.
            If Not String.Equals(Me._buscaFrase, value) Then
                Me.SendPropertyChanging()
                Me._buscaFrase = value
                Me.SendPropertyChanged("buscaFrase")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_buscaEncontrados", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property buscaEncontrados() As Integer
        Get
            Return Me._buscaEncontrados
        End Get
        Set(ByVal value As Integer)
            If Me._buscaEncontrados <> value Then
                Me.SendPropertyChanging()
                Me._buscaEncontrados = value
                Me.SendPropertyChanged("buscaEncontrados")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_buscaData", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property buscaData() As DateTime
        Get
            Return Me._buscaData
        End Get
        Set(ByVal value As DateTime)
            ' DateTime.Compare compares ticks only, so values that differ only in Kind are treated
            ' as equal.
            If DateTime.Compare(Me._buscaData, value) <> 0 Then
                Me.SendPropertyChanging()
                Me._buscaData = value
                Me.SendPropertyChanged("buscaData")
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
    ''' AutoSync.Always refreshes this value after every insert and update. IsVersion makes it the
    ''' value checked against the database when an update is submitted.
    ''' </summary>
    <ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property verCol() As Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As Binary)
            If Not Object.Equals(Me._verCol, value) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    Protected Overridable Sub SendPropertyChanging()
        If Me.PropertyChangingEvent IsNot Nothing Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        ' The null check avoids creating event args when no one listens.
        If Me.PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
