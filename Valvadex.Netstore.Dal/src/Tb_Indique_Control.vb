''' <summary>
''' Maps one row of dbo.Tb_Indique_Control for LINQ to SQL. It holds sender and recipient names and
''' e-mail addresses, a subject and body, an integer indicateType, a send date, a read flag with its
''' date, and clienteID. Every setter raises PropertyChanging, writes the field and raises
''' PropertyChanged only when the value actually differs, which lets the DataContext track edits.
''' clienteID is a plain integer column with no mapped association, so it can be reassigned at any
''' time. Concurrency on update and delete rests on the rowversion column verCol.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Indique_Control")> _
Public Class Tb_Indique_Control
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' A single shared argument object with an empty property name is reused for every
	''' PropertyChanging event, so handlers learn that something will change but not what.
	''' </summary>
	Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _indicateID As Integer
	
	Private _clienteID As Integer
	
	Private _indicateFromName As String
	
	Private _indicateFromEmail As String
	
	Private _indicateToName As String
	
	Private _indicateToEmail As String
	
	Private _indicateToSubject As String
	
	Private _indicateToBody As String
	
	Private _indicateType As Integer
	
	Private _indicateDate As Date
	
	Private _indicateRead As Boolean
	
	Private _indicateReadDate As Date
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' IDENTITY key generated on insert and copied back into _indicateID by AutoSync.OnInsert after
	''' SubmitChanges; a new object reads 0 until then.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indicateID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property indicateID() As Integer
		Get
			Return Me._indicateID
		End Get
		Set
			' Setting the value already held raises nothing and leaves the row unmarked, e.g.
			' assigning 40 to an indicateID of 40.
			If ((Me._indicateID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._indicateID = value
				Me.SendPropertyChanged("indicateID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Plain column: no reference object is mapped, so the setter never throws, and nothing here
	''' checks that the value names an existing row.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property clienteID() As Integer
		Get
			Return Me._clienteID
		End Get
		Set
			If ((Me._clienteID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._clienteID = value
				Me.SendPropertyChanged("clienteID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indicateFromName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property indicateFromName() As String
		Get
			Return Me._indicateFromName
		End Get
		Set
			' The shared String.Equals is ordinal and case-sensitive, so a change of letter case
			' alone raises both events; Nothing equals Nothing.
			If (String.Equals(Me._indicateFromName, value) = false) Then
				Me.SendPropertyChanging
				Me._indicateFromName = value
				Me.SendPropertyChanged("indicateFromName")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The 100-character limit comes from the mapping only; the setter accepts a string of any
	''' length.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indicateFromEmail", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property indicateFromEmail() As String
		Get
			Return Me._indicateFromEmail
		End Get
		Set
			If (String.Equals(Me._indicateFromEmail, value) = false) Then
				Me.SendPropertyChanging
				Me._indicateFromEmail = value
				Me.SendPropertyChanged("indicateFromEmail")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indicateToName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property indicateToName() As String
		Get
			Return Me._indicateToName
		End Get
		Set
			If (String.Equals(Me._indicateToName, value) = false) Then
				Me.SendPropertyChanging
				Me._indicateToName = value
				Me.SendPropertyChanged("indicateToName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indicateToEmail", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property indicateToEmail() As String
		Get
			Return Me._indicateToEmail
		End Get
		Set
			If (String.Equals(Me._indicateToEmail, value) = false) Then
				Me.SendPropertyChanging
				Me._indicateToEmail = value
				Me.SendPropertyChanged("indicateToEmail")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indicateToSubject", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property indicateToSubject() As String
		Get
			Return Me._indicateToSubject
		End Get
		Set
			If (String.Equals(Me._indicateToSubject, value) = false) Then
				Me.SendPropertyChanging
				Me._indicateToSubject = value
				Me.SendPropertyChanged("indicateToSubject")
			End If
		End Set
	End Property
	
	''' <summary>
	''' NVarChar(MAX) sets no practical length limit, and each assignment compares the whole old and
	''' new text before deciding whether anything changed.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indicateToBody", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property indicateToBody() As String
		Get
			Return Me._indicateToBody
		End Get
		Set
			If (String.Equals(Me._indicateToBody, value) = false) Then
				Me.SendPropertyChanging
				Me._indicateToBody = value
				Me.SendPropertyChanged("indicateToBody")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Any integer is accepted; this class attaches no meaning or range to the value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indicateType", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property indicateType() As Integer
		Get
			Return Me._indicateType
		End Get
		Set
			If ((Me._indicateType = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._indicateType = value
				Me.SendPropertyChanged("indicateType")
			End If
		End Set
	End Property
	
	''' <summary>
	''' SmallDateTime keeps whole minutes, so seconds are rounded on storage: 10:15:20 is saved as
	''' 10:15. The in-memory value keeps its seconds until the row is re-read, because no AutoSync
	''' is set.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indicateDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property indicateDate() As Date
		Get
			Return Me._indicateDate
		End Get
		Set
			If ((Me._indicateDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._indicateDate = value
				Me.SendPropertyChanged("indicateDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' indicateRead and indicateReadDate are set independently; neither setter updates the other
	''' field.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indicateRead", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property indicateRead() As Boolean
		Get
			Return Me._indicateRead
		End Get
		Set
			If ((Me._indicateRead = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._indicateRead = value
				Me.SendPropertyChanged("indicateRead")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Also NOT NULL SmallDateTime, so a row must carry a value here even while indicateRead is
	''' False. Date's default value lies below the range SmallDateTime accepts, so it must be set to
	''' a real value before the row is submitted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_indicateReadDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property indicateReadDate() As Date
		Get
			Return Me._indicateReadDate
		End Get
		Set
			If ((Me._indicateReadDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._indicateReadDate = value
				Me.SendPropertyChanged("indicateReadDate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Ordinary integer column, neither generated nor checked for conflicts, so the caller's value
	''' is written as is.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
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
	''' Database-generated rowversion. IsVersion puts it in the WHERE clause of updates and deletes,
	''' so a row changed elsewhere since it was read makes SubmitChanges report a conflict.
	''' AutoSync.Always reloads it after each insert and update.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Binary compares by content, so a new Binary with the same bytes does not count as a
			' change.
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Each setter calls this before writing its field, so the tracker can record the old value
	''' first.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' The event arguments, which carry the property's name, are built only when a handler is
	''' attached.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
