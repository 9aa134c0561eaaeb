Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions



<Table(Name:="dbo.Tb_Newsletters_Lists")>  _
Public Class Tb_Newsletters_List
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _newsListID As Integer
	
	Private _newsListName As String
	
	Private _newsListDescription As String
	
	Private _newsListActive As Boolean
	
	Private _newsListCreatedOn As Date
	
	Private _voa_version As Integer
	
	Private _verCol As Binary
	
	Private _Tb_Newsletters As EntitySet(Of Tb_Newsletter)
	
	Private _Tb_Newsletters_Lists_Users As EntitySet(Of Tb_Newsletters_Lists_User)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Newsletters = New EntitySet(Of Tb_Newsletter)(AddressOf Me.attach_Tb_Newsletters, AddressOf Me.detach_Tb_Newsletters)
		Me._Tb_Newsletters_Lists_Users = New EntitySet(Of Tb_Newsletters_Lists_User)(AddressOf Me.attach_Tb_Newsletters_Lists_Users, AddressOf Me.detach_Tb_Newsletters_Lists_Users)
	End Sub
	
	<Column(Storage:="_newsListID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsListID() As Integer
		Get
			Return Me._newsListID
		End Get
		Set
			If ((Me._newsListID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._newsListID = value
				Me.SendPropertyChanged("newsListID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsListName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsListName() As String
		Get
			Return Me._newsListName
		End Get
		Set
			If (String.Equals(Me._newsListName, value) = false) Then
				Me.SendPropertyChanging
				Me._newsListName = value
				Me.SendPropertyChanged("newsListName")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsListDescription", DbType:="NVarChar(1024) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsListDescription() As String
		Get
			Return Me._newsListDescription
		End Get
		Set
			If (String.Equals(Me._newsListDescription, value) = false) Then
				Me.SendPropertyChanging
				Me._newsListDescription = value
				Me.SendPropertyChanged("newsListDescription")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsListActive", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsListActive() As Boolean
		Get
			Return Me._newsListActive
		End Get
		Set
			If ((Me._newsListActive = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._newsListActive = value
				Me.SendPropertyChanged("newsListActive")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsListCreatedOn", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsListCreatedOn() As Date
		Get
			Return Me._newsListCreatedOn
		End Get
		Set
			If ((Me._newsListCreatedOn = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._newsListCreatedOn = value
				Me.SendPropertyChanged("newsListCreatedOn")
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
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property
	
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As Binary
		Get
			Return Me._verCol
		End Get
		Set
			If ((Object.Equals(Me._verCol, value) = false)  _
						AndAlso true) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Newsletters_List_Tb_Newsletter", Storage:="_Tb_Newsletters", ThisKey:="newsListID", OtherKey:="newsListID")>  _
	Public Property Tb_Newsletters() As EntitySet(Of Tb_Newsletter)
		Get
			Return Me._Tb_Newsletters
		End Get
		Set
			Me._Tb_Newsletters.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Newsletters_List_Tb_Newsletters_Lists_User", Storage:="_Tb_Newsletters_Lists_Users", ThisKey:="newsListID", OtherKey:="newsListID")>  _
	Public Property Tb_Newsletters_Lists_Users() As EntitySet(Of Tb_Newsletters_Lists_User)
		Get
			Return Me._Tb_Newsletters_Lists_Users
		End Get
		Set
			Me._Tb_Newsletters_Lists_Users.Assign(value)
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
	
	Private Sub attach_Tb_Newsletters(ByVal entity As Tb_Newsletter)
		Me.SendPropertyChanging
		entity.Tb_Newsletters_List = Me
	End Sub
	
	Private Sub detach_Tb_Newsletters(ByVal entity As Tb_Newsletter)
		Me.SendPropertyChanging
		entity.Tb_Newsletters_List = Nothing
	End Sub
	
	Private Sub attach_Tb_Newsletters_Lists_Users(ByVal entity As Tb_Newsletters_Lists_User)
		Me.SendPropertyChanging
		entity.Tb_Newsletters_List = Me
	End Sub
	
	Private Sub detach_Tb_Newsletters_Lists_Users(ByVal entity As Tb_Newsletters_Lists_User)
		Me.SendPropertyChanging
		entity.Tb_Newsletters_List = Nothing
	End Sub
End Class

<Table(Name:="dbo.Tb_Newsletters_Lists_Users")>  _
Public Class Tb_Newsletters_Lists_User
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _newsListUserID As Integer
	
	Private _newsListID As Integer
	
	Private _newsListUserName As String
	
	Private _newsListUserEmail As String
	
	Private _newsListUserAcceptMsg As Boolean
	
	Private _voa_version As Integer
	
	Private _verCol As Binary
	
	Private _Tb_Newsletters_List As EntityRef(Of Tb_Newsletters_List)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Newsletters_List = New EntityRef(Of Tb_Newsletters_List)
	End Sub
	
	<Column(Storage:="_newsListUserID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsListUserID() As Integer
		Get
			Return Me._newsListUserID
		End Get
		Set
			If ((Me._newsListUserID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._newsListUserID = value
				Me.SendPropertyChanged("newsListUserID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsListID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsListID() As Integer
		Get
			Return Me._newsListID
		End Get
		Set
			If ((Me._newsListID = value)  _
						= false) Then
				If Me._Tb_Newsletters_List.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._newsListID = value
				Me.SendPropertyChanged("newsListID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsListUserName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsListUserName() As String
		Get
			Return Me._newsListUserName
		End Get
		Set
			If (String.Equals(Me._newsListUserName, value) = false) Then
				Me.SendPropertyChanging
				Me._newsListUserName = value
				Me.SendPropertyChanged("newsListUserName")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsListUserEmail", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsListUserEmail() As String
		Get
			Return Me._newsListUserEmail
		End Get
		Set
			If (String.Equals(Me._newsListUserEmail, value) = false) Then
				Me.SendPropertyChanging
				Me._newsListUserEmail = value
				Me.SendPropertyChanged("newsListUserEmail")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsListUserAcceptMsg", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsListUserAcceptMsg() As Boolean
		Get
			Return Me._newsListUserAcceptMsg
		End Get
		Set
			If ((Me._newsListUserAcceptMsg = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._newsListUserAcceptMsg = value
				Me.SendPropertyChanged("newsListUserAcceptMsg")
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
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property
	
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As Binary
		Get
			Return Me._verCol
		End Get
		Set
			If ((Object.Equals(Me._verCol, value) = false)  _
						AndAlso true) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Newsletters_List_Tb_Newsletters_Lists_User", Storage:="_Tb_Newsletters_List", ThisKey:="newsListID", OtherKey:="newsListID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Newsletters_List() As Tb_Newsletters_List
		Get
			Return Me._Tb_Newsletters_List.Entity
		End Get
		Set
			Dim previousValue As Tb_Newsletters_List = Me._Tb_Newsletters_List.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Newsletters_List.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Newsletters_List.Entity = Nothing
					previousValue.Tb_Newsletters_Lists_Users.Remove(Me)
				End If
				Me._Tb_Newsletters_List.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Newsletters_Lists_Users.Add(Me)
					Me._newsListID = value.newsListID
				Else
					Me._newsListID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Newsletters_List")
			End If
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
End Class

<Table(Name:="dbo.Tb_Newsletters_Send_Log")>  _
Public Class Tb_Newsletters_Send_Log
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _newsLogID As Long
	
	Private _newsID As Integer
	
	Private _newsClienteID As Integer
	
	Private _newsMailingID As Integer
	
	Private _newsListUserID As Integer
	
	Private _newsLogRead As Boolean
	
	Private _newsLogReadOn As Date
	
	Private _newsLogReadIP As String
	
	Private _voa_version As Integer
	
	Private _verCol As Binary
	
	Private _Tb_Mailing As EntityRef(Of Tb_Mailing)
	
	Private _Tb_Newsletter As EntityRef(Of Tb_Newsletter)
	
	Private _Tb_Cliente As EntityRef(Of Tb_Cliente)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Mailing = New EntityRef(Of Tb_Mailing)
		Me._Tb_Newsletter = New EntityRef(Of Tb_Newsletter)
		Me._Tb_Cliente = New EntityRef(Of Tb_Cliente)
	End Sub
	
	<Column(Storage:="_newsLogID", AutoSync:=AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsLogID() As Long
		Get
			Return Me._newsLogID
		End Get
		Set
			If ((Me._newsLogID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._newsLogID = value
				Me.SendPropertyChanged("newsLogID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsID() As Integer
		Get
			Return Me._newsID
		End Get
		Set
			If ((Me._newsID = value)  _
						= false) Then
				If Me._Tb_Newsletter.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._newsID = value
				Me.SendPropertyChanged("newsID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsClienteID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsClienteID() As Integer
		Get
			Return Me._newsClienteID
		End Get
		Set
			If ((Me._newsClienteID = value)  _
						= false) Then
				If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._newsClienteID = value
				Me.SendPropertyChanged("newsClienteID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsMailingID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsMailingID() As Integer
		Get
			Return Me._newsMailingID
		End Get
		Set
			If ((Me._newsMailingID = value)  _
						= false) Then
				If Me._Tb_Mailing.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._newsMailingID = value
				Me.SendPropertyChanged("newsMailingID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsListUserID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsListUserID() As Integer
		Get
			Return Me._newsListUserID
		End Get
		Set
			If ((Me._newsListUserID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._newsListUserID = value
				Me.SendPropertyChanged("newsListUserID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsLogRead", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsLogRead() As Boolean
		Get
			Return Me._newsLogRead
		End Get
		Set
			If ((Me._newsLogRead = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._newsLogRead = value
				Me.SendPropertyChanged("newsLogRead")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsLogReadOn", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsLogReadOn() As Date
		Get
			Return Me._newsLogReadOn
		End Get
		Set
			If ((Me._newsLogReadOn = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._newsLogReadOn = value
				Me.SendPropertyChanged("newsLogReadOn")
			End If
		End Set
	End Property
	
	<Column(Storage:="_newsLogReadIP", DbType:="VarChar(25) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property newsLogReadIP() As String
		Get
			Return Me._newsLogReadIP
		End Get
		Set
			If (String.Equals(Me._newsLogReadIP, value) = false) Then
				Me.SendPropertyChanging
				Me._newsLogReadIP = value
				Me.SendPropertyChanged("newsLogReadIP")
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
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property
	
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As Binary
		Get
			Return Me._verCol
		End Get
		Set
			If ((Object.Equals(Me._verCol, value) = false)  _
						AndAlso true) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Mailing_Tb_Newsletters_Send_Log", Storage:="_Tb_Mailing", ThisKey:="newsMailingID", OtherKey:="mailingID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Mailing() As Tb_Mailing
		Get
			Return Me._Tb_Mailing.Entity
		End Get
		Set
			Dim previousValue As Tb_Mailing = Me._Tb_Mailing.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Mailing.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Mailing.Entity = Nothing
					previousValue.Tb_Newsletters_Send_Logs.Remove(Me)
				End If
				Me._Tb_Mailing.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Newsletters_Send_Logs.Add(Me)
					Me._newsMailingID = value.mailingID
				Else
					Me._newsMailingID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Mailing")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Newsletter_Tb_Newsletters_Send_Log", Storage:="_Tb_Newsletter", ThisKey:="newsID", OtherKey:="newsID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Newsletter() As Tb_Newsletter
		Get
			Return Me._Tb_Newsletter.Entity
		End Get
		Set
			Dim previousValue As Tb_Newsletter = Me._Tb_Newsletter.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Newsletter.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Newsletter.Entity = Nothing
					previousValue.Tb_Newsletters_Send_Logs.Remove(Me)
				End If
				Me._Tb_Newsletter.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Newsletters_Send_Logs.Add(Me)
					Me._newsID = value.newsID
				Else
					Me._newsID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Newsletter")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Cliente_Tb_Newsletters_Send_Log", Storage:="_Tb_Cliente", ThisKey:="newsClienteID", OtherKey:="clienteID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Cliente() As Tb_Cliente
		Get
			Return Me._Tb_Cliente.Entity
		End Get
		Set
			Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Cliente.Entity = Nothing
					previousValue.Tb_Newsletters_Send_Logs.Remove(Me)
				End If
				Me._Tb_Cliente.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Newsletters_Send_Logs.Add(Me)
					Me._newsClienteID = value.clienteID
				Else
					Me._newsClienteID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Cliente")
			End If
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
End Class
