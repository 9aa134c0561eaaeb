Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Noticias_TagCloud_Clientes")>  _
Public Class Tb_Noticias_TagCloud_Cliente
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _tagClientID As Integer
	
	Private _tagID As Integer
	
	Private _clienteID As Integer
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Noticias_TagCloud As EntityRef(Of Tb_Noticias_TagCloud)
	
	Private _Tb_Cliente As EntityRef(Of Tb_Cliente)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Noticias_TagCloud = New EntityRef(Of Tb_Noticias_TagCloud)()
		Me._Tb_Cliente = New EntityRef(Of Tb_Cliente)()
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagClientID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagClientID() As Integer
		Get
			Return Me._tagClientID
		End Get
		Set
			If ((Me._tagClientID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagClientID = value
				Me.SendPropertyChanged("tagClientID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagID() As Integer
		Get
			Return Me._tagID
		End Get
		Set
			If ((Me._tagID = value)  _
						= false) Then
				If Me._Tb_Noticias_TagCloud.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._tagID = value
				Me.SendPropertyChanged("tagID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteID() As Integer
		Get
			Return Me._clienteID
		End Get
		Set
			If ((Me._clienteID = value)  _
						= false) Then
				If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._clienteID = value
				Me.SendPropertyChanged("clienteID")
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			If (System.Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Noticias_TagCloud_Tb_Noticias_TagCloud_Cliente", Storage:="_Tb_Noticias_TagCloud", ThisKey:="tagID", OtherKey:="tagID", IsForeignKey:=true, DeleteRule:="CASCADE", DeleteOnNull:=true)>  _
	Public Property Tb_Noticias_TagCloud() As Tb_Noticias_TagCloud
		Get
			Return Me._Tb_Noticias_TagCloud.Entity
		End Get
		Set
			Dim previousValue As Tb_Noticias_TagCloud = Me._Tb_Noticias_TagCloud.Entity
			If ((System.Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Noticias_TagCloud.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Noticias_TagCloud.Entity = Nothing
					previousValue.Tb_Noticias_TagCloud_Clientes.Remove(Me)
				End If
				Me._Tb_Noticias_TagCloud.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Noticias_TagCloud_Clientes.Add(Me)
					Me._tagID = value.tagID
				Else
					Me._tagID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Noticias_TagCloud")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Noticias_TagCloud_Cliente", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=true, DeleteRule:="CASCADE", DeleteOnNull:=true)>  _
	Public Property Tb_Cliente() As Tb_Cliente
		Get
			Return Me._Tb_Cliente.Entity
		End Get
		Set
			Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
			If ((System.Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Cliente.Entity = Nothing
					previousValue.Tb_Noticias_TagCloud_Clientes.Remove(Me)
				End If
				Me._Tb_Cliente.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Noticias_TagCloud_Clientes.Add(Me)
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
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Noticias_Votes")>  _
Public Class Tb_Noticias_Vote
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _noticiaVoteID As Integer
	
	Private _noticiaID As Integer
	
	Private _clienteID As Integer
	
	Private _noticiaVote As Integer
	
	Private _CreatedOn As Date
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Noticia As EntityRef(Of Tb_Noticia)
	
	Private _Tb_Cliente As EntityRef(Of Tb_Cliente)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Noticia = New EntityRef(Of Tb_Noticia)()
		Me._Tb_Cliente = New EntityRef(Of Tb_Cliente)()
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticiaVoteID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticiaVoteID() As Integer
		Get
			Return Me._noticiaVoteID
		End Get
		Set
			If ((Me._noticiaVoteID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._noticiaVoteID = value
				Me.SendPropertyChanged("noticiaVoteID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticiaID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticiaID() As Integer
		Get
			Return Me._noticiaID
		End Get
		Set
			If ((Me._noticiaID = value)  _
						= false) Then
				If Me._Tb_Noticia.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._noticiaID = value
				Me.SendPropertyChanged("noticiaID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteID() As Integer
		Get
			Return Me._clienteID
		End Get
		Set
			If ((Me._clienteID = value)  _
						= false) Then
				If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._clienteID = value
				Me.SendPropertyChanged("clienteID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticiaVote", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticiaVote() As Integer
		Get
			Return Me._noticiaVote
		End Get
		Set
			If ((Me._noticiaVote = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._noticiaVote = value
				Me.SendPropertyChanged("noticiaVote")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CreatedOn", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property CreatedOn() As Date
		Get
			Return Me._CreatedOn
		End Get
		Set
			If ((Me._CreatedOn = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._CreatedOn = value
				Me.SendPropertyChanged("CreatedOn")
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			If (System.Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Noticia_Tb_Noticias_Vote", Storage:="_Tb_Noticia", ThisKey:="noticiaID", OtherKey:="noticeID", IsForeignKey:=true, DeleteRule:="CASCADE", DeleteOnNull:=true)>  _
	Public Property Tb_Noticia() As Tb_Noticia
		Get
			Return Me._Tb_Noticia.Entity
		End Get
		Set
			Dim previousValue As Tb_Noticia = Me._Tb_Noticia.Entity
			If ((System.Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Noticia.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Noticia.Entity = Nothing
					previousValue.Tb_Noticias_Votes.Remove(Me)
				End If
				Me._Tb_Noticia.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Noticias_Votes.Add(Me)
					Me._noticiaID = value.noticeID
				Else
					Me._noticiaID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Noticia")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Noticias_Vote", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=true, DeleteRule:="CASCADE", DeleteOnNull:=true)>  _
	Public Property Tb_Cliente() As Tb_Cliente
		Get
			Return Me._Tb_Cliente.Entity
		End Get
		Set
			Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
			If ((System.Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Cliente.Entity = Nothing
					previousValue.Tb_Noticias_Votes.Remove(Me)
				End If
				Me._Tb_Cliente.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Noticias_Votes.Add(Me)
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
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
End Class
