' Maps rows of dbo.Tb_Media_Types to objects for LINQ to SQL and links each media type to its
' Tb_Produtos_Media rows. Each column setter writes its field only when the new value differs. It
' raises PropertyChanging before the write and PropertyChanged with the property name after it,
' which is how a tracking DataContext learns that the entity has been edited. The child collection
' is an EntitySet whose attach and detach callbacks keep each child's back-reference pointing at
' this object. After SubmitChanges, the database-generated identity key and rowversion flow back
' into their fields.
#Region "[Imports]"
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel
#End Region

<Table(Name:="dbo.Tb_Media_Types")> _
Partial Public Class Tb_Media_Type
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Every instance and every change share this one object: the changing notice names no
	''' property, so a single empty-named args instance serves all raises without a new allocation
	''' each time.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _mediaTypeID As Int32
	
	Private _mediaTypeName As String
	
	Private _mediaContentType As String
	
	Private _mediaTypeExtension As String
	
	Private _mediaTypeUrl As String
	
	Private _voa_version As Int32
	
	Private _verCol As System.Data.Linq.Binary
	
	''' <summary>
	''' Created once in the constructor and never replaced; the property setter copies into it with
	''' Assign, so the attach and detach callbacks stay wired for the object's whole life.
	''' </summary>
	Private _Tb_Produtos_Medias As EntitySet(Of Tb_Produtos_Media)
	
    #Region "Extensibility Method Definitions"
	Partial Private Sub OnLoaded()
	End Sub
	Partial Private Sub OnValidate(action As System.Data.Linq.ChangeAction)
	End Sub
	Partial Private Sub OnCreated()
	End Sub
	Partial Private Sub OnmediaTypeIDChanging(value As Int32)
	End Sub
	Partial Private Sub OnmediaTypeIDChanged()
	End Sub
	Partial Private Sub OnmediaTypeNameChanging(value As String)
	End Sub
	Partial Private Sub OnmediaTypeNameChanged()
	End Sub
	Partial Private Sub OnmediaContentTypeChanging(value As String)
	End Sub
	Partial Private Sub OnmediaContentTypeChanged()
	End Sub
	Partial Private Sub OnmediaTypeExtensionChanging(value As String)
	End Sub
	Partial Private Sub OnmediaTypeExtensionChanged()
	End Sub
	Partial Private Sub OnmediaTypeUrlChanging(value As String)
	End Sub
	Partial Private Sub OnmediaTypeUrlChanged()
	End Sub
	Partial Private Sub Onvoa_versionChanging(value As Int32)
	End Sub
	Partial Private Sub Onvoa_versionChanged()
	End Sub
    #End Region
	
	Public Sub New()
		MyBase.New
		' The set must exist before OnCreated runs so that any OnCreated implementation can use
		' it. From then on, adding a child calls attach_Tb_Produtos_Medias and removing one calls
		' detach_Tb_Produtos_Medias.
		Me._Tb_Produtos_Medias = New EntitySet(Of Tb_Produtos_Media)(AddressOf Me.attach_Tb_Produtos_Medias, AddressOf Me.detach_Tb_Produtos_Medias)
		' Runs last, after all fields are ready; with no implementing partial method the compiler
		' removes this call.
		OnCreated
	End Sub
	
	''' <summary>
	''' Identity primary key: a new instance holds 0 until insert, when AutoSync.OnInsert copies the
	''' database-assigned number back into _mediaTypeID.
	''' </summary>
	<Column(Storage:="_mediaTypeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property mediaTypeID() As Int32
		Get
			Return Me._mediaTypeID
		End Get
		Set
			If ((Me._mediaTypeID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._mediaTypeID = value
				Me.SendPropertyChanged("mediaTypeID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' This setter checks neither length nor Nothing; the 200-character NOT NULL limit is stated
	''' only in the mapping and held by the database column.
	''' </summary>
	<Column(Storage:="_mediaTypeName", DbType:="NVarChar(200) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property mediaTypeName() As String
		Get
			Return Me._mediaTypeName
		End Get
		Set
			' String.Equals is ordinal and case-sensitive. Changing "png" to "PNG" raises both
			' events, assigning the same text again raises none, and going from Nothing to an
			' empty string counts as a change.
			If (String.Equals(Me._mediaTypeName, value) = false) Then
				Me.SendPropertyChanging
				Me._mediaTypeName = value
				Me.SendPropertyChanged("mediaTypeName")
			End If
		End Set
	End Property
	
	<Column(Storage:="_mediaContentType", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property mediaContentType() As String
		Get
			Return Me._mediaContentType
		End Get
		Set
			If (String.Equals(Me._mediaContentType, value) = false) Then
				Me.SendPropertyChanging
				Me._mediaContentType = value
				Me.SendPropertyChanged("mediaContentType")
			End If
		End Set
	End Property
	
	<Column(Storage:="_mediaTypeExtension", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property mediaTypeExtension() As String
		Get
			Return Me._mediaTypeExtension
		End Get
		Set
			If (String.Equals(Me._mediaTypeExtension, value) = false) Then
				Me.SendPropertyChanging
				Me._mediaTypeExtension = value
				Me.SendPropertyChanged("mediaTypeExtension")
			End If
		End Set
	End Property
	
	<Column(Storage:="_mediaTypeUrl", DbType:="VarChar(300) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property mediaTypeUrl() As String
		Get
			Return Me._mediaTypeUrl
		End Get
		Set
			If (String.Equals(Me._mediaTypeUrl, value) = false) Then
				Me.SendPropertyChanging
				Me._mediaTypeUrl = value
				Me.SendPropertyChanged("mediaTypeUrl")
			End If
		End Set
	End Property
	
	''' <summary>
	''' An ordinary integer column: unlike verCol it is not flagged IsVersion, so LINQ to SQL
	''' neither compares nor advances it, and it changes only when code assigns it.
	''' </summary>
	<Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property voa_version() As Int32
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
	
	''' <summary>
	''' Rowversion concurrency token: as the IsVersion member, it is what LINQ to SQL matches on
	''' update and delete, and AutoSync.Always reloads it after every insert or update. Every other
	''' column here is UpdateCheck.Never and so never joins that check.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Object.Equals tolerates Nothing on either side, so a new instance that has no
			' version yet can still be compared.
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Media_Type_Tb_Produtos_Media", Storage:="_Tb_Produtos_Medias", ThisKey:="mediaTypeID", OtherKey:="mediaTypeID")>  _
	Public Property Tb_Produtos_Medias() As EntitySet(Of Tb_Produtos_Media)
		Get
			Return Me._Tb_Produtos_Medias
		End Get
		Set
			' Assign replaces the contents of the existing set rather than the set object, which
			' keeps the constructor's callbacks attached.
			Me._Tb_Produtos_Medias.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before any write so that a tracking DataContext can snapshot the original values
	''' while they are still unchanged.
	''' </summary>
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
	
	''' <summary>
	''' The EntitySet calls this when a child is added. The parent first raises its own changing
	''' notice, then points the child's Tb_Media_Type at itself so both sides of the link agree.
	''' </summary>
	Private Sub attach_Tb_Produtos_Medias(ByVal entity As Tb_Produtos_Media)
		Me.SendPropertyChanging
		entity.Tb_Media_Type = Me
	End Sub
	
	''' <summary>
	''' Mirror of attach, called when a child is removed from the set: after the changing notice, it
	''' clears the child's Tb_Media_Type reference.
	''' </summary>
	Private Sub detach_Tb_Produtos_Medias(ByVal entity As Tb_Produtos_Media)
		Me.SendPropertyChanging
		entity.Tb_Media_Type = Nothing
	End Sub
	
End Class
