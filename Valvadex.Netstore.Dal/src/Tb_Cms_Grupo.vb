Option Explicit On
Option Strict On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name:="dbo.Tb_Cms_Grupos")>  _
Partial Public Class Tb_Cms_Grupo
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' Shared by all instances and every property. The empty name means the changing event never
    ''' says which property is changing, only that one is.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _cmsGrupoID As Integer
    
    Private _cmsGrupoNome As String
    
    Private _cmsGrupoIndice As Integer
    
    Private _cmsGrupoExibir As Boolean
    
    Private _cmsGrupoAcessoRestrito As Boolean
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    Private _Tb_Cms_Paginas As EntitySet(Of Tb_Cms_Pagina)
    
    #Region "Extensibility Method Definitions"
    Partial Private Sub OnLoaded()
    End Sub
    Partial Private Sub OnValidate(action As System.Data.Linq.ChangeAction)
    End Sub
    Partial Private Sub OnCreated()
    End Sub
    #End Region
    
    Public Sub New()
        MyBase.New
        ' Wires the page collection to the attach and detach callbacks before OnCreated runs, so a
        ' partial-class OnCreated can rely on Tb_Cms_Paginas being non-Nothing.
        Me._Tb_Cms_Paginas = New EntitySet(Of Tb_Cms_Pagina)(AddressOf Me.attach_Tb_Cms_Paginas, AddressOf Me.detach_Tb_Cms_Paginas)
        OnCreated
    End Sub
    
    ''' <summary>
    ''' This is the primary key and an identity column. The object holds 0 or whatever was set until
    ''' an insert, after which AutoSync.OnInsert copies back the value the database generated.
    ''' </summary>
    <Column(Storage:="_cmsGrupoID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property cmsGrupoID() As Integer
        Get
            Return Me._cmsGrupoID
        End Get
        Set
            ' Assigning 5 when the field already holds 5 raises no events, so a no-op assignment
            ' is never reported as a change.
            If (Not (Me._cmsGrupoID = value)) Then
                Me.SendPropertyChanging
                Me._cmsGrupoID = value
                Me.SendPropertyChanged("cmsGrupoID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_cmsGrupoNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property cmsGrupoNome() As String
        Get
            Return Me._cmsGrupoNome
        End Get
        Set
            ' The comparison is ordinal and case-sensitive, and Nothing equals only Nothing.
            ' Setting "Menu" over "menu" counts as a change, and setting Nothing over "" counts as
            ' one too.
            If (String.Equals(Me._cmsGrupoNome, value) = false) Then
                Me.SendPropertyChanging
                Me._cmsGrupoNome = value
                Me.SendPropertyChanged("cmsGrupoNome")
            End If
        End Set
    End Property
    
    <Column(Storage:="_cmsGrupoIndice", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property cmsGrupoIndice() As Integer
        Get
            Return Me._cmsGrupoIndice
        End Get
        Set
            If (Not (Me._cmsGrupoIndice = value)) Then
                Me.SendPropertyChanging
                Me._cmsGrupoIndice = value
                Me.SendPropertyChanged("cmsGrupoIndice")
            End If
        End Set
    End Property
    
    <Column(Storage:="_cmsGrupoExibir", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property cmsGrupoExibir() As Boolean
        Get
            Return Me._cmsGrupoExibir
        End Get
        Set
            ' The Bit NOT NULL column maps to a non-nullable Boolean, so only a flip between True
            ' and False raises the events.
            If (Not (Me._cmsGrupoExibir = value)) Then
                Me.SendPropertyChanging
                Me._cmsGrupoExibir = value
                Me.SendPropertyChanged("cmsGrupoExibir")
            End If
        End Set
    End Property
    
    <Column(Storage:="_cmsGrupoAcessoRestrito", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property cmsGrupoAcessoRestrito() As Boolean
        Get
            Return Me._cmsGrupoAcessoRestrito
        End Get
        Set
            If (Not (Me._cmsGrupoAcessoRestrito = value)) Then
                Me.SendPropertyChanging
                Me._cmsGrupoAcessoRestrito = value
                Me.SendPropertyChanged("cmsGrupoAcessoRestrito")
            End If
        End Set
    End Property
    
    <Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set
            If (Not (Me._voa_version = value)) Then
                Me.SendPropertyChanging
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This rowversion is the only IsVersion column, and every column uses UpdateCheck.Never.
    ''' Updates and deletes therefore fail with a conflict only when this stored value no longer
    ''' matches the database's, and AutoSync.Always refreshes it after every insert and update.
    ''' </summary>
    <Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set
            ' Object.Equals accepts Nothing on either side without throwing, so clearing the value
            ' or setting it for the first time still goes through the guard.
            If (Not (Object.Equals(Me._verCol, value))) Then
                Me.SendPropertyChanging
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property
    
    <Association(Name:="Tb_Cms_Grupo_Tb_Cms_Pagina", Storage:="_Tb_Cms_Paginas", ThisKey:="cmsGrupoID", OtherKey:="cmsGrupoID")>  _
    Public Property Tb_Cms_Paginas() As EntitySet(Of Tb_Cms_Pagina)
        Get
            Return Me._Tb_Cms_Paginas
        End Get
        Set
            ' Assign makes this set's items match value, so each page leaving the set goes through
            ' detach_Tb_Cms_Paginas and each page joining goes through attach_Tb_Cms_Paginas.
            Me._Tb_Cms_Paginas.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the backing delegate Visual Basic creates for the
        ' PropertyChanging event, and it is Nothing while no handler is subscribed.
        If ((Me.PropertyChangingEvent Is Nothing) = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(propertyName As String)
        If ((Me.PropertyChangedEvent Is Nothing) = false) Then
            ' Unlike the changing event, each call builds new arguments carrying the property
            ' name, so listeners learn exactly which property changed.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_Tb_Cms_Paginas(entity As Tb_Cms_Pagina)
        ' The group announces a change on itself first, then the page's reference is pointed at
        ' this group, linking both ends.
        Me.SendPropertyChanging
        entity.Tb_Cms_Grupo = Me
    End Sub
    
    Private Sub detach_Tb_Cms_Paginas(entity As Tb_Cms_Pagina)
        ' Clears the page's reference to this group when the page leaves the set, again after
        ' announcing a change on the group.
        Me.SendPropertyChanging
        entity.Tb_Cms_Grupo = Nothing
    End Sub
End Class
