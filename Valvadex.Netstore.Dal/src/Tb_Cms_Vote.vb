' Maps one row of dbo.Tb_Cms_Votes for LINQ to SQL. Each row is a vote with an integer value and a
' creation time, tied to a Tb_Cms_Pagina row by cmsID and to a Tb_Cliente row by clienteID. Column
' setters ignore unchanged values and otherwise raise PropertyChanging before the store and
' PropertyChanged after it, so a DataContext can track edits. The Tb_Cms_Pagina and Tb_Cliente
' setters move the vote between parents' Tb_Cms_Votes collections and copy the parent's key into
' the matching field. After either parent is loaded or assigned, the key property for that side
' throws instead of changing.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.Tb_Cms_Votes")> _
Public Class Tb_Cms_Vote
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Reused for every PropertyChanging raise; its empty name tells listeners only that this
    ''' entity is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _cmsVoteID As Integer
	
	Private _cmsID As Integer
	
	Private _clienteID As Integer
	
	Private _cmsVote As Integer
	
	Private _CreatedOn As Date
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	''' <summary>
	''' Starts at the default EntityRef, so HasLoadedOrAssignedValue is False until a load or the
	''' Tb_Cms_Pagina setter runs.
	''' </summary>
	Private _Tb_Cms_Pagina As EntityRef(Of Tb_Cms_Pagina)
	
	Private _Tb_Cliente As EntityRef(Of Tb_Cliente)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Cms_Pagina = CType(Nothing,EntityRef(Of Tb_Cms_Pagina))
		Me._Tb_Cliente = CType(Nothing,EntityRef(Of Tb_Cliente))
	End Sub
	
	''' <summary>
	''' Identity key filled by the database on insert and copied back by AutoSync, so setting it
	''' before insert does not choose the stored value.
	''' </summary>
	<Column(Storage:="_cmsVoteID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cmsVoteID() As Integer
		Get
			Return Me._cmsVoteID
		End Get
		Set
            If ((Me._cmsVoteID = value)  _
                        = false) Then
				Me.SendPropertyChanging()
                Me._cmsVoteID = value
				Me.SendPropertyChanged("cmsVoteID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_cmsID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cmsID() As Integer
		Get
			Return Me._cmsID
		End Get
		Set
			If ((Me._cmsID = value)  _
						= false) Then
				' The key may only change while no page is attached; otherwise the field and
				' Tb_Cms_Pagina would disagree, so the setter throws.
				If Me._Tb_Cms_Pagina.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging()
				Me._cmsID = value
				Me.SendPropertyChanged("cmsID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_clienteID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteID() As Integer
		Get
			Return Me._clienteID
		End Get
		Set
			If ((Me._clienteID = value)  _
						= false) Then
				' Same guard for the client side: with Tb_Cliente loaded or assigned, clienteID
				' can change only through that association.
				If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging()
				Me._clienteID = value
				Me.SendPropertyChanged("clienteID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Any Int is accepted here; no range is checked before it is stored.
	''' </summary>
	<Column(Storage:="_cmsVote", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cmsVote() As Integer
		Get
			Return Me._cmsVote
		End Get
		Set
            If ((Me._cmsVote = value)  _
                        = false) Then
				Me.SendPropertyChanging()
                Me._cmsVote = value
				Me.SendPropertyChanged("cmsVote")
			End If
		End Set
	End Property
	
	''' <summary>
	''' SmallDateTime keeps minutes only, so seconds are rounded when saved: 10:15:29 is stored as
	''' 10:15, and 10:15:30 as 10:16, and a reload returns the rounded time.
	''' </summary>
	<Column(Storage:="_CreatedOn", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property CreatedOn() As Date
		Get
			Return Me._CreatedOn
		End Get
		Set
            If ((Me._CreatedOn = value)  _
                        = false) Then
				Me.SendPropertyChanging()
                Me._CreatedOn = value
				Me.SendPropertyChanged("CreatedOn")
			End If
		End Set
	End Property
	
	<Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property voa_version() As Integer
		Get
			Return Me._voa_version
		End Get
		Set
            If ((Me._voa_version = value)  _
                        = false) Then
				Me.SendPropertyChanging()
                Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Rowversion marked IsVersion: it is compared on update and delete to detect concurrent
	''' changes, and AutoSync.Always reloads it after each insert and update. Object.Equals defers
	''' to Binary's own Equals.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
            If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging()
                Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Cms_Pagina_Tb_Cms_Vote", Storage:="_Tb_Cms_Pagina", ThisKey:="cmsID", OtherKey:="cmsID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Cms_Pagina() As Tb_Cms_Pagina
		Get
			Return Me._Tb_Cms_Pagina.Entity
		End Get
		Set
            Dim previousValue As Tb_Cms_Pagina = Me._Tb_Cms_Pagina.Entity
			' The body runs on a real change, or when nothing was ever loaded or assigned, so a
			' first assignment of Nothing still sets the key.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cms_Pagina.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging()
				If (Not (previousValue) Is Nothing) Then
					' The reference is cleared before the old page's collection removes this vote,
					' so the vote no longer points at that page during Remove.
					Me._Tb_Cms_Pagina.Entity = Nothing
					previousValue.Tb_Cms_Votes.Remove(Me)
				End If
				Me._Tb_Cms_Pagina.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Cms_Votes.Add(Me)
                    ' The key field is written directly, skipping the cmsID check and
                    ' notification. Example: a vote with cmsID 12 whose page is set to Nothing
                    ' gets cmsID 0. With DeleteOnNull, a vote detached this way from a loaded page
                    ' is deleted on submit.
                    Me._cmsID = value.cmsID
                Else
                    Me._cmsID = CType(Nothing,Integer)
                End If
				Me.SendPropertyChanged("Tb_Cms_Pagina")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Cliente_Tb_Cms_Vote", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Cliente() As Tb_Cliente
		Get
			Return Me._Tb_Cliente.Entity
		End Get
		Set
            ' Mirrors Tb_Cms_Pagina for the client link, keeping clienteID and the client's
            ' Tb_Cms_Votes in step.
            Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging()
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Cliente.Entity = Nothing
					previousValue.Tb_Cms_Votes.Remove(Me)
				End If
				Me._Tb_Cliente.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Cms_Votes.Add(Me)
                    Me._clienteID = value.clienteID
                Else
                    Me._clienteID = CType(Nothing,Integer)
                End If
				Me.SendPropertyChanged("Tb_Cliente")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' PropertyChangingEvent is the hidden backing delegate of the event; it is Nothing until a
		' handler attaches, and the raise is skipped then.
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
