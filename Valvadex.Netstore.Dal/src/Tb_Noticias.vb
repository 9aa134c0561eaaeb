' Maps three SQL Server tables to LINQ to SQL entity classes: news items, the areas that group
' them, and tag-cloud entries attached to a news item. Each class exposes its columns as
' properties whose setters skip unchanged values and otherwise raise PropertyChanging, write the
' field, then raise PropertyChanged, so a change tracker sees every edit. Relationships are kept
' consistent on both sides in memory: EntitySet collections call attach/detach callbacks that set
' the child's back-reference, and the child's reference setter updates the parent's collection and
' copies the parent's key into its own foreign-key field.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel


''' <summary>
''' Entity for one news row; it is the child of an area through noticeAreaID and the parent of
''' tag-cloud and vote rows that point back to it through their noticiaID.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Noticias")>  _
Public Class Tb_Noticia
	Implements INotifyPropertyChanging, INotifyPropertyChanged


	''' <summary>
	''' One shared instance with an empty property name is reused for every PropertyChanging event,
	''' so listeners learn only that this object is about to change, not which property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _noticeID As Integer
	
	Private _noticeGuid As System.Guid
	
	Private _noticeAreaID As Integer
	
	Private _noticeImage As String
	
	Private _noticeTitle As String
	
	Private _noticeIntro As String
	
	Private _noticeContent As String
	
	Private _noticeMetaKeywords As String
	
	Private _noticeMasterPage As String
	
	Private _noticeHits As Integer
	
	Private _noticeDisplay As Boolean
	
	Private _noticeDateCreated As Date
	
	Private _noticeDateModified As Date
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	''' <summary>
	''' Child collections; LINQ to SQL fills them lazily from rows whose noticiaID equals this
	''' noticeID.
	''' </summary>
	Private _Tb_Noticias_TagClouds As EntitySet(Of Tb_Noticias_TagCloud)
	
	Private _Tb_Noticias_Votes As EntitySet(Of Tb_Noticias_Vote)
	
	''' <summary>
	''' Holds the parent area; starts empty with HasLoadedOrAssignedValue false until it is loaded
	''' or assigned.
	''' </summary>
	Private _Tb_Noticias_Area As EntityRef(Of Tb_Noticias_Area)

	''' <summary>
	''' The collections are created with attach/detach callbacks so that adding or removing a child
	''' through either collection also sets or clears that child's back-reference.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._Tb_Noticias_TagClouds = New EntitySet(Of Tb_Noticias_TagCloud)(AddressOf Me.attach_Tb_Noticias_TagClouds, AddressOf Me.detach_Tb_Noticias_TagClouds)
		Me._Tb_Noticias_Votes = New EntitySet(Of Tb_Noticias_Vote)(AddressOf Me.attach_Tb_Noticias_Votes, AddressOf Me.detach_Tb_Noticias_Votes)
		Me._Tb_Noticias_Area = New EntityRef(Of Tb_Noticias_Area)
	End Sub
	
	''' <summary>
	''' Identity primary key: the database generates it, and AutoSync.OnInsert writes the new value
	''' back into _noticeID after an insert. Because Storage names the field, LINQ to SQL reads and
	''' writes the field directly, so loading rows raises no change events.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeID() As Integer
		Get
			Return Me._noticeID
		End Get
		Set
			' Each scalar setter follows this pattern: an equal value is ignored, and only a real
			' change raises PropertyChanging before the write and PropertyChanged with the
			' property's name after it.
			If ((Me._noticeID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._noticeID = value
				Me.SendPropertyChanged("noticeID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeGuid", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeGuid() As System.Guid
		Get
			Return Me._noticeGuid
		End Get
		Set
			If ((Me._noticeGuid = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._noticeGuid = value
				Me.SendPropertyChanged("noticeGuid")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeAreaID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeAreaID() As Integer
		Get
			Return Me._noticeAreaID
		End Get
		Set
			If ((Me._noticeAreaID = value)  _
						= false) Then
				' Once the area reference has been loaded or assigned, the key may only change
				' through Tb_Noticias_Area, so that key and reference cannot disagree. For
				' example, after Tb_Noticias_Area = an area, setting noticeAreaID to 5 throws.
				If Me._Tb_Noticias_Area.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._noticeAreaID = value
				Me.SendPropertyChanged("noticeAreaID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeImage", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeImage() As String
		Get
			Return Me._noticeImage
		End Get
		Set
			' The shared String.Equals accepts Nothing on either side and compares ordinally, so
			' Nothing to Nothing counts as unchanged, while Nothing to an empty string counts as a
			' change.
			If (String.Equals(Me._noticeImage, value) = false) Then
				Me.SendPropertyChanging
				Me._noticeImage = value
				Me.SendPropertyChanged("noticeImage")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeTitle", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeTitle() As String
		Get
			Return Me._noticeTitle
		End Get
		Set
			If (String.Equals(Me._noticeTitle, value) = false) Then
				Me.SendPropertyChanging
				Me._noticeTitle = value
				Me.SendPropertyChanged("noticeTitle")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeIntro", DbType:="NVarChar(500) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeIntro() As String
		Get
			Return Me._noticeIntro
		End Get
		Set
			If (String.Equals(Me._noticeIntro, value) = false) Then
				Me.SendPropertyChanging
				Me._noticeIntro = value
				Me.SendPropertyChanged("noticeIntro")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeContent", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeContent() As String
		Get
			Return Me._noticeContent
		End Get
		Set
			If (String.Equals(Me._noticeContent, value) = false) Then
				Me.SendPropertyChanging
				Me._noticeContent = value
				Me.SendPropertyChanged("noticeContent")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeMetaKeywords", DbType:="NVarChar(450) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeMetaKeywords() As String
		Get
			Return Me._noticeMetaKeywords
		End Get
		Set
			If (String.Equals(Me._noticeMetaKeywords, value) = false) Then
				Me.SendPropertyChanging
				Me._noticeMetaKeywords = value
				Me.SendPropertyChanged("noticeMetaKeywords")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeMasterPage", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeMasterPage() As String
		Get
			Return Me._noticeMasterPage
		End Get
		Set
			If (String.Equals(Me._noticeMasterPage, value) = false) Then
				Me.SendPropertyChanging
				Me._noticeMasterPage = value
				Me.SendPropertyChanged("noticeMasterPage")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeHits", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeHits() As Integer
		Get
			Return Me._noticeHits
		End Get
		Set
			If ((Me._noticeHits = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._noticeHits = value
				Me.SendPropertyChanged("noticeHits")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeDisplay", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeDisplay() As Boolean
		Get
			Return Me._noticeDisplay
		End Get
		Set
			If ((Me._noticeDisplay = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._noticeDisplay = value
				Me.SendPropertyChanged("noticeDisplay")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeDateCreated", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeDateCreated() As Date
		Get
			Return Me._noticeDateCreated
		End Get
		Set
			If ((Me._noticeDateCreated = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._noticeDateCreated = value
				Me.SendPropertyChanged("noticeDateCreated")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeDateModified", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeDateModified() As Date
		Get
			Return Me._noticeDateModified
		End Get
		Set
			If ((Me._noticeDateModified = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._noticeDateModified = value
				Me.SendPropertyChanged("noticeDateModified")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Unlike verCol, this column is not marked as the version, so LINQ to SQL neither generates
	''' nor compares it; it holds whatever value the code assigns.
	''' </summary>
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
	
	''' <summary>
	''' Rowversion column that the database changes on every write. IsVersion makes LINQ to SQL use
	''' it alone for optimistic concurrency (every other column has UpdateCheck.Never), and
	''' AutoSync.Always reloads it after each insert and update.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Object.Equals tolerates Nothing on either side and defers to Binary's own equality
			' when both are set.
			If (System.Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	''' <summary>
	''' One-to-many link: the children are the TagCloud rows whose noticiaID matches this row's
	''' noticeID.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Noticia_Tb_Noticias_TagCloud", Storage:="_Tb_Noticias_TagClouds", ThisKey:="noticeID", OtherKey:="noticiaID")>  _
	Public Property Tb_Noticias_TagClouds() As EntitySet(Of Tb_Noticias_TagCloud)
		Get
			Return Me._Tb_Noticias_TagClouds
		End Get
		Set
			' Assign replaces the contents of the existing set rather than the set itself, so the
			' callbacks wired in the constructor stay in effect.
			Me._Tb_Noticias_TagClouds.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Noticia_Tb_Noticias_Vote", Storage:="_Tb_Noticias_Votes", ThisKey:="noticeID", OtherKey:="noticiaID")>  _
	Public Property Tb_Noticias_Votes() As EntitySet(Of Tb_Noticias_Vote)
		Get
			Return Me._Tb_Noticias_Votes
		End Get
		Set
			Me._Tb_Noticias_Votes.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' Foreign-key side of the area link: this row's noticeAreaID refers to the area's
	''' noticeAreaID.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Noticias_Area_Tb_Noticia", Storage:="_Tb_Noticias_Area", ThisKey:="noticeAreaID", OtherKey:="noticeAreaID", IsForeignKey:=true)>  _
	Public Property Tb_Noticias_Area() As Tb_Noticias_Area
		Get
			Return Me._Tb_Noticias_Area.Entity
		End Get
		Set
			Dim previousValue As Tb_Noticias_Area = Me._Tb_Noticias_Area.Entity
			' The second test lets an assignment go ahead while the reference has never been
			' loaded or assigned, so assigning Nothing to a fresh object still marks the reference
			' as assigned and sets the key to zero.
			If ((System.Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Noticias_Area.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' The reference is cleared before the old parent's collection is told, so the
				' detach callback that calls back into this setter finds Nothing equal to Nothing
				' on an assigned reference and returns at once instead of recursing. For example,
				' moving a news item from area 3 to area 7 first drops it from area 3's list
				' without a second round of events.
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Noticias_Area.Entity = Nothing
					previousValue.Tb_Noticias.Remove(Me)
				End If
				' The new parent is stored before Add, so the attach callback's call back into
				' this setter sees the same value and does nothing; the key field is then written
				' directly because the noticeAreaID setter would throw now that the reference
				' holds a value. In the example, _noticeAreaID becomes 7.
				Me._Tb_Noticias_Area.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Noticias.Add(Me)
					Me._noticeAreaID = value.noticeAreaID
				Else
					' CType(Nothing, Integer) is 0, so detaching from any area leaves a key of 0.
					Me._noticeAreaID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Noticias_Area")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before a value changes; skipped when nothing has subscribed.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Raised after a value changes with the property's name, so bound listeners can refresh just
	''' that value.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Called when a tag-cloud entry is added to this row's collection; the collection is announced
	''' as changing, then the entry's own reference setter points it here and copies this noticeID
	''' into its noticiaID.
	''' </summary>
	Private Sub attach_Tb_Noticias_TagClouds(ByVal entity As Tb_Noticias_TagCloud)
		Me.SendPropertyChanging
		entity.Tb_Noticia = Me
	End Sub
	
	''' <summary>
	''' Called on removal; the entry's reference setter clears its back-reference and sets its
	''' noticiaID to 0.
	''' </summary>
	Private Sub detach_Tb_Noticias_TagClouds(ByVal entity As Tb_Noticias_TagCloud)
		Me.SendPropertyChanging
		entity.Tb_Noticia = Nothing
	End Sub
	
	Private Sub attach_Tb_Noticias_Votes(ByVal entity As Tb_Noticias_Vote)
		Me.SendPropertyChanging
		entity.Tb_Noticia = Me
	End Sub
	
	Private Sub detach_Tb_Noticias_Votes(ByVal entity As Tb_Noticias_Vote)
		Me.SendPropertyChanging
		entity.Tb_Noticia = Nothing
	End Sub
End Class

''' <summary>
''' Entity for one area row; it is the parent side of the news-item link and holds no foreign key of
''' its own.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Noticias_Areas")>  _
Public Class Tb_Noticias_Area
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _noticeAreaID As Integer
	
	Private _noticeAreaName As String
	
	Private _noticeAreaDisplay As Boolean
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Noticias As EntitySet(Of Tb_Noticia)

	Public Sub New()
		MyBase.New
		Me._Tb_Noticias = New EntitySet(Of Tb_Noticia)(AddressOf Me.attach_Tb_Noticias, AddressOf Me.detach_Tb_Noticias)
	End Sub
	
	''' <summary>
	''' Identity key filled back in after insert. There is no reference guard here because this is
	''' the referenced side, but changing it does not rewrite the noticeAreaID already copied into
	''' child news items.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeAreaID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeAreaID() As Integer
		Get
			Return Me._noticeAreaID
		End Get
		Set
			If ((Me._noticeAreaID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._noticeAreaID = value
				Me.SendPropertyChanged("noticeAreaID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeAreaName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeAreaName() As String
		Get
			Return Me._noticeAreaName
		End Get
		Set
			If (String.Equals(Me._noticeAreaName, value) = false) Then
				Me.SendPropertyChanging
				Me._noticeAreaName = value
				Me.SendPropertyChanged("noticeAreaName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_noticeAreaDisplay", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property noticeAreaDisplay() As Boolean
		Get
			Return Me._noticeAreaDisplay
		End Get
		Set
			If ((Me._noticeAreaDisplay = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._noticeAreaDisplay = value
				Me.SendPropertyChanged("noticeAreaDisplay")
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
	
	''' <summary>
	''' Lists the news items whose noticeAreaID equals this area's key; edits flow through the
	''' attach/detach callbacks below.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Noticias_Area_Tb_Noticia", Storage:="_Tb_Noticias", ThisKey:="noticeAreaID", OtherKey:="noticeAreaID")>  _
	Public Property Tb_Noticias() As EntitySet(Of Tb_Noticia)
		Get
			Return Me._Tb_Noticias
		End Get
		Set
			Me._Tb_Noticias.Assign(value)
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
	
	''' <summary>
	''' Adding a news item here sets its Tb_Noticias_Area, which moves it out of any earlier area
	''' and copies this area's key into it.
	''' </summary>
	Private Sub attach_Tb_Noticias(ByVal entity As Tb_Noticia)
		Me.SendPropertyChanging
		entity.Tb_Noticias_Area = Me
	End Sub
	
	''' <summary>
	''' Removing a news item here sets its area to Nothing, which zeroes its noticeAreaID.
	''' </summary>
	Private Sub detach_Tb_Noticias(ByVal entity As Tb_Noticia)
		Me.SendPropertyChanging
		entity.Tb_Noticias_Area = Nothing
	End Sub
End Class

''' <summary>
''' Entity for one tag-cloud entry; it belongs to one news item through noticiaID and is the parent
''' of client rows linked by tagID.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Noticias_TagCloud")>  _
Public Class Tb_Noticias_TagCloud
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _tagID As Integer
	
	Private _tagName As String
	
	Private _noticiaID As Integer
	
	Private _tagAproved As Boolean
	
	Private _tagDate As Date
	
	''' <summary>
	''' Stored as BigInt, so the hit count is a Long rather than an Integer.
	''' </summary>
	Private _tagHits As Long
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Noticias_TagCloud_Clientes As EntitySet(Of Tb_Noticias_TagCloud_Cliente)
	
	Private _Tb_Noticia As EntityRef(Of Tb_Noticia)

	Public Sub New()
		MyBase.New
		Me._Tb_Noticias_TagCloud_Clientes = New EntitySet(Of Tb_Noticias_TagCloud_Cliente)(AddressOf Me.attach_Tb_Noticias_TagCloud_Clientes, AddressOf Me.detach_Tb_Noticias_TagCloud_Clientes)
		Me._Tb_Noticia = New EntityRef(Of Tb_Noticia)
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagID() As Integer
		Get
			Return Me._tagID
		End Get
		Set
			If ((Me._tagID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagID = value
				Me.SendPropertyChanged("tagID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagName", DbType:="NVarChar(30) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagName() As String
		Get
			Return Me._tagName
		End Get
		Set
			If (String.Equals(Me._tagName, value) = false) Then
				Me.SendPropertyChanging
				Me._tagName = value
				Me.SendPropertyChanged("tagName")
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
				' Same guard as on the news item: once the parent reference is loaded or assigned,
				' noticiaID may only change through Tb_Noticia.
				If Me._Tb_Noticia.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._noticiaID = value
				Me.SendPropertyChanged("noticiaID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagAproved", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagAproved() As Boolean
		Get
			Return Me._tagAproved
		End Get
		Set
			If ((Me._tagAproved = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagAproved = value
				Me.SendPropertyChanged("tagAproved")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagDate() As Date
		Get
			Return Me._tagDate
		End Get
		Set
			If ((Me._tagDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagDate = value
				Me.SendPropertyChanged("tagDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagHits", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagHits() As Long
		Get
			Return Me._tagHits
		End Get
		Set
			If ((Me._tagHits = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagHits = value
				Me.SendPropertyChanged("tagHits")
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
	
	''' <summary>
	''' Children are the client rows whose tagID matches this entry's tagID.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Noticias_TagCloud_Tb_Noticias_TagCloud_Cliente", Storage:="_Tb_Noticias_TagCloud_Clientes", ThisKey:="tagID", OtherKey:="tagID")>  _
	Public Property Tb_Noticias_TagCloud_Clientes() As EntitySet(Of Tb_Noticias_TagCloud_Cliente)
		Get
			Return Me._Tb_Noticias_TagCloud_Clientes
		End Get
		Set
			Me._Tb_Noticias_TagCloud_Clientes.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' DeleteOnNull makes LINQ to SQL delete this entry on submit when its Tb_Noticia is set to
	''' Nothing, so removing an entry from a news item's collection deletes the row instead of
	''' leaving it with noticiaID 0.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Noticia_Tb_Noticias_TagCloud", Storage:="_Tb_Noticia", ThisKey:="noticiaID", OtherKey:="noticeID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Noticia() As Tb_Noticia
		Get
			Return Me._Tb_Noticia.Entity
		End Get
		Set
			' Works the same way as the news item's area setter: clear first, remove from the old
			' parent, store the new parent, add to its collection, then copy its noticeID into
			' _noticiaID, or 0 when there is no parent.
			Dim previousValue As Tb_Noticia = Me._Tb_Noticia.Entity
			If ((System.Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Noticia.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Noticia.Entity = Nothing
					previousValue.Tb_Noticias_TagClouds.Remove(Me)
				End If
				Me._Tb_Noticia.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Noticias_TagClouds.Add(Me)
					Me._noticiaID = value.noticeID
				Else
					Me._noticiaID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Noticia")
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
	
	''' <summary>
	''' Adding a client row here points that row's Tb_Noticias_TagCloud at this entry.
	''' </summary>
	Private Sub attach_Tb_Noticias_TagCloud_Clientes(ByVal entity As Tb_Noticias_TagCloud_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Noticias_TagCloud = Me
	End Sub
	
	''' <summary>
	''' Removing a client row clears its Tb_Noticias_TagCloud reference.
	''' </summary>
	Private Sub detach_Tb_Noticias_TagCloud_Clientes(ByVal entity As Tb_Noticias_TagCloud_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Noticias_TagCloud = Nothing
	End Sub
End Class
