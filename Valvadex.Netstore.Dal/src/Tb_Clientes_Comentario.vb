' Maps a row of dbo.Tb_Clientes_Comentarios to an object that LINQ to SQL can load, track and
' save, linked to its owning Tb_Cliente by clienteID. Each column setter ignores an unchanged
' value. Otherwise it calls its Changing hook, raises PropertyChanging, stores the field, raises
' PropertyChanged and calls its Changed hook. The clienteID field is written both by its own
' property and by the Tb_Cliente reference. Once that reference is loaded or assigned, only the
' reference may change it.
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.Tb_Clientes_Comentarios")> _
Partial Public Class Tb_Clientes_Comentario
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' One shared args object is reused for every PropertyChanging raise, and its empty property
	''' name tells listeners that something on this object will change, not which column.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _comentarioID As Integer
	
	Private _clienteID As Integer
	
	Private _comentarioTexto As String
	
	Private _comentarioData As Date
	
	Private _comentarioPublicar As Boolean
	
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
	Partial Private Sub OncomentarioIDChanging(ByVal value As Integer)
	End Sub
	Partial Private Sub OncomentarioIDChanged()
	End Sub
	Partial Private Sub OnclienteIDChanging(ByVal value As Integer)
	End Sub
	Partial Private Sub OnclienteIDChanged()
	End Sub
	Partial Private Sub OncomentarioTextoChanging(ByVal value As String)
	End Sub
	Partial Private Sub OncomentarioTextoChanged()
	End Sub
	Partial Private Sub OncomentarioDataChanging(ByVal value As Date)
	End Sub
	Partial Private Sub OncomentarioDataChanged()
	End Sub
	Partial Private Sub OncomentarioPublicarChanging(ByVal value As Boolean)
	End Sub
	Partial Private Sub OncomentarioPublicarChanged()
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
	''' The EntityRef starts with no loaded or assigned value, so clienteID can be set freely until
	''' Tb_Cliente is assigned.
	''' </summary>
	Public Sub New()
		MyBase.New
		Me._Tb_Cliente = New EntityRef(Of Tb_Cliente)
		OnCreated
	End Sub
	
	''' <summary>
	''' The database sets this identity key. AutoSync.OnInsert copies it back after the insert, so a
	''' new comment holds 0 until then unless it is set by hand.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_comentarioID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property comentarioID() As Integer
		Get
			Return Me._comentarioID
		End Get
		Set
			If ((Me._comentarioID = value)  _
						= false) Then
				Me.OncomentarioIDChanging(value)
				Me.SendPropertyChanging
				Me._comentarioID = value
				Me.SendPropertyChanged("comentarioID")
				Me.OncomentarioIDChanged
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
				' Once the parent reference is loaded or assigned, the key must follow it, so a
				' direct change throws. To move the comment to another client, assign Tb_Cliente
				' instead.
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_comentarioTexto", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property comentarioTexto() As String
		Get
			Return Me._comentarioTexto
		End Get
		Set
			' The test is ordinal and case-sensitive: "ok" to "OK" counts as a change, as does
			' Nothing to an empty string, while two Nothing values do not. The 255-character limit
			' is not checked here.
			If (String.Equals(Me._comentarioTexto, value) = false) Then
				Me.OncomentarioTextoChanging(value)
				Me.SendPropertyChanging
				Me._comentarioTexto = value
				Me.SendPropertyChanged("comentarioTexto")
				Me.OncomentarioTextoChanged
			End If
			
		End Set
	End Property
	
	''' <summary>
	''' SmallDateTime keeps only whole minutes, so a date reloaded from the table can differ from
	''' the one assigned.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_comentarioData", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property comentarioData() As Date
		Get
			Return Me._comentarioData
		End Get
		Set
			If ((Me._comentarioData = value)  _
						= false) Then
				Me.OncomentarioDataChanging(value)
				Me.SendPropertyChanging
				Me._comentarioData = value
				Me.SendPropertyChanged("comentarioData")
				Me.OncomentarioDataChanged
			End If
			
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_comentarioPublicar", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property comentarioPublicar() As Boolean
		Get
			Return Me._comentarioPublicar
		End Get
		Set
			If ((Me._comentarioPublicar = value)  _
						= false) Then
				Me.OncomentarioPublicarChanging(value)
				Me.SendPropertyChanging
				Me._comentarioPublicar = value
				Me.SendPropertyChanged("comentarioPublicar")
				Me.OncomentarioPublicarChanged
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
	
	''' <summary>
	''' The database stamps this rowversion on every write. IsVersion makes updates and deletes
	''' check it, so a row changed elsewhere causes a conflict, and AutoSync.Always reads the new
	''' stamp back. Every column is set to UpdateCheck.Never, so this is the only concurrency check.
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Clientes_Comentario", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Cliente() As Tb_Cliente
		Get
			Return Me._Tb_Cliente.Entity
		End Get
		Set
			' For example, moving a comment from client 5 to client 8 removes it from client 5's
			' Tb_Clientes_Comentarios, adds it to client 8's and sets _clienteID to 8. This object
			' raises PropertyChanged for Tb_Cliente only, not for clienteID. A reference never
			' loaded or assigned always takes its first assignment, even of Nothing.
			Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' The reference is cleared before Remove so that, if removing calls back into
					' this setter, the reference is already Nothing and that call does nothing.
					Me._Tb_Cliente.Entity = Nothing
					previousValue.Tb_Clientes_Comentarios.Remove(Me)
				End If
				Me._Tb_Cliente.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Clientes_Comentarios.Add(Me)
					' The field is written directly because the clienteID setter would now throw.
					' Assigning Nothing sets the key to 0, and DeleteOnNull makes LINQ to SQL
					' delete the orphaned comment on SubmitChanges.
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
		' Nothing is raised when no handler is attached, and derived classes may override how
		' notifications go out.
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
