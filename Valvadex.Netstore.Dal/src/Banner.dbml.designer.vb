Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Table(Name:="dbo.Tb_Banners_Containers")>  _
Public Class Tb_Banners_Container
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _bannerContainerID As Integer
	
	Private _bannerContainerNome As String
	
	Private _bannerContainerAtivo As Boolean
	
	Private _bannerContainerHeight As Integer
	
	Private _bannerContainerWidth As Integer
	
	Private _bannerContainerItemWidth As Integer
	
	Private _bannerContainerItemHeight As Integer
	
	Private _bannerContainerRotatorType As String
	
	Private _bannerContainerScrollDirection As String
	
	Private _bannerContainerAnimationType As String
	
	Private _bannerContainerAnimationDuration As Integer
	
	Private _bannerContainerFrameDuration As Integer
	
	Private _bannerContainerScrollDuration As Integer
	
	Private _bannerContainerSkin As String
	
	Private _bannerContainerWrapFrames As Boolean
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Banners_Files As EntitySet(Of Tb_Banners_File)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Banners_Files = New EntitySet(Of Tb_Banners_File)(AddressOf Me.attach_Tb_Banners_Files, AddressOf Me.detach_Tb_Banners_Files)
	End Sub

	<Column(Storage:="_bannerContainerID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerID() As Integer
		Get
			Return Me._bannerContainerID
		End Get
		Set
			If ((Me._bannerContainerID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerContainerID = value
				Me.SendPropertyChanged("bannerContainerID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerNome() As String
		Get
			Return Me._bannerContainerNome
		End Get
		Set
			If (String.Equals(Me._bannerContainerNome, value) = false) Then
				Me.SendPropertyChanging
				Me._bannerContainerNome = value
				Me.SendPropertyChanged("bannerContainerNome")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerAtivo", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerAtivo() As Boolean
		Get
			Return Me._bannerContainerAtivo
		End Get
		Set
			If ((Me._bannerContainerAtivo = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerContainerAtivo = value
				Me.SendPropertyChanged("bannerContainerAtivo")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerHeight", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerHeight() As Integer
		Get
			Return Me._bannerContainerHeight
		End Get
		Set
			If ((Me._bannerContainerHeight = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerContainerHeight = value
				Me.SendPropertyChanged("bannerContainerHeight")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerWidth", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerWidth() As Integer
		Get
			Return Me._bannerContainerWidth
		End Get
		Set
			If ((Me._bannerContainerWidth = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerContainerWidth = value
				Me.SendPropertyChanged("bannerContainerWidth")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerItemWidth", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerItemWidth() As Integer
		Get
			Return Me._bannerContainerItemWidth
		End Get
		Set
			If ((Me._bannerContainerItemWidth = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerContainerItemWidth = value
				Me.SendPropertyChanged("bannerContainerItemWidth")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerItemHeight", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerItemHeight() As Integer
		Get
			Return Me._bannerContainerItemHeight
		End Get
		Set
			If ((Me._bannerContainerItemHeight = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerContainerItemHeight = value
				Me.SendPropertyChanged("bannerContainerItemHeight")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerRotatorType", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerRotatorType() As String
		Get
			Return Me._bannerContainerRotatorType
		End Get
		Set
			If (String.Equals(Me._bannerContainerRotatorType, value) = false) Then
				Me.SendPropertyChanging
				Me._bannerContainerRotatorType = value
				Me.SendPropertyChanged("bannerContainerRotatorType")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerScrollDirection", DbType:="VarChar(20) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerScrollDirection() As String
		Get
			Return Me._bannerContainerScrollDirection
		End Get
		Set
			If (String.Equals(Me._bannerContainerScrollDirection, value) = false) Then
				Me.SendPropertyChanging
				Me._bannerContainerScrollDirection = value
				Me.SendPropertyChanged("bannerContainerScrollDirection")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerAnimationType", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerAnimationType() As String
		Get
			Return Me._bannerContainerAnimationType
		End Get
		Set
			If (String.Equals(Me._bannerContainerAnimationType, value) = false) Then
				Me.SendPropertyChanging
				Me._bannerContainerAnimationType = value
				Me.SendPropertyChanged("bannerContainerAnimationType")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerAnimationDuration", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerAnimationDuration() As Integer
		Get
			Return Me._bannerContainerAnimationDuration
		End Get
		Set
			If ((Me._bannerContainerAnimationDuration = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerContainerAnimationDuration = value
				Me.SendPropertyChanged("bannerContainerAnimationDuration")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerFrameDuration", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerFrameDuration() As Integer
		Get
			Return Me._bannerContainerFrameDuration
		End Get
		Set
			If ((Me._bannerContainerFrameDuration = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerContainerFrameDuration = value
				Me.SendPropertyChanged("bannerContainerFrameDuration")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerScrollDuration", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerScrollDuration() As Integer
		Get
			Return Me._bannerContainerScrollDuration
		End Get
		Set
			If ((Me._bannerContainerScrollDuration = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerContainerScrollDuration = value
				Me.SendPropertyChanged("bannerContainerScrollDuration")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerSkin", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerSkin() As String
		Get
			Return Me._bannerContainerSkin
		End Get
		Set
			If (String.Equals(Me._bannerContainerSkin, value) = false) Then
				Me.SendPropertyChanging
				Me._bannerContainerSkin = value
				Me.SendPropertyChanged("bannerContainerSkin")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerWrapFrames", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerWrapFrames() As Boolean
		Get
			Return Me._bannerContainerWrapFrames
		End Get
		Set
			If ((Me._bannerContainerWrapFrames = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerContainerWrapFrames = value
				Me.SendPropertyChanged("bannerContainerWrapFrames")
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
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Banners_Container_Tb_Banners_File", Storage:="_Tb_Banners_Files", ThisKey:="bannerContainerID", OtherKey:="bannerContainerID")>  _
	Public Property Tb_Banners_Files() As EntitySet(Of Tb_Banners_File)
		Get
			Return Me._Tb_Banners_Files
		End Get
		Set
			Me._Tb_Banners_Files.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub

	Private Sub attach_Tb_Banners_Files(ByVal entity As Tb_Banners_File)
		Me.SendPropertyChanging
		entity.Tb_Banners_Container = Me
	End Sub
	
	Private Sub detach_Tb_Banners_Files(ByVal entity As Tb_Banners_File)
		Me.SendPropertyChanging
		entity.Tb_Banners_Container = Nothing
	End Sub
End Class

<Table(Name:="dbo.Tb_Banners_Files")>  _
Public Class Tb_Banners_File
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _bannerFileID As Integer
	
	Private _bannerContainerID As Integer
	
	Private _bannerFileName As String
	
	Private _bannerToolTip As String
	
	Private _bannerWidth As Integer
	
	Private _bannerHeight As Integer
	
	Private _bannerPageToShow As String
	
	Private _bannerQueryString As String
	
	Private _bannerLink As String
	
	Private _bannerTarget As String
	
	Private _bannerEnabled As Boolean
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Banners_Statistics As EntitySet(Of Tb_Banners_Statistic)
	
	Private _Tb_Banners_Container As EntityRef(Of Tb_Banners_Container)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Banners_Statistics = New EntitySet(Of Tb_Banners_Statistic)(AddressOf Me.attach_Tb_Banners_Statistics, AddressOf Me.detach_Tb_Banners_Statistics)
		Me._Tb_Banners_Container = CType(Nothing, EntityRef(Of Tb_Banners_Container))
	End Sub

	<Column(Storage:="_bannerFileID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerFileID() As Integer
		Get
			Return Me._bannerFileID
		End Get
		Set
			If ((Me._bannerFileID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerFileID = value
				Me.SendPropertyChanged("bannerFileID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerContainerID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerContainerID() As Integer
		Get
			Return Me._bannerContainerID
		End Get
		Set
			If ((Me._bannerContainerID = value)  _
						= false) Then
				If Me._Tb_Banners_Container.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._bannerContainerID = value
				Me.SendPropertyChanged("bannerContainerID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerFileName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerFileName() As String
		Get
			Return Me._bannerFileName
		End Get
		Set
			If (String.Equals(Me._bannerFileName, value) = false) Then
				Me.SendPropertyChanging
				Me._bannerFileName = value
				Me.SendPropertyChanged("bannerFileName")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerToolTip", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerToolTip() As String
		Get
			Return Me._bannerToolTip
		End Get
		Set
			If (String.Equals(Me._bannerToolTip, value) = false) Then
				Me.SendPropertyChanging
				Me._bannerToolTip = value
				Me.SendPropertyChanged("bannerToolTip")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerWidth", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerWidth() As Integer
		Get
			Return Me._bannerWidth
		End Get
		Set
			If ((Me._bannerWidth = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerWidth = value
				Me.SendPropertyChanged("bannerWidth")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerHeight", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerHeight() As Integer
		Get
			Return Me._bannerHeight
		End Get
		Set
			If ((Me._bannerHeight = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerHeight = value
				Me.SendPropertyChanged("bannerHeight")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerPageToShow", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerPageToShow() As String
		Get
			Return Me._bannerPageToShow
		End Get
		Set
			If (String.Equals(Me._bannerPageToShow, value) = false) Then
				Me.SendPropertyChanging
				Me._bannerPageToShow = value
				Me.SendPropertyChanged("bannerPageToShow")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerQueryString", DbType:="VarChar(450) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerQueryString() As String
		Get
			Return Me._bannerQueryString
		End Get
		Set
			If (String.Equals(Me._bannerQueryString, value) = false) Then
				Me.SendPropertyChanging
				Me._bannerQueryString = value
				Me.SendPropertyChanged("bannerQueryString")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerLink", DbType:="VarChar(255)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerLink() As String
		Get
			Return Me._bannerLink
		End Get
		Set
			If (String.Equals(Me._bannerLink, value) = false) Then
				Me.SendPropertyChanging
				Me._bannerLink = value
				Me.SendPropertyChanged("bannerLink")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerTarget", DbType:="VarChar(20)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerTarget() As String
		Get
			Return Me._bannerTarget
		End Get
		Set
			If (String.Equals(Me._bannerTarget, value) = false) Then
				Me.SendPropertyChanging
				Me._bannerTarget = value
				Me.SendPropertyChanged("bannerTarget")
			End If
		End Set
	End Property
	
	<Column(Storage:="_bannerEnabled", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property bannerEnabled() As Boolean
		Get
			Return Me._bannerEnabled
		End Get
		Set
			If ((Me._bannerEnabled = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._bannerEnabled = value
				Me.SendPropertyChanged("bannerEnabled")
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
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Banners_File_Tb_Banners_Statistic", Storage:="_Tb_Banners_Statistics", ThisKey:="bannerFileID", OtherKey:="bannerFileID")>  _
	Public Property Tb_Banners_Statistics() As EntitySet(Of Tb_Banners_Statistic)
		Get
			Return Me._Tb_Banners_Statistics
		End Get
		Set
			Me._Tb_Banners_Statistics.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Banners_Container_Tb_Banners_File", Storage:="_Tb_Banners_Container", ThisKey:="bannerContainerID", OtherKey:="bannerContainerID", IsForeignKey:=true)>  _
	Public Property Tb_Banners_Container() As Tb_Banners_Container
		Get
			Return Me._Tb_Banners_Container.Entity
		End Get
		Set
			Dim previousValue As Tb_Banners_Container = Me._Tb_Banners_Container.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Banners_Container.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Banners_Container.Entity = Nothing
					previousValue.Tb_Banners_Files.Remove(Me)
				End If
				Me._Tb_Banners_Container.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Banners_Files.Add(Me)
					Me._bannerContainerID = value.bannerContainerID
				Else
					Me._bannerContainerID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Banners_Container")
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
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub

	Private Sub attach_Tb_Banners_Statistics(ByVal entity As Tb_Banners_Statistic)
		Me.SendPropertyChanging
		entity.Tb_Banners_File = Me
	End Sub
	
	Private Sub detach_Tb_Banners_Statistics(ByVal entity As Tb_Banners_Statistic)
		Me.SendPropertyChanging
		entity.Tb_Banners_File = Nothing
	End Sub
End Class
