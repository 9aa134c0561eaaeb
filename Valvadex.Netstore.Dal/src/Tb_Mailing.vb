' Maps dbo.Tb_Mailing to a change-notifying LINQ to SQL entity: an identity key, a name, an
' e-mail, a Bit column and two SmallDateTime columns. Its Tb_Newsletters_Send_Logs set collects
' log rows whose newsMailingID equals mailingID. The attach/detach callbacks keep each log's
' Tb_Mailing reference in step with membership in that set. Column setters raise PropertyChanging
' before writing and PropertyChanged after, only when the value differs, and concurrency rests on
' the rowversion verCol.
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.Tb_Mailing")> _
Public Class Tb_Mailing
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


    ''' <summary>
    ''' A single shared args object with an empty name, reused for every PropertyChanging raise, so
    ''' subscribers are not told which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _mailingID As Integer

    Private _mailingNome As String

    Private _mailingEmail As String

    Private _mailingEnviar As Boolean

    Private _mailingDatacad As Date

    Private _mailingDataAlt As Date

    Private _voa_version As Integer

    Private _verCol As Data.Linq.Binary

    Private _Tb_Newsletters_Send_Logs As Data.Linq.EntitySet(Of Tb_Newsletters_Send_Log)

    Public Sub New()
        MyBase.New()
        ' Creates the set once with the attach and detach callbacks. Adding or removing a log
        ' through the set therefore also updates that log's Tb_Mailing reference.
        Me._Tb_Newsletters_Send_Logs = New Data.Linq.EntitySet(Of Tb_Newsletters_Send_Log)(AddressOf Me.attach_Tb_Newsletters_Send_Logs, AddressOf Me.detach_Tb_Newsletters_Send_Logs)
    End Sub

    ''' <summary>
    ''' Identity key, generated by the database and copied back after the insert. Log rows match it
    ''' through newsMailingID.
    ''' </summary>
    <Column(Storage:="_mailingID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailingID() As Integer
        Get
            Return Me._mailingID
        End Get
        Set(ByVal value As Integer)
            If ((Me._mailingID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._mailingID = value
                Me.SendPropertyChanged("mailingID")
            End If
        End Set
    End Property

    <Column(Storage:="_mailingNome", DbType:="NVarChar(100)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailingNome() As String
        Get
            Return Me._mailingNome
        End Get
        Set(ByVal value As String)
            ' Ordinal, case-sensitive comparison: "Ana" to "ana" raises both events, while Nothing
            ' to Nothing raises none. The column is a nullable NVarChar(100).
            If (String.Equals(Me._mailingNome, value) = False) Then
                Me.SendPropertyChanging()
                Me._mailingNome = value
                Me.SendPropertyChanged("mailingNome")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column is NOT NULL, so the e-mail must be non-Nothing by the time the row is saved. The
    ''' comparison is case-sensitive, so a change of letter case counts as a change.
    ''' </summary>
    <Column(Storage:="_mailingEmail", DbType:="VarChar(70) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailingEmail() As String
        Get
            Return Me._mailingEmail
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._mailingEmail, value) = False) Then
                Me.SendPropertyChanging()
                Me._mailingEmail = value
                Me.SendPropertyChanged("mailingEmail")
            End If
        End Set
    End Property

    <Column(Storage:="_mailingEnviar", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailingEnviar() As Boolean
        Get
            Return Me._mailingEnviar
        End Get
        Set(ByVal value As Boolean)
            If ((Me._mailingEnviar = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._mailingEnviar = value
                Me.SendPropertyChanged("mailingEnviar")
            End If
        End Set
    End Property

    <Column(Storage:="_mailingDatacad", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailingDatacad() As Date
        Get
            Return Me._mailingDatacad
        End Get
        Set(ByVal value As Date)
            ' Both date fields start at Date.MinValue, which SmallDateTime cannot hold, so each
            ' must be assigned before saving. Stored values keep only whole minutes.
            If (Date.Compare(Me._mailingDatacad, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._mailingDatacad = value
                Me.SendPropertyChanged("mailingDatacad")
            End If
        End Set
    End Property

    <Column(Storage:="_mailingDataAlt", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailingDataAlt() As Date
        Get
            Return Me._mailingDataAlt
        End Get
        Set(ByVal value As Date)
            If (Date.Compare(Me._mailingDataAlt, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._mailingDataAlt = value
                Me.SendPropertyChanged("mailingDataAlt")
            End If
        End Set
    End Property

    ''' <summary>
    ''' An ordinary Int column. It is not the version column and takes no part in the concurrency
    ''' check.
    ''' </summary>
    <Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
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
    ''' Database-produced rowversion. It is compared on updates and deletes to detect concurrent
    ''' edits and refreshed after every insert and update.
    ''' </summary>
    <Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As Data.Linq.Binary)
            If Object.Equals(Me._verCol, value) = False Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Links logs by newsMailingID. The key lives on the log rows, so this side carries no
    ''' IsForeignKey.
    ''' </summary>
    <Association(Name:="Tb_Mailing_Tb_Newsletters_Send_Log", Storage:="_Tb_Newsletters_Send_Logs", ThisKey:="mailingID", OtherKey:="newsMailingID")> _
    Public Property Tb_Newsletters_Send_Logs() As Data.Linq.EntitySet(Of Tb_Newsletters_Send_Log)
        Get
            Return Me._Tb_Newsletters_Send_Logs
        End Get
        Set(ByVal value As Data.Linq.EntitySet(Of Tb_Newsletters_Send_Log))
            ' Assign loads the given logs into the existing set rather than replacing the field,
            ' so the callbacks wired in the constructor stay attached.
            Me._Tb_Newsletters_Send_Logs.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        ' Called before each write so listeners can still read the old value; it raises nothing
        ' when there are no subscribers.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    Private Sub attach_Tb_Newsletters_Send_Logs(ByVal entity As Tb_Newsletters_Send_Log)
        ' Raises this mailing's PropertyChanging, then hands this mailing to the log's Tb_Mailing
        ' property, so adding to the set also sets the reference from the log side.
        Me.SendPropertyChanging()
        entity.Tb_Mailing = Me
    End Sub

    Private Sub detach_Tb_Newsletters_Send_Logs(ByVal entity As Tb_Newsletters_Send_Log)
        ' Removing a log from the set clears its Tb_Mailing reference, after first announcing the
        ' change on this mailing.
        Me.SendPropertyChanging()
        entity.Tb_Mailing = Nothing
    End Sub
End Class
