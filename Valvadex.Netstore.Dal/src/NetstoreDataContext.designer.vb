Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Table(Name:="dbo.Tb_Clientes_Agenda")> _
Public Class Tb_Clientes_Agenda
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _agendaID As Integer

    Private _clienteID As Integer

    Private _agendaGrupoID As Integer

    Private _agendaNome As String

    Private _agendaNascDia As Integer

    Private _agendaNascMes As Integer

    Private _agendaNascAno As Integer

    Private _agendaObservacoes As String

    Private _agendaSexo As Char

    Private _agendaDatacad As Date

    Private _voa_version As Integer

    Private _verCol As System.Data.Linq.Binary

    Private _Tb_Clientes_Agenda_Grupo As EntityRef(Of Tb_Clientes_Agenda_Grupo)

    Private _Tb_Cliente As EntityRef(Of Tb_Cliente)

    Public Sub New()
        MyBase.New()
        Me._Tb_Clientes_Agenda_Grupo = Nothing
        Me._Tb_Cliente = Nothing
    End Sub


    <Column(Storage:="_agendaID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaID() As Integer
        Get
            Return Me._agendaID
        End Get
        Set(ByVal value As Integer)
            If ((Me._agendaID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._agendaID = value
                Me.SendPropertyChanged("agendaID")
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
                If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._clienteID = value
                Me.SendPropertyChanged("clienteID")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaGrupoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaGrupoID() As Integer
        Get
            Return Me._agendaGrupoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._agendaGrupoID = value) _
                        = False) Then
                If Me._Tb_Clientes_Agenda_Grupo.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._agendaGrupoID = value
                Me.SendPropertyChanged("agendaGrupoID")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaNome() As String
        Get
            Return Me._agendaNome
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._agendaNome, value) = False) Then
                Me.SendPropertyChanging()
                Me._agendaNome = value
                Me.SendPropertyChanged("agendaNome")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaNascDia", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaNascDia() As Integer
        Get
            Return Me._agendaNascDia
        End Get
        Set(ByVal value As Integer)
            If ((Me._agendaNascDia = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._agendaNascDia = value
                Me.SendPropertyChanged("agendaNascDia")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaNascMes", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaNascMes() As Integer
        Get
            Return Me._agendaNascMes
        End Get
        Set(ByVal value As Integer)
            If ((Me._agendaNascMes = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._agendaNascMes = value
                Me.SendPropertyChanged("agendaNascMes")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaNascAno", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaNascAno() As Integer
        Get
            Return Me._agendaNascAno
        End Get
        Set(ByVal value As Integer)
            If ((Me._agendaNascAno = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._agendaNascAno = value
                Me.SendPropertyChanged("agendaNascAno")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaObservacoes", DbType:="NVarChar(255)", UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaObservacoes() As String
        Get
            Return Me._agendaObservacoes
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._agendaObservacoes, value) = False) Then
                Me.SendPropertyChanging()
                Me._agendaObservacoes = value
                Me.SendPropertyChanged("agendaObservacoes")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaSexo", DbType:="Char(1) NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaSexo() As Char
        Get
            Return Me._agendaSexo
        End Get
        Set(ByVal value As Char)
            If ((Me._agendaSexo = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._agendaSexo = value
                Me.SendPropertyChanged("agendaSexo")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaDatacad", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaDatacad() As Date
        Get
            Return Me._agendaDatacad
        End Get
        Set(ByVal value As Date)
            If ((Me._agendaDatacad = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._agendaDatacad = value
                Me.SendPropertyChanged("agendaDatacad")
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
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            If ((Object.Equals(Me._verCol, value) = False) _
                        = True) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property


    <Association(Name:="Tb_Clientes_Agenda_Grupo_Tb_Clientes_Agenda", Storage:="_Tb_Clientes_Agenda_Grupo", ThisKey:="agendaGrupoID", OtherKey:="agendaGrupoID", IsForeignKey:=True)> _
    Public Property Tb_Clientes_Agenda_Grupo() As Tb_Clientes_Agenda_Grupo
        Get
            Return Me._Tb_Clientes_Agenda_Grupo.Entity
        End Get
        Set(ByVal value As Tb_Clientes_Agenda_Grupo)
            Dim previousValue As Tb_Clientes_Agenda_Grupo = Me._Tb_Clientes_Agenda_Grupo.Entity
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_Clientes_Agenda_Grupo.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Clientes_Agenda_Grupo.Entity = Nothing
                    previousValue.Tb_Clientes_Agendas.Remove(Me)
                End If
                Me._Tb_Clientes_Agenda_Grupo.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Clientes_Agendas.Add(Me)
                    Me._agendaGrupoID = value.agendaGrupoID
                Else
                    Me._agendaGrupoID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Tb_Clientes_Agenda_Grupo")
            End If
        End Set
    End Property


    <Association(Name:="Tb_Cliente_Tb_Clientes_Agenda", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=True, DeleteRule:="CASCADE", DeleteOnNull:=True)> _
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
                    Me._Tb_Cliente.Entity = Nothing
                    previousValue.Tb_Clientes_Agendas.Remove(Me)
                End If
                Me._Tb_Cliente.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Clientes_Agendas.Add(Me)
                    Me._clienteID = value.clienteID
                Else
                    Me._clienteID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Tb_Cliente")
            End If
        End Set
    End Property

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    = True) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    = True) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<Table(Name:="dbo.Tb_Clientes_Agenda_Grupos")>
Public Class Tb_Clientes_Agenda_Grupo
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _agendaGrupoID As Integer

    Private _agendaGrupoNome As String

    Private _agendaGrupoSexo As Char

    Private _agendaGrupoPergunta As String

    Private _agendaGrupoPrep As String

    Private _voa_version As Integer

    Private _verCol As System.Data.Linq.Binary

    Private _Tb_Clientes_Agendas As EntitySet(Of Tb_Clientes_Agenda)

    Public Sub New()
        MyBase.New()
        Me._Tb_Clientes_Agendas = New EntitySet(Of Tb_Clientes_Agenda)(AddressOf Me.attach_Tb_Clientes_Agendas, AddressOf Me.detach_Tb_Clientes_Agendas)
    End Sub


    <Column(Storage:="_agendaGrupoID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaGrupoID() As Integer
        Get
            Return Me._agendaGrupoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._agendaGrupoID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._agendaGrupoID = value
                Me.SendPropertyChanged("agendaGrupoID")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaGrupoNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaGrupoNome() As String
        Get
            Return Me._agendaGrupoNome
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._agendaGrupoNome, value) = False) Then
                Me.SendPropertyChanging()
                Me._agendaGrupoNome = value
                Me.SendPropertyChanged("agendaGrupoNome")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaGrupoSexo", DbType:="Char(1) NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaGrupoSexo() As Char
        Get
            Return Me._agendaGrupoSexo
        End Get
        Set(ByVal value As Char)
            If ((Me._agendaGrupoSexo = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._agendaGrupoSexo = value
                Me.SendPropertyChanged("agendaGrupoSexo")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaGrupoPergunta", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaGrupoPergunta() As String
        Get
            Return Me._agendaGrupoPergunta
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._agendaGrupoPergunta, value) = False) Then
                Me.SendPropertyChanging()
                Me._agendaGrupoPergunta = value
                Me.SendPropertyChanged("agendaGrupoPergunta")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaGrupoPrep", DbType:="NVarChar(20) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaGrupoPrep() As String
        Get
            Return Me._agendaGrupoPrep
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._agendaGrupoPrep, value) = False) Then
                Me.SendPropertyChanging()
                Me._agendaGrupoPrep = value
                Me.SendPropertyChanged("agendaGrupoPrep")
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
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            If ((Object.Equals(Me._verCol, value) = False) _
                        = True) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property


    <Association(Name:="Tb_Clientes_Agenda_Grupo_Tb_Clientes_Agenda", Storage:="_Tb_Clientes_Agendas", ThisKey:="agendaGrupoID", OtherKey:="agendaGrupoID")> _
    Public Property Tb_Clientes_Agendas() As EntitySet(Of Tb_Clientes_Agenda)
        Get
            Return Me._Tb_Clientes_Agendas
        End Get
        Set(ByVal value As EntitySet(Of Tb_Clientes_Agenda))
            Me._Tb_Clientes_Agendas.Assign(value)
        End Set
    End Property

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    = True) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    = True) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    Private Sub attach_Tb_Clientes_Agendas(ByVal entity As Tb_Clientes_Agenda)
        Me.SendPropertyChanging()
        entity.Tb_Clientes_Agenda_Grupo = Me
    End Sub

    Private Sub detach_Tb_Clientes_Agendas(ByVal entity As Tb_Clientes_Agenda)
        Me.SendPropertyChanging()
        entity.Tb_Clientes_Agenda_Grupo = Nothing
    End Sub
End Class


<Table(Name:="dbo.Tb_Clientes_Agenda_Mail_Queue")>
Public Class Tb_Clientes_Agenda_Mail_Queue
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _agendaMailID As Integer

    Private _agendaMailDate As Date

    Private _agendaFromName As String

    Private _agendaFromAddress As String

    Private _agendaToName As String

    Private _agendaToAddress As String

    Private _agendaSubject As String

    Private _agendaBody As String

    Private _voa_version As Integer

    Private _verCol As System.Data.Linq.Binary

    Public Sub New()
        MyBase.New()
    End Sub


    <Column(Storage:="_agendaMailID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaMailID() As Integer
        Get
            Return Me._agendaMailID
        End Get
        Set(ByVal value As Integer)
            If ((Me._agendaMailID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._agendaMailID = value
                Me.SendPropertyChanged("agendaMailID")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaMailDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaMailDate() As Date
        Get
            Return Me._agendaMailDate
        End Get
        Set(ByVal value As Date)
            If ((Me._agendaMailDate = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._agendaMailDate = value
                Me.SendPropertyChanged("agendaMailDate")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaFromName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaFromName() As String
        Get
            Return Me._agendaFromName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._agendaFromName, value) = False) Then
                Me.SendPropertyChanging()
                Me._agendaFromName = value
                Me.SendPropertyChanged("agendaFromName")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaFromAddress", DbType:="VarChar(100) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaFromAddress() As String
        Get
            Return Me._agendaFromAddress
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._agendaFromAddress, value) = False) Then
                Me.SendPropertyChanging()
                Me._agendaFromAddress = value
                Me.SendPropertyChanged("agendaFromAddress")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaToName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaToName() As String
        Get
            Return Me._agendaToName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._agendaToName, value) = False) Then
                Me.SendPropertyChanging()
                Me._agendaToName = value
                Me.SendPropertyChanged("agendaToName")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaToAddress", DbType:="VarChar(100) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaToAddress() As String
        Get
            Return Me._agendaToAddress
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._agendaToAddress, value) = False) Then
                Me.SendPropertyChanging()
                Me._agendaToAddress = value
                Me.SendPropertyChanged("agendaToAddress")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaSubject", DbType:="NVarChar(200) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaSubject() As String
        Get
            Return Me._agendaSubject
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._agendaSubject, value) = False) Then
                Me.SendPropertyChanging()
                Me._agendaSubject = value
                Me.SendPropertyChanged("agendaSubject")
            End If
        End Set
    End Property


    <Column(Storage:="_agendaBody", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property agendaBody() As String
        Get
            Return Me._agendaBody
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._agendaBody, value) = False) Then
                Me.SendPropertyChanging()
                Me._agendaBody = value
                Me.SendPropertyChanged("agendaBody")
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
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            If ((Object.Equals(Me._verCol, value) = False) _
                        = True) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    = True) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    = True) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
