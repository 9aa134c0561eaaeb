' Maps each row of dbo.Tb_Departamentos_TagCloud to an object that LINQ to SQL can read, track and
' write back. Each setter raises PropertyChanging before and PropertyChanged after a real change,
' so a listening DataContext learns which entities to update. The Tb_Departamento reference and
' the departID column describe one link: assigning the reference rewrites departID, and direct
' writes to departID are refused once the reference is loaded or assigned. Conflicting updates are
' detected through the rowversion column verCol.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name := "dbo.Tb_Departamentos_TagCloud")>  _
Public Class Tb_Departamentos_TagCloud
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Every PropertyChanging raised here reuses this one empty-named argument instead of
	''' allocating one per change, so listeners are not told which member is changing.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _tagID As Integer
	
	Private _tagName As String
	
	Private _departID As Integer
	
	Private _tagAproved As Boolean
	
	Private _tagDate As Date
	
	Private _tagHits As Long
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Departamento As EntityRef(Of Tb_Departamento)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Departamento = CType(Nothing,EntityRef(Of Tb_Departamento))
	End Sub
	
	''' <summary>
	''' The database assigns tagID as an identity, and AutoSync.OnInsert makes LINQ to SQL copy the
	''' generated value back here after the insert.
	''' </summary>
	<Column(Storage:="_tagID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagID() As Integer
		Get
			Return Me._tagID
		End Get
		Set
			' Only a differing value counts as a change. Setting 5 over 5 raises nothing, while
			' setting 6 over 5 raises PropertyChanging, stores 6, then raises
			' PropertyChanged("tagID").
			If ((Me._tagID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagID = value
				Me.SendPropertyChanged("tagID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_tagName", DbType:="NVarChar(30) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Column(Storage:="_departID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property departID() As Integer
		Get
			Return Me._departID
		End Get
		Set
			If ((Me._departID = value)  _
						= false) Then
				' Once the Tb_Departamento reference is loaded or assigned, a new departID would
				' contradict it, so the write throws and the link must be moved through
				' Tb_Departamento. An equal value returns before reaching this check.
				If Me._Tb_Departamento.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._departID = value
				Me.SendPropertyChanged("departID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_tagAproved", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Column(Storage:="_tagDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagDate() As Date
		Get
			Return Me._tagDate
		End Get
		Set
			If(DateTime.Compare(Me._tagDate, value) <> 0) Then
				Me.SendPropertyChanging
				Me._tagDate = value
				Me.SendPropertyChanged("tagDate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_tagHits", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
	
	''' <summary>
	''' The database generates verCol on each write, and AutoSync.Always rereads it after insert and
	''' update. As the version member it is the value compared to detect conflicting updates, which
	''' is why every column here says UpdateCheck.Never.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true _
				, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Association(Name:="Tb_Departamento_Tb_Departamentos_TagCloud", Storage:="_Tb_Departamento", ThisKey:="departID", OtherKey:="departID", IsForeignKey:=true, DeleteRule:="CASCADE", DeleteOnNull:=true)>  _
	Public Property Tb_Departamento() As Tb_Departamento
		Get
			Return Me._Tb_Departamento.Entity
		End Get
		Set
			Dim previousValue As Tb_Departamento = Me._Tb_Departamento.Entity
			' The setter also runs when the values are equal if nothing has been loaded or
			' assigned yet. So assigning Nothing to a fresh instance still marks the reference as
			' assigned and sets departID to 0.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Departamento.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' The reference is cleared before Remove, and the new entity is stored before
					' Add. Any callback from the department's collection that writes back to this
					' property then finds an equal value and returns without repeating the work.
					Me._Tb_Departamento.Entity = Nothing
					previousValue.Tb_Departamentos_TagClouds.Remove(Me)
				End If
				Me._Tb_Departamento.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Departamentos_TagClouds.Add(Me)
					Me._departID = value.departID
				Else
					' With no department the key falls back to 0, and DeleteOnNull on the
					' association makes LINQ to SQL delete this row at SubmitChanges.
					Me._departID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Departamento")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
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
End Class
