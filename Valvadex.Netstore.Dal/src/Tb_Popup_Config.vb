Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.Tb_Popup_Config")> _
Public Class Tb_Popup_Config
	Implements INotifyPropertyChanging, INotifyPropertyChanged

	''' <summary>
	''' One shared instance with an empty name is enough, because the event only signals that
	''' some column is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

#Region "Definição da tabela"
	Private _popupID As Int32

	Private _popupWidth As Int32

	Private _popupHeight As Int32

	Private _popupTop As Int32

	Private _popupLeft As Int32

	Private _popupNavigateUrl As String

	Private _popupSkin As String

	Private _popupModal As Boolean

	Private _popupVisible As Boolean

	Private _voa_version As Int32

	Private _verCol As Binary

	#Region "Definição de Colunas"

	''' <summary>
	''' Identity key: leave it unset on new rows, because AutoSync.OnInsert fills it in after
	''' SubmitChanges.
	''' </summary>
	<Column(Storage:="_popupID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
	Public Property popupID() As Int32
		Get
			Return Me._popupID
		End Get
		Set(ByVal value As Int32)
			' Equal values raise no events, so assigning the same value again does not mark
			' the row as modified.
			If ((Me._popupID = value) = False) Then
				Me.SendPropertyChanging
				Me._popupID = value
				Me.SendPropertyChanged("popupID")
			End If
		End Set
	End Property

	''' <summary>
	''' Width, height, top and left have no default in this class. A new instance saves 0 for
	''' each one unless it is set.
	''' </summary>
	<Column(Storage:="_popupWidth", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property popupWidth() As Int32
		Get
			Return Me._popupWidth
		End Get
		Set(ByVal value As Int32)
			If ((Me._popupWidth = value) = False) Then
				Me.SendPropertyChanging
				Me._popupWidth = value
				Me.SendPropertyChanged("popupWidth")
			End If
		End Set
	End Property

	<Column(Storage:="_popupHeight", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property popupHeight() As Int32
		Get
			Return Me._popupHeight
		End Get
		Set(ByVal value As Int32)
			If ((Me._popupHeight = value) = False) Then
				Me.SendPropertyChanging
				Me._popupHeight = value
				Me.SendPropertyChanged("popupHeight")
			End If
		End Set
	End Property

	<Column(Storage:="_popupTop", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property popupTop() As Int32
		Get
			Return Me._popupTop
		End Get
		Set(ByVal value As Int32)
			If ((Me._popupTop = value) = False) Then
				Me.SendPropertyChanging
				Me._popupTop = value
				Me.SendPropertyChanged("popupTop")
			End If
		End Set
	End Property

	<Column(Storage:="_popupLeft", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property popupLeft() As Int32
		Get
			Return Me._popupLeft
		End Get
		Set(ByVal value As Int32)
			If ((Me._popupLeft = value) = False) Then
				Me.SendPropertyChanging
				Me._popupLeft = value
				Me.SendPropertyChanged("popupLeft")
			End If
		End Set
	End Property

	''' <summary>
	''' This is the only nullable column in the table, so Nothing is stored as NULL. Addresses
	''' longer than 512 characters are rejected on save.
	''' </summary>
	<Column(Storage:="_popupNavigateUrl", DbType:="NVarChar(512)", UpdateCheck:=UpdateCheck.Never)> _
	Public Property popupNavigateUrl() As String
		Get
			Return Me._popupNavigateUrl
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._popupNavigateUrl, value) = False) Then
				Me.SendPropertyChanging
				Me._popupNavigateUrl = value
				Me.SendPropertyChanged("popupNavigateUrl")
			End If
		End Set
	End Property

	''' <summary>
	''' CanBeNull is False and the column is NOT NULL, so a row saved with Nothing here is
	''' rejected by the database. Values longer than 50 characters are rejected too.
	''' </summary>
	<Column(Storage:="_popupSkin", DbType:="VarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
	Public Property popupSkin() As String
		Get
			Return Me._popupSkin
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._popupSkin, value) = False) Then
				Me.SendPropertyChanging
				Me._popupSkin = value
				Me.SendPropertyChanged("popupSkin")
			End If
		End Set
	End Property

	''' <summary>
	''' A new instance saves False for popupModal and popupVisible unless they are set.
	''' </summary>
	<Column(Storage:="_popupModal", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property popupModal() As Boolean
		Get
			Return Me._popupModal
		End Get
		Set(ByVal value As Boolean)
			If ((Me._popupModal = value) = False) Then
				Me.SendPropertyChanging
				Me._popupModal = value
				Me.SendPropertyChanged("popupModal")
			End If
		End Set
	End Property

	<Column(Storage:="_popupVisible", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property popupVisible() As Boolean
		Get
			Return Me._popupVisible
		End Get
		Set(ByVal value As Boolean)
			If ((Me._popupVisible = value) = False) Then
				Me.SendPropertyChanging
				Me._popupVisible = value
				Me.SendPropertyChanged("popupVisible")
			End If
		End Set
	End Property

	<Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property voa_version() As Int32
		Get
			Return Me._voa_version
		End Get
		Set(ByVal value As Int32)
			If ((Me._voa_version = value) = False) Then
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property

	''' <summary>
	''' Only this rowversion is compared on update or delete, because all other columns use
	''' UpdateCheck.Never. AutoSync.Always reads the new value back after each save.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
	Public Property verCol() As Binary
		Get
			Return Me._verCol
		End Get
		Set(ByVal value As Binary)
			If (Object.Equals(Me._verCol, value) = False) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property

	#End Region

#End Region

#Region "Métodos"

#Region "Eventos de construtor e SendProperty"

	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

	Protected Overridable Sub SendPropertyChanging()
		RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
	End Sub

	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
	End Sub

#End Region

#End Region

End Class
