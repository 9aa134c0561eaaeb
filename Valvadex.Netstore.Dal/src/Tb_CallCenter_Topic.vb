' Maps one row of dbo.Tb_CallCenter_Topics to a LINQ to SQL entity. It uses the same compare,
' raise PropertyChanging, store, raise PropertyChanged pattern in every column setter. The only
' association is the one-to-many set of Tb_CallCenter_Call rows keyed by callTopicID. Its
' EntitySet callbacks set or clear each call's Tb_CallCenter_Topic when a call is added or
' removed. Conflicts on update are detected only through the rowversion verCol, because every
' other column is marked UpdateCheck.Never.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_CallCenter_Topics")>  _
Public Class Tb_CallCenter_Topic
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' One shared args object with an empty name serves every changing notification, so the event
	''' does not identify the property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _callTopicID As Integer
	
	Private _callTopicName As String
	
	Private _callTopicDescription As String
	
	Private _callTopicTags As String
	
	Private _callTopicPublic As Boolean
	
	Private _callTopicHits As Integer
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_CallCenter_Calls As EntitySet(Of Tb_CallCenter_Call)
	
	Public Sub New()
		MyBase.New
		' The callbacks let the set keep each added or removed call's back-reference in step with
		' this topic.
		Me._Tb_CallCenter_Calls = New EntitySet(Of Tb_CallCenter_Call)(AddressOf Me.attach_Tb_CallCenter_Calls, AddressOf Me.detach_Tb_CallCenter_Calls)
	End Sub
	
	''' <summary>
	''' The database generates this identity key, and AutoSync.OnInsert copies it back after insert.
	''' Calls join to this topic through it.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callTopicID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callTopicID() As Integer
		Get
			Return Me._callTopicID
		End Get
		Set
			If ((Me._callTopicID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._callTopicID = value
				Me.SendPropertyChanged("callTopicID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callTopicName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callTopicName() As String
		Get
			Return Me._callTopicName
		End Get
		Set
			If (String.Equals(Me._callTopicName, value) = false) Then
				Me.SendPropertyChanging
				Me._callTopicName = value
				Me.SendPropertyChanged("callTopicName")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Unlike callTopicName, this column and callTopicTags allow NULL, so Nothing is a valid value
	''' to store.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callTopicDescription", DbType:="NVarChar(450)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callTopicDescription() As String
		Get
			Return Me._callTopicDescription
		End Get
		Set
			If (String.Equals(Me._callTopicDescription, value) = false) Then
				Me.SendPropertyChanging
				Me._callTopicDescription = value
				Me.SendPropertyChanged("callTopicDescription")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callTopicTags", DbType:="NVarChar(450)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callTopicTags() As String
		Get
			Return Me._callTopicTags
		End Get
		Set
			If (String.Equals(Me._callTopicTags, value) = false) Then
				Me.SendPropertyChanging
				Me._callTopicTags = value
				Me.SendPropertyChanged("callTopicTags")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callTopicPublic", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callTopicPublic() As Boolean
		Get
			Return Me._callTopicPublic
		End Get
		Set
			' Setting the same Boolean again raises no events, so the entity is not marked as
			' changed.
			If ((Me._callTopicPublic = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._callTopicPublic = value
				Me.SendPropertyChanged("callTopicPublic")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callTopicHits", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callTopicHits() As Integer
		Get
			Return Me._callTopicHits
		End Get
		Set
			' The setter only stores the count. Any change to it must be assigned here and saved
			' through a DataContext.
			If ((Me._callTopicHits = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._callTopicHits = value
				Me.SendPropertyChanged("callTopicHits")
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
	
	''' <summary>
	''' The database writes this rowversion, and AutoSync.Always refreshes it after each insert and
	''' update. IsVersion makes updates and deletes fail with a conflict if the row changed since it
	''' was read.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Binary.Equals compares bytes, so an unchanged version raises nothing.
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_CallCenter_Topic_Tb_CallCenter_Call", Storage:="_Tb_CallCenter_Calls", ThisKey:="callTopicID", OtherKey:="callTopicID")>  _
	Public Property Tb_CallCenter_Calls() As EntitySet(Of Tb_CallCenter_Call)
		Get
			Return Me._Tb_CallCenter_Calls
		End Get
		Set
			' Assign refills the existing set, which keeps the attach and detach callbacks in
			' place.
			Me._Tb_CallCenter_Calls.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
        ' Events are raised only when a handler is subscribed, which the compiler-declared
        ' PropertyChangingEvent field shows.
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    = true) Then
            ' Each notification carries the changed property's name in a new args object.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
	
	Private Sub attach_Tb_CallCenter_Calls(ByVal entity As Tb_CallCenter_Call)
		' Raises the changing event first, then points the added call at this topic.
		Me.SendPropertyChanging
		entity.Tb_CallCenter_Topic = Me
	End Sub
	
	Private Sub detach_Tb_CallCenter_Calls(ByVal entity As Tb_CallCenter_Call)
		' Raises the changing event first, then clears the removed call's topic reference.
		Me.SendPropertyChanging
		entity.Tb_CallCenter_Topic = Nothing
	End Sub
End Class
