' Maps the dbo.Tb_Mailer_Niver and dbo.Tb_Mailer_Niver_Config tables to change-notifying LINQ to
' SQL entity classes. Each Tb_Mailer_Niver row points to one Tb_Mailer_Niver_Config and one
' Tb_Cliente through integer keys, and each key is mirrored by an EntityRef association. Each
' config holds an EntitySet of its mailer rows. The child's association setters and the config's
' attach/detach callbacks call each other, so changing either side updates the other, and equality
' guards stop the recursion. Column setters raise PropertyChanging before writing and
' PropertyChanged after, and only when the value differs; concurrency rests on the rowversion
' verCol column.
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.Tb_Mailer_Niver")> _
Public Class Tb_Mailer_Niver
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


    ''' <summary>
    ''' A single shared args object with an empty property name is reused for every PropertyChanging
    ''' raise. Subscribers therefore learn that the entity is about to change but not which
    ''' property; PropertyChanged gets a fresh args object that names the property.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _mailerNiverID As Integer

    Private _mailNivCfgID As Integer

    Private _clienteID As Integer

    Private _mailerNiverCupom As String

    Private _mailerNiverMes As Integer

    Private _mailerNiverAno As Integer

    Private _mailerNiverEnviado As Boolean

    Private _mailerNiverEnviadoData As Date

    Private _mailerNiverLido As Boolean

    Private _voa_version As Integer

    Private _verCol As Data.Linq.Binary

    ''' <summary>
    ''' The loaded or assigned config entity. Its HasLoadedOrAssignedValue flag decides whether
    ''' mailNivCfgID may still be set directly.
    ''' </summary>
    Private _Tb_Mailer_Niver_Config As Data.Linq.EntityRef(Of Tb_Mailer_Niver_Config)

    ''' <summary>
    ''' The loaded or assigned client entity. Its HasLoadedOrAssignedValue flag locks or unlocks the
    ''' clienteID setter in the same way.
    ''' </summary>
    Private _Tb_Cliente As Data.Linq.EntityRef(Of Tb_Cliente)

    Public Sub New()
        MyBase.New()
        ' EntityRef is a structure, so casting Nothing yields its default: no entity and
        ' HasLoadedOrAssignedValue False. That leaves both scalar key setters unlocked until an
        ' association is loaded or assigned.
        Me._Tb_Mailer_Niver_Config = CType(Nothing, Data.Linq.EntityRef(Of Tb_Mailer_Niver_Config))
        Me._Tb_Cliente = CType(Nothing, Data.Linq.EntityRef(Of Tb_Cliente))
    End Sub

    ''' <summary>
    ''' Identity primary key. The database generates it, and AutoSync.OnInsert copies the generated
    ''' value back into the field after the insert.
    ''' </summary>
    <Column(Storage:="_mailerNiverID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailerNiverID() As Integer
        Get
            Return Me._mailerNiverID
        End Get
        Set(ByVal value As Integer)
            If ((Me._mailerNiverID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._mailerNiverID = value
                Me.SendPropertyChanged("mailerNiverID")
            End If
        End Set
    End Property

    <Column(Storage:="_mailNivCfgID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailNivCfgID() As Integer
        Get
            Return Me._mailNivCfgID
        End Get
        Set(ByVal value As Integer)
            If ((Me._mailNivCfgID = value) _
                        = False) Then
                ' Once the config association is loaded or assigned, the id may only change
                ' through Tb_Mailer_Niver_Config, because writing it here would leave key and
                ' entity disagreeing. While the ref is unassigned the id can be set freely, e.g.
                ' to 7 to point at the config whose key is 7.
                If Me._Tb_Mailer_Niver_Config.HasLoadedOrAssignedValue Then
                    Throw New Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._mailNivCfgID = value
                Me.SendPropertyChanged("mailNivCfgID")
            End If
        End Set
    End Property

    <Column(Storage:="_clienteID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property clienteID() As Integer
        Get
            Return Me._clienteID
        End Get
        Set(ByVal value As Integer)
            If ((Me._clienteID = value) _
                        = False) Then
                ' Same lock as mailNivCfgID: after Tb_Cliente is loaded or assigned, the key
                ' changes only through that association.
                If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
                    Throw New Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging()
                Me._clienteID = value
                Me.SendPropertyChanged("clienteID")
            End If
        End Set
    End Property

    <Column(Storage:="_mailerNiverCupom", DbType:="VarChar(30)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailerNiverCupom() As String
        Get
            Return Me._mailerNiverCupom
        End Get
        Set(ByVal value As String)
            ' String.Equals is ordinal and case-sensitive, so changing "ABC" to "abc" counts as a
            ' change, while Nothing to Nothing does not. The column is a nullable VarChar(30).
            If (String.Equals(Me._mailerNiverCupom, value) = False) Then
                Me.SendPropertyChanging()
                Me._mailerNiverCupom = value
                Me.SendPropertyChanged("mailerNiverCupom")
            End If
        End Set
    End Property

    <Column(Storage:="_mailerNiverMes", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailerNiverMes() As Integer
        Get
            Return Me._mailerNiverMes
        End Get
        Set(ByVal value As Integer)
            If ((Me._mailerNiverMes = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._mailerNiverMes = value
                Me.SendPropertyChanged("mailerNiverMes")
            End If
        End Set
    End Property

    <Column(Storage:="_mailerNiverAno", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailerNiverAno() As Integer
        Get
            Return Me._mailerNiverAno
        End Get
        Set(ByVal value As Integer)
            If ((Me._mailerNiverAno = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._mailerNiverAno = value
                Me.SendPropertyChanged("mailerNiverAno")
            End If
        End Set
    End Property

    <Column(Storage:="_mailerNiverEnviado", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailerNiverEnviado() As Boolean
        Get
            Return Me._mailerNiverEnviado
        End Get
        Set(ByVal value As Boolean)
            If ((Me._mailerNiverEnviado = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._mailerNiverEnviado = value
                Me.SendPropertyChanged("mailerNiverEnviado")
            End If
        End Set
    End Property

    <Column(Storage:="_mailerNiverEnviadoData", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailerNiverEnviadoData() As Date
        Get
            Return Me._mailerNiverEnviadoData
        End Get
        Set(ByVal value As Date)
            ' The field starts at Date.MinValue, which lies outside SmallDateTime's range, so a
            ' real date must be assigned before the row is saved. SmallDateTime stores to the
            ' minute, so the seconds set here can differ from what is read back.
            If (Date.Compare(Me._mailerNiverEnviadoData, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._mailerNiverEnviadoData = value
                Me.SendPropertyChanged("mailerNiverEnviadoData")
            End If
        End Set
    End Property

    <Column(Storage:="_mailerNiverLido", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailerNiverLido() As Boolean
        Get
            Return Me._mailerNiverLido
        End Get
        Set(ByVal value As Boolean)
            If ((Me._mailerNiverLido = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._mailerNiverLido = value
                Me.SendPropertyChanged("mailerNiverLido")
            End If
        End Set
    End Property

    ''' <summary>
    ''' An ordinary Int column. It is not marked IsVersion and uses UpdateCheck.Never, so it plays
    ''' no part in the concurrency check.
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
    ''' The row's rowversion, produced by the database. IsVersion makes LINQ to SQL compare it on
    ''' updates and deletes to detect concurrent edits, and AutoSync.Always reloads it after each
    ''' insert and update.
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
    ''' DeleteOnNull means that setting this association to Nothing marks the row for deletion on
    ''' SubmitChanges instead of leaving it without a config. DeleteRule only describes the
    ''' database-side cascade.
    ''' </summary>
    <Association(Name:="Tb_Mailer_Niver_Config_Tb_Mailer_Niver", Storage:="_Tb_Mailer_Niver_Config", ThisKey:="mailNivCfgID", OtherKey:="mailNivCfgID", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")> _
    Public Property Tb_Mailer_Niver_Config() As Tb_Mailer_Niver_Config
        Get
            Return Me._Tb_Mailer_Niver_Config.Entity
        End Get
        Set(ByVal value As Tb_Mailer_Niver_Config)
            Dim previousValue As Tb_Mailer_Niver_Config = Me._Tb_Mailer_Niver_Config.Entity
            ' Runs when the entity differs, or when the ref has never been loaded or assigned. The
            ' second case lets an explicit Nothing on a fresh row mark the ref as assigned and
            ' reset the key, e.g. mailNivCfgID 5 becomes 0.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_Mailer_Niver_Config.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    ' The ref must be cleared before leaving the old config's set. Remove triggers
                    ' that config's detach callback, which sets this property to Nothing again;
                    ' because the ref already holds an assigned Nothing, the guard above turns
                    ' that call into a no-op.
                    Me._Tb_Mailer_Niver_Config.Entity = Nothing
                    previousValue.Tb_Mailer_Nivers.Remove(Me)
                End If
                ' The ref is updated before Add for the same reason. Add's attach callback assigns
                ' this config back to this property, which now matches and is skipped.
                Me._Tb_Mailer_Niver_Config.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Mailer_Nivers.Add(Me)
                    ' The key field is written directly, bypassing the mailNivCfgID setter and its
                    ' lock. No mailNivCfgID event is raised; only Tb_Mailer_Niver_Config is
                    ' reported.
                    Me._mailNivCfgID = value.mailNivCfgID
                Else
                    Me._mailNivCfgID = 0
                End If
                Me.SendPropertyChanged("Tb_Mailer_Niver_Config")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same pattern as the config association, keyed on clienteID. DeleteOnNull again marks the row
    ''' for deletion when Tb_Cliente is set to Nothing.
    ''' </summary>
    <Association(Name:="Tb_Cliente_Tb_Mailer_Niver", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")> _
    Public Property Tb_Cliente() As Tb_Cliente
        Get
            Return Me._Tb_Cliente.Entity
        End Get
        Set(ByVal value As Tb_Cliente)
            Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    ' The ref is cleared before leaving the old client's collection, so a call
                    ' back into this setter from that collection finds an assigned Nothing and
                    ' stops at the guard.
                    Me._Tb_Cliente.Entity = Nothing
                    previousValue.Tb_Mailer_Nivers.Remove(Me)
                End If
                Me._Tb_Cliente.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Mailer_Nivers.Add(Me)
                    ' Copies the client's key directly into the field; with no client the key
                    ' falls back to 0 below.
                    Me._clienteID = value.clienteID
                Else
                    Me._clienteID = 0
                End If
                Me.SendPropertyChanged("Tb_Cliente")
            End If
        End Set
    End Property

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Called by every setter before its field is overwritten, so a listener can still read the old
    ''' value. It only raises when there are subscribers.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Called after the field is written, passing the changed property's name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

''' <summary>
''' The configuration row that owns many Tb_Mailer_Niver rows through mailNivCfgID. The foreign key
''' lives on those rows, not here.
''' </summary>
<Table(Name:="dbo.Tb_Mailer_Niver_Config")> _
Public Class Tb_Mailer_Niver_Config
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged


    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _mailNivCfgID As Integer

    Private _mailNivCfgSubject As String

    Private _mailNivCfgHtmlBody As String

    Private _mailNivCfgMes As Integer

    Private _mailNivCfgReleaseDate As Date

    Private _mailNivCfgCupomTipoValor As Integer

    Private _mailNivCfgCupomValor As Decimal

    Private _mailNivCfgCupomMinCompra As Decimal

    Private _mailNivCfgCupomValidade As Date

    Private _voa_version As Integer

    Private _verCol As Data.Linq.Binary

    Private _Tb_Mailer_Nivers As Data.Linq.EntitySet(Of Tb_Mailer_Niver)

    Public Sub New()
        MyBase.New()
        ' The EntitySet is created once, wired to the attach and detach callbacks. Adding a mailer
        ' row to the set runs attach_Tb_Mailer_Nivers, and removing one runs detach, which is how
        ' the child's reference and key follow the collection.
        Me._Tb_Mailer_Nivers = New Data.Linq.EntitySet(Of Tb_Mailer_Niver)(AddressOf Me.attach_Tb_Mailer_Nivers, AddressOf Me.detach_Tb_Mailer_Nivers)
    End Sub

    ''' <summary>
    ''' Identity key, generated by the database and read back after the insert. Child rows copy it
    ''' into their own mailNivCfgID through the association setter.
    ''' </summary>
    <Column(Storage:="_mailNivCfgID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailNivCfgID() As Integer
        Get
            Return Me._mailNivCfgID
        End Get
        Set(ByVal value As Integer)
            If ((Me._mailNivCfgID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._mailNivCfgID = value
                Me.SendPropertyChanged("mailNivCfgID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column is NOT NULL and CanBeNull is False, so the subject must be non-Nothing by the
    ''' time the row is saved. The same applies to mailNivCfgHtmlBody below.
    ''' </summary>
    <Column(Storage:="_mailNivCfgSubject", DbType:="NVarChar(150) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailNivCfgSubject() As String
        Get
            Return Me._mailNivCfgSubject
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._mailNivCfgSubject, value) = False) Then
                Me.SendPropertyChanging()
                Me._mailNivCfgSubject = value
                Me.SendPropertyChanged("mailNivCfgSubject")
            End If
        End Set
    End Property

    <Column(Storage:="_mailNivCfgHtmlBody", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailNivCfgHtmlBody() As String
        Get
            Return Me._mailNivCfgHtmlBody
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._mailNivCfgHtmlBody, value) = False) Then
                Me.SendPropertyChanging()
                Me._mailNivCfgHtmlBody = value
                Me.SendPropertyChanged("mailNivCfgHtmlBody")
            End If
        End Set
    End Property

    <Column(Storage:="_mailNivCfgMes", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailNivCfgMes() As Integer
        Get
            Return Me._mailNivCfgMes
        End Get
        Set(ByVal value As Integer)
            If ((Me._mailNivCfgMes = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._mailNivCfgMes = value
                Me.SendPropertyChanged("mailNivCfgMes")
            End If
        End Set
    End Property

    <Column(Storage:="_mailNivCfgReleaseDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailNivCfgReleaseDate() As Date
        Get
            Return Me._mailNivCfgReleaseDate
        End Get
        Set(ByVal value As Date)
            If (Date.Compare(Me._mailNivCfgReleaseDate, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._mailNivCfgReleaseDate = value
                Me.SendPropertyChanged("mailNivCfgReleaseDate")
            End If
        End Set
    End Property

    <Column(Storage:="_mailNivCfgCupomTipoValor", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailNivCfgCupomTipoValor() As Integer
        Get
            Return Me._mailNivCfgCupomTipoValor
        End Get
        Set(ByVal value As Integer)
            If ((Me._mailNivCfgCupomTipoValor = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._mailNivCfgCupomTipoValor = value
                Me.SendPropertyChanged("mailNivCfgCupomTipoValor")
            End If
        End Set
    End Property

    <Column(Storage:="_mailNivCfgCupomValor", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailNivCfgCupomValor() As Decimal
        Get
            Return Me._mailNivCfgCupomValor
        End Get
        Set(ByVal value As Decimal)
            ' Decimal.Compare compares by value, so changing 10.0 to 10.00 raises no events. The
            ' Money column keeps four decimal places.
            If (Decimal.Compare(Me._mailNivCfgCupomValor, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._mailNivCfgCupomValor = value
                Me.SendPropertyChanged("mailNivCfgCupomValor")
            End If
        End Set
    End Property

    <Column(Storage:="_mailNivCfgCupomMinCompra", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailNivCfgCupomMinCompra() As Decimal
        Get
            Return Me._mailNivCfgCupomMinCompra
        End Get
        Set(ByVal value As Decimal)
            If (Decimal.Compare(Me._mailNivCfgCupomMinCompra, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._mailNivCfgCupomMinCompra = value
                Me.SendPropertyChanged("mailNivCfgCupomMinCompra")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Like the release date, this SmallDateTime field starts at Date.MinValue and needs a real
    ''' value before saving.
    ''' </summary>
    <Column(Storage:="_mailNivCfgCupomValidade", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property mailNivCfgCupomValidade() As Date
        Get
            Return Me._mailNivCfgCupomValidade
        End Get
        Set(ByVal value As Date)
            If (Date.Compare(Me._mailNivCfgCupomValidade, value) <> 0) Then
                Me.SendPropertyChanging()
                Me._mailNivCfgCupomValidade = value
                Me.SendPropertyChanged("mailNivCfgCupomValidade")
            End If
        End Set
    End Property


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
    ''' The reverse side of the association declared on Tb_Mailer_Niver. It carries no IsForeignKey,
    ''' because the key column belongs to the mailer rows.
    ''' </summary>
    <Association(Name:="Tb_Mailer_Niver_Config_Tb_Mailer_Niver", Storage:="_Tb_Mailer_Nivers", ThisKey:="mailNivCfgID", OtherKey:="mailNivCfgID")> _
    Public Property Tb_Mailer_Nivers() As Data.Linq.EntitySet(Of Tb_Mailer_Niver)
        Get
            Return Me._Tb_Mailer_Nivers
        End Get
        Set(ByVal value As Data.Linq.EntitySet(Of Tb_Mailer_Niver))
            ' Assign loads the given rows into the existing set instead of replacing the field, so
            ' the set wired with the constructor's callbacks stays in place.
            Me._Tb_Mailer_Nivers.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    Private Sub attach_Tb_Mailer_Nivers(ByVal entity As Tb_Mailer_Niver)
        ' Raises this config's PropertyChanging first, then points the child at this config. The
        ' child's setter drops it from any previous config and copies this config's mailNivCfgID
        ' into its key.
        Me.SendPropertyChanging()
        entity.Tb_Mailer_Niver_Config = Me
    End Sub

    Private Sub detach_Tb_Mailer_Nivers(ByVal entity As Tb_Mailer_Niver)
        Me.SendPropertyChanging()
        ' Clearing the child's reference resets its key to 0. Because of DeleteOnNull on that
        ' association, the removed row is deleted on SubmitChanges.
        entity.Tb_Mailer_Niver_Config = Nothing
    End Sub
End Class
