Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping



<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Config_Visual")>  _
Partial Public Class Tb_Config_Visual
	Inherits Object
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _cfgVisualID As Integer
	
	Private _cfgVisualName As String
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Config_Visual_Items As EntitySet(Of Tb_Config_Visual_Item)
	
	#Region "Extensibility Method Definitions"
	Partial Private Sub OnLoaded()
	End Sub
	Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
	End Sub
	Partial Private Sub OnCreated()
	End Sub
	Partial Private Sub OncfgVisualIDChanging(ByVal value As Integer)
	End Sub
	Partial Private Sub OncfgVisualIDChanged()
	End Sub
	Partial Private Sub OncfgVisualNameChanging(ByVal value As String)
	End Sub
	Partial Private Sub OncfgVisualNameChanged()
	End Sub
	Partial Private Sub Onvoa_versionChanging(ByVal value As Integer)
	End Sub
	Partial Private Sub Onvoa_versionChanged()
	End Sub
	#End Region
	
	Public Sub New()
		MyBase.New
		Me._Tb_Config_Visual_Items = New EntitySet(Of Tb_Config_Visual_Item)(AddressOf Me.attach_Tb_Config_Visual_Items, AddressOf Me.detach_Tb_Config_Visual_Items)
		OnCreated
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cfgVisualID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgVisualID() As Integer
		Get
			Return Me._cfgVisualID
		End Get
		Set
			If ((Me._cfgVisualID = value)  _
						= false) Then
				Me.OncfgVisualIDChanging(value)
				Me.SendPropertyChanging
				Me._cfgVisualID = value
				Me.SendPropertyChanged("cfgVisualID")
				Me.OncfgVisualIDChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cfgVisualName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgVisualName() As String
		Get
			Return Me._cfgVisualName
		End Get
		Set
			If (String.Equals(Me._cfgVisualName, value) = false) Then
				Me.OncfgVisualNameChanging(value)
				Me.SendPropertyChanging
				Me._cfgVisualName = value
				Me.SendPropertyChanged("cfgVisualName")
				Me.OncfgVisualNameChanged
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
				Me.Onvoa_versionChanging(value)
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
				Me.Onvoa_versionChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Config_Visual_Tb_Config_Visual_Item", Storage:="_Tb_Config_Visual_Items", ThisKey:="cfgVisualID", OtherKey:="cfgVisualID")>  _
	Public Property Tb_Config_Visual_Items() As EntitySet(Of Tb_Config_Visual_Item)
		Get
			Return Me._Tb_Config_Visual_Items
		End Get
		Set
			Me._Tb_Config_Visual_Items.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub attach_Tb_Config_Visual_Items(ByVal entity As Tb_Config_Visual_Item)
		Me.SendPropertyChanging
		entity.Tb_Config_Visual = Me
	End Sub
	
	Private Sub detach_Tb_Config_Visual_Items(ByVal entity As Tb_Config_Visual_Item)
		Me.SendPropertyChanging
		entity.Tb_Config_Visual = Nothing
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Config_Visual_Items")>  _
Partial Public Class Tb_Config_Visual_Item
	Inherits Object
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _cfgVisualItemID As Integer
	
	Private _cfgVisualID As Integer
	
	Private _cfgVisualItemName As String
	
	Private _cfgVisualItemValue As String
	
	Private _cfgVisualItemValueType As String
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Config_Visual As EntityRef(Of Tb_Config_Visual)
	
	#Region "Extensibility Method Definitions"
	Partial Private Sub OnLoaded()
	End Sub
	Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
	End Sub
	Partial Private Sub OnCreated()
	End Sub
	Partial Private Sub OncfgVisualItemIDChanging(ByVal value As Integer)
	End Sub
	Partial Private Sub OncfgVisualItemIDChanged()
	End Sub
	Partial Private Sub OncfgVisualIDChanging(ByVal value As Integer)
	End Sub
	Partial Private Sub OncfgVisualIDChanged()
	End Sub
	Partial Private Sub OncfgVisualItemNameChanging(ByVal value As String)
	End Sub
	Partial Private Sub OncfgVisualItemNameChanged()
	End Sub
	Partial Private Sub OncfgVisualItemValueChanging(ByVal value As String)
	End Sub
	Partial Private Sub OncfgVisualItemValueChanged()
	End Sub
	Partial Private Sub OncfgVisualItemValueTypeChanging(ByVal value As String)
	End Sub
	Partial Private Sub OncfgVisualItemValueTypeChanged()
	End Sub
	Partial Private Sub Onvoa_versionChanging(ByVal value As Integer)
	End Sub
	Partial Private Sub Onvoa_versionChanged()
	End Sub
	#End Region
	
	Public Sub New()
		MyBase.New
		Me._Tb_Config_Visual = New EntityRef(Of Tb_Config_Visual)
		OnCreated
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cfgVisualItemID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgVisualItemID() As Integer
		Get
			Return Me._cfgVisualItemID
		End Get
		Set
			If ((Me._cfgVisualItemID = value)  _
						= false) Then
				Me.OncfgVisualItemIDChanging(value)
				Me.SendPropertyChanging
				Me._cfgVisualItemID = value
				Me.SendPropertyChanged("cfgVisualItemID")
				Me.OncfgVisualItemIDChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cfgVisualID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgVisualID() As Integer
		Get
			Return Me._cfgVisualID
		End Get
		Set
			If ((Me._cfgVisualID = value)  _
						= false) Then
				If Me._Tb_Config_Visual.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.OncfgVisualIDChanging(value)
				Me.SendPropertyChanging
				Me._cfgVisualID = value
				Me.SendPropertyChanged("cfgVisualID")
				Me.OncfgVisualIDChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cfgVisualItemName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgVisualItemName() As String
		Get
			Return Me._cfgVisualItemName
		End Get
		Set
			If (String.Equals(Me._cfgVisualItemName, value) = false) Then
				Me.OncfgVisualItemNameChanging(value)
				Me.SendPropertyChanging
				Me._cfgVisualItemName = value
				Me.SendPropertyChanged("cfgVisualItemName")
				Me.OncfgVisualItemNameChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cfgVisualItemValue", DbType:="VarChar(300) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgVisualItemValue() As String
		Get
			Return Me._cfgVisualItemValue
		End Get
		Set
			If (String.Equals(Me._cfgVisualItemValue, value) = false) Then
				Me.OncfgVisualItemValueChanging(value)
				Me.SendPropertyChanging
				Me._cfgVisualItemValue = value
				Me.SendPropertyChanged("cfgVisualItemValue")
				Me.OncfgVisualItemValueChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cfgVisualItemValueType", DbType:="VarChar(150) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgVisualItemValueType() As String
		Get
			Return Me._cfgVisualItemValueType
		End Get
		Set
			If (String.Equals(Me._cfgVisualItemValueType, value) = false) Then
				Me.OncfgVisualItemValueTypeChanging(value)
				Me.SendPropertyChanging
				Me._cfgVisualItemValueType = value
				Me.SendPropertyChanged("cfgVisualItemValueType")
				Me.OncfgVisualItemValueTypeChanged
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
				Me.Onvoa_versionChanging(value)
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
				Me.Onvoa_versionChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Config_Visual_Tb_Config_Visual_Item", Storage:="_Tb_Config_Visual", ThisKey:="cfgVisualID", OtherKey:="cfgVisualID", IsForeignKey:=true)>  _
	Public Property Tb_Config_Visual() As Tb_Config_Visual
		Get
			Return Me._Tb_Config_Visual.Entity
		End Get
		Set
			Dim previousValue As Tb_Config_Visual = Me._Tb_Config_Visual.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Config_Visual.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((Not (previousValue) Is Nothing)  _
							= true) Then
					Me._Tb_Config_Visual.Entity = Nothing
					previousValue.Tb_Config_Visual_Items.Remove(Me)
				End If
				Me._Tb_Config_Visual.Entity = value
				If ((Not (value) Is Nothing)  _
							= true) Then
					value.Tb_Config_Visual_Items.Add(Me)
					Me._cfgVisualID = value.cfgVisualID
				Else
					Me._cfgVisualID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Config_Visual")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Countries")>  _
