' Maps rows of dbo.Tb_MetaTag_Types to objects for LINQ to SQL. Each row has an identity key,
' several string columns, eight bit flags, a plain integer version, a rowversion, and a
' one-to-many link to Tb_Produtos_Meta_Tag rows. Every column setter follows one pattern: compare
' with the current field, and only on a difference raise PropertyChanging, store the value, then
' raise PropertyChanged with the property name. A tracking DataContext relies on that order to
' snapshot the original values before an edit. The child EntitySet's attach and detach callbacks
' keep each child's Tb_MetaTag_Type reference in step with membership of this object's collection.
#Region "[Imports]"
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel
#End Region

<Table(Name:="dbo.Tb_MetaTag_Types")> _
Partial Public Class Tb_MetaTag_Type
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Shared across all instances: the changing notice carries no property name, so one
	''' empty-named args object is reused for every raise instead of allocating a new one.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Int32 default of 0 until the database assigns the identity value on insert.
	''' </summary>
	Private _metaTagTypeID As Int32
	
	Private _metaTagTypeName As String
	
	Private _metaTagTypeAgentSignature As String
	
	Private _metaTagTypeSpecialMetas As String
	
	''' <summary>
	''' The eight Boolean flags are independent: nothing in this class ties one to another, so, for
	''' example, metaTagTypeInsertIndex and metaTagTypeInsertNoIndex may both be True at once.
	''' </summary>
	Private _metaTagTypeInsertIndex As Boolean
	
	Private _metaTagTypeInsertNoIndex As Boolean
	
	Private _metaTagTypeInsertFollow As Boolean
	
	Private _metaTagTypeInsertNoFollow As Boolean
	
	Private _metaTagTypeInsertNoArchive As Boolean
	
	Private _metaTagTypeInsertNoODP As Boolean
	
	Private _metaTagTypeInsertNoYDIR As Boolean
	
	Private _metaTagTypeInsertNoSnippet As Boolean
	
	Private _metaTagTypeAgentHeader As String
	
	Private _metaTagTypeWapHeaders As String
	
	Private _metaTagTypeWapAcceptContentType As String
	
	Private _metaTagTypeWapPageDocType As String
	
	''' <summary>
	''' An ordinary integer kept separate from verCol; only code that assigns it changes it.
	''' </summary>
	Private _voa_version As Int32
	
	Private _verCol As System.Data.Linq.Binary
	
	''' <summary>
	''' Created in the constructor and kept for the object's life; the Tb_Produtos_Meta_Tags setter
	''' only refills it.
	''' </summary>
	Private _Tb_Produtos_Meta_Tags As EntitySet(Of Tb_Produtos_Meta_Tag)
	
    #Region "Extensibility Method Definitions"
	Partial Private Sub OnLoaded()
	End Sub
	Partial Private Sub OnValidate(action As System.Data.Linq.ChangeAction)
	End Sub
	Partial Private Sub OnCreated()
	End Sub
	Partial Private Sub OnmetaTagTypeIDChanging(value As Int32)
	End Sub
	Partial Private Sub OnmetaTagTypeIDChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeNameChanging(value As String)
	End Sub
	Partial Private Sub OnmetaTagTypeNameChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeAgentSignatureChanging(value As String)
	End Sub
	Partial Private Sub OnmetaTagTypeAgentSignatureChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeSpecialMetasChanging(value As String)
	End Sub
	Partial Private Sub OnmetaTagTypeSpecialMetasChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeInsertIndexChanging(value As Boolean)
	End Sub
	Partial Private Sub OnmetaTagTypeInsertIndexChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeInsertNoIndexChanging(value As Boolean)
	End Sub
	Partial Private Sub OnmetaTagTypeInsertNoIndexChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeInsertFollowChanging(value As Boolean)
	End Sub
	Partial Private Sub OnmetaTagTypeInsertFollowChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeInsertNoFollowChanging(value As Boolean)
	End Sub
	Partial Private Sub OnmetaTagTypeInsertNoFollowChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeInsertNoArchiveChanging(value As Boolean)
	End Sub
	Partial Private Sub OnmetaTagTypeInsertNoArchiveChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeInsertNoODPChanging(value As Boolean)
	End Sub
	Partial Private Sub OnmetaTagTypeInsertNoODPChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeInsertNoYDIRChanging(value As Boolean)
	End Sub
	Partial Private Sub OnmetaTagTypeInsertNoYDIRChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeInsertNoSnippetChanging(value As Boolean)
	End Sub
	Partial Private Sub OnmetaTagTypeInsertNoSnippetChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeAgentHeaderChanging(value As String)
	End Sub
	Partial Private Sub OnmetaTagTypeAgentHeaderChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeWapHeadersChanging(value As String)
	End Sub
	Partial Private Sub OnmetaTagTypeWapHeadersChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeWapAcceptContentTypeChanging(value As String)
	End Sub
	Partial Private Sub OnmetaTagTypeWapAcceptContentTypeChanged()
	End Sub
	Partial Private Sub OnmetaTagTypeWapPageDocTypeChanging(value As String)
	End Sub
	Partial Private Sub OnmetaTagTypeWapPageDocTypeChanged()
	End Sub
	Partial Private Sub Onvoa_versionChanging(value As Int32)
	End Sub
	Partial Private Sub Onvoa_versionChanged()
	End Sub
    #End Region
	
	Public Sub New()
		MyBase.New
		' The set must exist before OnCreated runs. Its two callbacks fire on every add and
		' remove, keeping each child's back-reference correct.
		Me._Tb_Produtos_Meta_Tags = New EntitySet(Of Tb_Produtos_Meta_Tag)(AddressOf Me.attach_Tb_Produtos_Meta_Tags, AddressOf Me.detach_Tb_Produtos_Meta_Tags)
		' Called last; if no partial implementation exists, the compiler drops the call.
		OnCreated
	End Sub
	
	''' <summary>
	''' Identity key: AutoSync.OnInsert reads the database-assigned number back into _metaTagTypeID
	''' after insert. UpdateCheck.Never keeps it out of conflict checks, which rely on verCol.
	''' </summary>
	<Column(Storage:="_metaTagTypeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeID() As Int32
		Get
			Return Me._metaTagTypeID
		End Get
		Set
			If ((Me._metaTagTypeID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeID = value
				Me.SendPropertyChanged("metaTagTypeID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Ordinal, case-sensitive compare: changing only the letter case raises both events, while
	''' reassigning identical text raises none.
	''' </summary>
	<Column(Storage:="_metaTagTypeName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeName() As String
		Get
			Return Me._metaTagTypeName
		End Get
		Set
			If (String.Equals(Me._metaTagTypeName, value) = false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeName = value
				Me.SendPropertyChanged("metaTagTypeName")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(255) NOT NULL in the mapping; this setter enforces neither the length nor non-null,
	''' leaving both to the database.
	''' </summary>
	<Column(Storage:="_metaTagTypeAgentSignature", DbType:="VarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeAgentSignature() As String
		Get
			Return Me._metaTagTypeAgentSignature
		End Get
		Set
			If (String.Equals(Me._metaTagTypeAgentSignature, value) = false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeAgentSignature = value
				Me.SendPropertyChanged("metaTagTypeAgentSignature")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Up to 2048 characters per the mapping, still with no check in the setter.
	''' </summary>
	<Column(Storage:="_metaTagTypeSpecialMetas", DbType:="VarChar(2048) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeSpecialMetas() As String
		Get
			Return Me._metaTagTypeSpecialMetas
		End Get
		Set
			If (String.Equals(Me._metaTagTypeSpecialMetas, value) = false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeSpecialMetas = value
				Me.SendPropertyChanged("metaTagTypeSpecialMetas")
			End If
		End Set
	End Property
	
	<Column(Storage:="_metaTagTypeInsertIndex", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeInsertIndex() As Boolean
		Get
			Return Me._metaTagTypeInsertIndex
		End Get
		Set
			' (current = value) = false is plain inequality: False to True notifies, while True to
			' True leaves the field and listeners untouched.
			If ((Me._metaTagTypeInsertIndex = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeInsertIndex = value
				Me.SendPropertyChanged("metaTagTypeInsertIndex")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Independent of metaTagTypeInsertIndex; each flag is read and written on its own.
	''' </summary>
	<Column(Storage:="_metaTagTypeInsertNoIndex", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeInsertNoIndex() As Boolean
		Get
			Return Me._metaTagTypeInsertNoIndex
		End Get
		Set
			If ((Me._metaTagTypeInsertNoIndex = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeInsertNoIndex = value
				Me.SendPropertyChanged("metaTagTypeInsertNoIndex")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Same pattern as the other flags: only a real change raises PropertyChanging and
	''' PropertyChanged.
	''' </summary>
	<Column(Storage:="_metaTagTypeInsertFollow", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeInsertFollow() As Boolean
		Get
			Return Me._metaTagTypeInsertFollow
		End Get
		Set
			If ((Me._metaTagTypeInsertFollow = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeInsertFollow = value
				Me.SendPropertyChanged("metaTagTypeInsertFollow")
			End If
		End Set
	End Property
	
	<Column(Storage:="_metaTagTypeInsertNoFollow", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeInsertNoFollow() As Boolean
		Get
			Return Me._metaTagTypeInsertNoFollow
		End Get
		Set
			If ((Me._metaTagTypeInsertNoFollow = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeInsertNoFollow = value
				Me.SendPropertyChanged("metaTagTypeInsertNoFollow")
			End If
		End Set
	End Property
	
	<Column(Storage:="_metaTagTypeInsertNoArchive", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeInsertNoArchive() As Boolean
		Get
			Return Me._metaTagTypeInsertNoArchive
		End Get
		Set
			If ((Me._metaTagTypeInsertNoArchive = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeInsertNoArchive = value
				Me.SendPropertyChanged("metaTagTypeInsertNoArchive")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Each remaining flag works the same way; only a real change reaches the tracker.
	''' </summary>
	<Column(Storage:="_metaTagTypeInsertNoODP", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeInsertNoODP() As Boolean
		Get
			Return Me._metaTagTypeInsertNoODP
		End Get
		Set
			If ((Me._metaTagTypeInsertNoODP = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeInsertNoODP = value
				Me.SendPropertyChanged("metaTagTypeInsertNoODP")
			End If
		End Set
	End Property
	
	<Column(Storage:="_metaTagTypeInsertNoYDIR", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeInsertNoYDIR() As Boolean
		Get
			Return Me._metaTagTypeInsertNoYDIR
		End Get
		Set
			If ((Me._metaTagTypeInsertNoYDIR = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeInsertNoYDIR = value
				Me.SendPropertyChanged("metaTagTypeInsertNoYDIR")
			End If
		End Set
	End Property
	
	<Column(Storage:="_metaTagTypeInsertNoSnippet", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeInsertNoSnippet() As Boolean
		Get
			Return Me._metaTagTypeInsertNoSnippet
		End Get
		Set
			If ((Me._metaTagTypeInsertNoSnippet = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeInsertNoSnippet = value
				Me.SendPropertyChanged("metaTagTypeInsertNoSnippet")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(50) NOT NULL per the mapping, the shortest string column here; the setter checks no
	''' length.
	''' </summary>
	<Column(Storage:="_metaTagTypeAgentHeader", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeAgentHeader() As String
		Get
			Return Me._metaTagTypeAgentHeader
		End Get
		Set
			If (String.Equals(Me._metaTagTypeAgentHeader, value) = false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeAgentHeader = value
				Me.SendPropertyChanged("metaTagTypeAgentHeader")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(100) NOT NULL per the mapping, with no check in the setter.
	''' </summary>
	<Column(Storage:="_metaTagTypeWapHeaders", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeWapHeaders() As String
		Get
			Return Me._metaTagTypeWapHeaders
		End Get
		Set
			If (String.Equals(Me._metaTagTypeWapHeaders, value) = false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeWapHeaders = value
				Me.SendPropertyChanged("metaTagTypeWapHeaders")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(100) NOT NULL per the mapping; any change, including one of case only, raises both
	''' events.
	''' </summary>
	<Column(Storage:="_metaTagTypeWapAcceptContentType", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeWapAcceptContentType() As String
		Get
			Return Me._metaTagTypeWapAcceptContentType
		End Get
		Set
			If (String.Equals(Me._metaTagTypeWapAcceptContentType, value) = false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeWapAcceptContentType = value
				Me.SendPropertyChanged("metaTagTypeWapAcceptContentType")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(255) NOT NULL per the mapping, with no check in the setter.
	''' </summary>
	<Column(Storage:="_metaTagTypeWapPageDocType", DbType:="VarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property metaTagTypeWapPageDocType() As String
		Get
			Return Me._metaTagTypeWapPageDocType
		End Get
		Set
			If (String.Equals(Me._metaTagTypeWapPageDocType, value) = false) Then
				Me.SendPropertyChanging
				Me._metaTagTypeWapPageDocType = value
				Me.SendPropertyChanged("metaTagTypeWapPageDocType")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Not IsVersion, so LINQ to SQL neither matches nor advances it; it holds whatever code last
	''' assigned.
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
	''' The rowversion is the concurrency token: as IsVersion, it is compared on update and delete.
	''' AutoSync.Always refreshes it from the database after every insert and update.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Object.Equals handles Nothing on either side, as on a new instance that has never
			' been saved.
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	''' <summary>
	''' ThisKey and OtherKey both name metaTagTypeID: a child belongs to this row when its
	''' metaTagTypeID equals this row's key.
	''' </summary>
	<Association(Name:="Tb_MetaTag_Type_Tb_Produtos_Meta_Tag", Storage:="_Tb_Produtos_Meta_Tags", ThisKey:="metaTagTypeID", OtherKey:="metaTagTypeID")>  _
	Public Property Tb_Produtos_Meta_Tags() As EntitySet(Of Tb_Produtos_Meta_Tag)
		Get
			Return Me._Tb_Produtos_Meta_Tags
		End Get
		Set
			' Assign refills the existing set rather than swapping in the given one, so the
			' constructor's callbacks stay in force.
			Me._Tb_Produtos_Meta_Tags.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Overridable: an override that never calls this base version would stop trackers from seeing
	''' the entity's edits.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Raised after the field is written, with a new args object naming the exact property that
	''' changed.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' The EntitySet calls this on add. The parent raises its own changing notice, then sets the
	''' child's Tb_MetaTag_Type to itself so both sides of the link match.
	''' </summary>
	Private Sub attach_Tb_Produtos_Meta_Tags(ByVal entity As Tb_Produtos_Meta_Tag)
		Me.SendPropertyChanging
		entity.Tb_MetaTag_Type = Me
	End Sub
	
	''' <summary>
	''' The EntitySet calls this on removal: after the changing notice, it clears the child's
	''' Tb_MetaTag_Type reference.
	''' </summary>
	Private Sub detach_Tb_Produtos_Meta_Tags(ByVal entity As Tb_Produtos_Meta_Tag)
		Me.SendPropertyChanging
		entity.Tb_MetaTag_Type = Nothing
	End Sub
	
End Class
