' Maps one row of dbo.Tb_Config_Features to a LINQ to SQL entity that stores a name, a value and a
' value-type text as three strings, with the same change-notification pattern as Tb_Config.
' Setters compare with String.Equals and do nothing for an equal value. Otherwise they raise
' PropertyChanging before the write and PropertyChanged after it. The database generates the key
' and verCol, and verCol is the only column checked for concurrency.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.Tb_Config_Features")> _
Public Class Tb_Config_Feature
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _configFeatureID As Integer
	
	''' <summary>
	''' VarChar(50) NOT NULL. This class imposes no uniqueness rule, so as far as this mapping is
	''' concerned, two rows may hold the same configFeatureItemName.
	''' </summary>
	Private _configFeatureItemName As String
	
	''' <summary>
	''' The value is kept as text whatever configFeatureItemValueType says; this class never parses
	''' or converts it. The NVarChar(400) limit is enforced only by the server.
	''' </summary>
	Private _configFeatureItemValue As String
	
	Private _configFeatureItemValueType As String
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
    Public Sub New()
        MyBase.New
    End Sub
	
	<Column(Storage:="_configFeatureID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configFeatureID() As Integer
		Get
			Return Me._configFeatureID
		End Get
		Set
			If ((Me._configFeatureID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configFeatureID = value
				Me.SendPropertyChanged("configFeatureID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configFeatureItemName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configFeatureItemName() As String
		Get
			Return Me._configFeatureItemName
		End Get
		Set
			' The comparison is ordinal, so a case-only rename such as "ABC" to "abc" counts as a
			' change and raises both events.
			If (String.Equals(Me._configFeatureItemName, value) = false) Then
				Me.SendPropertyChanging
				Me._configFeatureItemName = value
				Me.SendPropertyChanged("configFeatureItemName")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configFeatureItemValue", DbType:="NVarChar(400) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configFeatureItemValue() As String
		Get
			Return Me._configFeatureItemValue
		End Get
		Set
			If (String.Equals(Me._configFeatureItemValue, value) = false) Then
				Me.SendPropertyChanging
				Me._configFeatureItemValue = value
				Me.SendPropertyChanged("configFeatureItemValue")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configFeatureItemValueType", DbType:="VarChar(150) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configFeatureItemValueType() As String
		Get
			Return Me._configFeatureItemValueType
		End Get
		Set
			If (String.Equals(Me._configFeatureItemValueType, value) = false) Then
				Me.SendPropertyChanging
				Me._configFeatureItemValueType = value
				Me.SendPropertyChanged("configFeatureItemValueType")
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
			' Going from Nothing to a value, or between two different tokens, raises events. LINQ
			' to SQL fills this itself through AutoSync.Always, so code rarely needs to assign it.
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Called after the field write, so handlers that read the property see the new value.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
End Class