Partial Public Class Tb_Country
	Inherits Object
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _countryCode As String
	
	Private _countryNamePt As String
	
	Private _countryNameEn As String
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Clientes As EntitySet(Of Tb_Cliente)
	
	#Region "Extensibility Method Definitions"
	Partial Private Sub OnLoaded()
	End Sub
	Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
	End Sub
	Partial Private Sub OnCreated()
	End Sub
	Partial Private Sub OncountryCodeChanging(ByVal value As String)
	End Sub
	Partial Private Sub OncountryCodeChanged()
	End Sub
	Partial Private Sub OncountryNamePtChanging(ByVal value As String)
	End Sub
	Partial Private Sub OncountryNamePtChanged()
	End Sub
	Partial Private Sub OncountryNameEnChanging(ByVal value As String)
	End Sub
	Partial Private Sub OncountryNameEnChanged()
	End Sub
	Partial Private Sub Onvoa_versionChanging(ByVal value As Integer)
	End Sub
	Partial Private Sub Onvoa_versionChanged()
	End Sub
	#End Region
	
	Public Sub New()
		MyBase.New
		Me._Tb_Clientes = New EntitySet(Of Tb_Cliente)(AddressOf Me.attach_Tb_Clientes, AddressOf Me.detach_Tb_Clientes)
		OnCreated
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_countryCode", DbType:="Char(3) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property countryCode() As String
		Get
			Return Me._countryCode
		End Get
		Set
			If (String.Equals(Me._countryCode, value) = false) Then
				Me.OncountryCodeChanging(value)
				Me.SendPropertyChanging
				Me._countryCode = value
				Me.SendPropertyChanged("countryCode")
				Me.OncountryCodeChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_countryNamePt", DbType:="NVarChar(72) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property countryNamePt() As String
		Get
			Return Me._countryNamePt
		End Get
		Set
			If (String.Equals(Me._countryNamePt, value) = false) Then
				Me.OncountryNamePtChanging(value)
				Me.SendPropertyChanging
				Me._countryNamePt = value
				Me.SendPropertyChanged("countryNamePt")
				Me.OncountryNamePtChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_countryNameEn", DbType:="NVarChar(72) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property countryNameEn() As String
		Get
			Return Me._countryNameEn
		End Get
		Set
			If (String.Equals(Me._countryNameEn, value) = false) Then
				Me.OncountryNameEnChanging(value)
				Me.SendPropertyChanging
				Me._countryNameEn = value
				Me.SendPropertyChanged("countryNameEn")
				Me.OncountryNameEnChanged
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
				Me.Onvoa_versionChanging(value)
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
				Me.Onvoa_versionChanged
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Country_Tb_Cliente", Storage:="_Tb_Clientes", ThisKey:="countryCode", OtherKey:="clienteEndPais")>  _
	Public Property Tb_Clientes() As EntitySet(Of Tb_Cliente)
		Get
			Return Me._Tb_Clientes
		End Get
		Set
			Me._Tb_Clientes.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub attach_Tb_Clientes(ByVal entity As Tb_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Country = Me
	End Sub
	
	Private Sub detach_Tb_Clientes(ByVal entity As Tb_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Country = Nothing
	End Sub
End Class
