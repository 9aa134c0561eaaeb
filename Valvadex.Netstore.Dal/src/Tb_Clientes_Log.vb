' Maps a row of dbo.Tb_Clientes_Logs, a dated text entry tied to one Tb_Cliente, to an object that
' LINQ to SQL tracks and saves. Column setters share one sequence guarded by an equality test:
' Changing hook, PropertyChanging, field write, PropertyChanged, Changed hook. The owner is held
' both as the clienteID number and as the Tb_Cliente reference. Once the reference is loaded or
' assigned, only the reference may change the number. Saving checks concurrency through the verCol
' rowversion alone.
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.Tb_Clientes_Logs")> _
Partial Public Class Tb_Clientes_Log
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' Every PropertyChanging raise on every log entry passes this same nameless args object.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _clienteLogID As Integer
	
	Private _clienteID As Integer
	
	Private _clienteLogTextoObservacao As String
	
	Private _clienteLogTextoAnterior As String
	
	Private _clienteLogDatacad As Date
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Cliente As EntityRef(Of Tb_Cliente)
	
	#Region "Extensibility Method Definitions"
	Partial Private Sub OnLoaded()
	End Sub
	Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
	End Sub
	Partial Private Sub OnCreated()
	End Sub
	Partial Private Sub OnclienteLogIDChanging(ByVal value As Integer)
	End Sub
	Partial Private Sub OnclienteLogIDChanged()
	End Sub
	Partial Private Sub OnclienteIDChanging(ByVal value As Integer)
	End Sub
	Partial Private Sub OnclienteIDChanged()
	End Sub
	Partial Private Sub OnclienteLogTextoObservacaoChanging(ByVal value As String)
	End Sub
	Partial Private Sub OnclienteLogTextoObservacaoChanged()
	End Sub
	Partial Private Sub OnclienteLogTextoAnteriorChanging(ByVal value As String)
	End Sub
	Partial Private Sub OnclienteLogTextoAnteriorChanged()
	End Sub
	Partial Private Sub OnclienteLogDatacadChanging(ByVal value As Date)
	End Sub
	Partial Private Sub OnclienteLogDatacadChanged()
	End Sub
	Partial Private Sub Onvoa_versionChanging(ByVal value As Integer)
	End Sub
	Partial Private Sub Onvoa_versionChanged()
	End Sub
	Partial Private Sub OnverColChanging(ByVal value As System.Data.Linq.Binary)
	End Sub
	Partial Private Sub OnverColChanged()
	End Sub
	#End Region
	
	''' <summary>
	''' The owner reference is initialised unassigned before OnCreated runs, so clienteID stays open
	''' to direct assignment on a new entry.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._Tb_Cliente = New EntityRef(Of Tb_Cliente)
		OnCreated
	End Sub
	
	''' <summary>
	''' The database generates this value on insert and AutoSync.OnInsert copies it back; until then
	''' a new entry reads 0.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteLogID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteLogID() As Integer
		Get
			Return Me._clienteLogID
		End Get
		Set
			If ((Me._clienteLogID = value)  _
						= false) Then
				Me.OnclienteLogIDChanging(value)
				Me.SendPropertyChanging
				Me._clienteLogID = value
				Me.SendPropertyChanged("clienteLogID")
				Me.OnclienteLogIDChanged
			End If
			
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteID() As Integer
		Get
			Return Me._clienteID
		End Get
		Set
			If ((Me._clienteID = value)  _
						= false) Then
				' Throws only when the number actually changes while the owner reference is loaded
				' or assigned. To move an entry between clients, assign Tb_Cliente.
				If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.OnclienteIDChanging(value)
				Me.SendPropertyChanging
				Me._clienteID = value
				Me.SendPropertyChanged("clienteID")
				Me.OnclienteIDChanged
			End If
			
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteLogTextoObservacao", DbType:="NVarChar(512)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteLogTextoObservacao() As String
		Get
			Return Me._clienteLogTextoObservacao
		End Get
		Set
			' A nullable Unicode column of up to 512 characters. Nothing and an empty string are
			' distinct values here, so switching between them raises both events.
			If (String.Equals(Me._clienteLogTextoObservacao, value) = false) Then
				Me.OnclienteLogTextoObservacaoChanging(value)
				Me.SendPropertyChanging
				Me._clienteLogTextoObservacao = value
				Me.SendPropertyChanged("clienteLogTextoObservacao")
				Me.OnclienteLogTextoObservacaoChanged
			End If
			
		End Set
	End Property
	
	''' <summary>
	''' A nullable, non-Unicode VarChar(2048) column, four times the length of the observation
	''' column. Text outside the database code page may not be stored as given.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteLogTextoAnterior", DbType:="VarChar(2048)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteLogTextoAnterior() As String
		Get
			Return Me._clienteLogTextoAnterior
		End Get
		Set
			If (String.Equals(Me._clienteLogTextoAnterior, value) = false) Then
				Me.OnclienteLogTextoAnteriorChanging(value)
				Me.SendPropertyChanging
				Me._clienteLogTextoAnterior = value
				Me.SendPropertyChanged("clienteLogTextoAnterior")
				Me.OnclienteLogTextoAnteriorChanged
			End If
			
		End Set
	End Property
	
	''' <summary>
	''' Stored as SmallDateTime, which rounds to the minute, so 10:15:40 assigned here reads back as
	''' 10:16 when the row is reloaded.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteLogDatacad", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteLogDatacad() As Date
		Get
			Return Me._clienteLogDatacad
		End Get
		Set
			If ((Me._clienteLogDatacad = value)  _
						= false) Then
				Me.OnclienteLogDatacadChanging(value)
				Me.SendPropertyChanging
				Me._clienteLogDatacad = value
				Me.SendPropertyChanged("clienteLogDatacad")
				Me.OnclienteLogDatacadChanged
			End If
			
		End Set
	End Property
	
	''' <summary>
	''' Ordinary integer column outside the concurrency check.
	''' </summary>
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
	
	''' <summary>
	''' The database writes this rowversion on every insert and update, and AutoSync.Always reads it
	''' back. As the IsVersion column, it is what updates and deletes test, since all other columns
	''' use UpdateCheck.Never.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.OnverColChanging(value)
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
				Me.OnverColChanged
			End If
			
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Clientes_Log", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Cliente() As Tb_Cliente
		Get
			Return Me._Tb_Cliente.Entity
		End Get
		Set
			Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
			' For example, an entry of client 2 set to client 9 is removed from client 2's
			' Tb_Clientes_Logs, added to client 9's, and _clienteID becomes 9. Reassigning the
			' same loaded client skips the whole block.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' Cleared before Remove so that any call back into this setter during removal
					' finds nothing left to detach.
					Me._Tb_Cliente.Entity = Nothing
					previousValue.Tb_Clientes_Logs.Remove(Me)
				End If
				Me._Tb_Cliente.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Clientes_Logs.Add(Me)
					' Writing the field avoids the clienteID setter, which would throw now that
					' the reference is assigned. Setting Nothing leaves 0, and DeleteOnNull then
					' has LINQ to SQL delete the entry on SubmitChanges.
					Me._clienteID = value.clienteID
				Else
					Me._clienteID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Cliente")
			End If
			
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging() 
		' Handlers are looked up through the event's backing field, and when none are attached no
		' event is raised.
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
		
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String]) 
		' Unlike the changing event, this one carries the property name, and derived classes can
		' override either sender.
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
		
	End Sub
End Class
