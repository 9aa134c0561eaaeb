' Maps one row of dbo.Tb_CallCenter_Control to an object that LINQ to SQL can track for changes.
' Each column setter compares the new value with the old one, raises PropertyChanging, stores the
' value, then raises PropertyChanged with the property name. The two foreign-key references,
' Tb_Pedido and Tb_Cliente, keep pedidoID and clienteID in step with the entity they point to.
' Their setters also add this row to, or remove it from, the other side's Tb_CallCenter_Controls
' collection so that both ends agree. The child Tb_CallCenter_Call rows live in an EntitySet whose
' attach and detach callbacks set each call's back-reference. Every column has UpdateCheck.Never,
' so verCol is the only column used to detect conflicts on update.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_CallCenter_Control")>  _
Public Class Tb_CallCenter_Control
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' A single shared args object with an empty property name is reused by every
	''' SendPropertyChanging call. Raising the pre-change event therefore allocates nothing, but it
	''' also never says which property is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _callControlID As Integer
	
	Private _clienteID As Integer
	
	Private _pedidoID As Long
	
	Private _callControlClientName As String
	
	Private _callControlClientEmail As String
	
	Private _callControlClientPhone1 As String
	
	Private _callControlClientPhone2 As String
	
	Private _callControlClientPhone3 As String
	
	Private _callControlCallDate As Date
	
	Private _callControlOperator As Integer
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_CallCenter_Calls As EntitySet(Of Tb_CallCenter_Call)
	
	Private _Tb_Pedido As EntityRef(Of Tb_Pedido)
	
	Private _Tb_Cliente As EntityRef(Of Tb_Cliente)
	
	Public Sub New()
		MyBase.New
		' The EntitySet is given the attach and detach callbacks, so adding a call to
		' Tb_CallCenter_Calls or removing one rewires that call's back-reference. Both EntityRefs
		' start empty, so HasLoadedOrAssignedValue stays false until a parent is loaded or
		' assigned.
		Me._Tb_CallCenter_Calls = New EntitySet(Of Tb_CallCenter_Call)(AddressOf Me.attach_Tb_CallCenter_Calls, AddressOf Me.detach_Tb_CallCenter_Calls)
		Me._Tb_Pedido = New EntityRef(Of Tb_Pedido)()
		Me._Tb_Cliente = New EntityRef(Of Tb_Cliente)()
	End Sub
	
	''' <summary>
	''' The database assigns this identity key, and AutoSync.OnInsert copies the new value back
	''' after SubmitChanges inserts the row. Child calls join on this key.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callControlID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callControlID() As Integer
		Get
			Return Me._callControlID
		End Get
		Set
			' Because of the equality guard, assigning the value already held raises no events and
			' does not mark the entity as changed.
			If ((Me._callControlID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._callControlID = value
				Me.SendPropertyChanged("callControlID")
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
				' Once the Tb_Cliente reference is loaded or assigned, the key may only change
				' through that reference. Changing the raw ID here throws, so the key and the
				' referenced entity cannot disagree.
				If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._clienteID = value
				Me.SendPropertyChanged("clienteID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoID", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoID() As Long
		Get
			Return Me._pedidoID
		End Get
		Set
			If ((Me._pedidoID = value)  _
						= false) Then
				' Same rule as clienteID: after Tb_Pedido is loaded or assigned, the key can only
				' follow the reference and cannot be set directly.
				If Me._Tb_Pedido.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._pedidoID = value
				Me.SendPropertyChanged("pedidoID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callControlClientName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callControlClientName() As String
		Get
			Return Me._callControlClientName
		End Get
		Set
			' The shared String.Equals compares ordinally and accepts Nothing on either side, so
			' replacing Nothing with Nothing raises no events.
			If (String.Equals(Me._callControlClientName, value) = false) Then
				Me.SendPropertyChanging
				Me._callControlClientName = value
				Me.SendPropertyChanged("callControlClientName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callControlClientEmail", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callControlClientEmail() As String
		Get
			Return Me._callControlClientEmail
		End Get
		Set
			If (String.Equals(Me._callControlClientEmail, value) = false) Then
				Me.SendPropertyChanging
				Me._callControlClientEmail = value
				Me.SendPropertyChanged("callControlClientEmail")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callControlClientPhone1", DbType:="VarChar(25) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callControlClientPhone1() As String
		Get
			Return Me._callControlClientPhone1
		End Get
		Set
			If (String.Equals(Me._callControlClientPhone1, value) = false) Then
				Me.SendPropertyChanging
				Me._callControlClientPhone1 = value
				Me.SendPropertyChanged("callControlClientPhone1")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callControlClientPhone2", DbType:="VarChar(25) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callControlClientPhone2() As String
		Get
			Return Me._callControlClientPhone2
		End Get
		Set
			If (String.Equals(Me._callControlClientPhone2, value) = false) Then
				Me.SendPropertyChanging
				Me._callControlClientPhone2 = value
				Me.SendPropertyChanged("callControlClientPhone2")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callControlClientPhone3", DbType:="VarChar(25) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callControlClientPhone3() As String
		Get
			Return Me._callControlClientPhone3
		End Get
		Set
			If (String.Equals(Me._callControlClientPhone3, value) = false) Then
				Me.SendPropertyChanging
				Me._callControlClientPhone3 = value
				Me.SendPropertyChanged("callControlClientPhone3")
			End If
		End Set
	End Property
	
	''' <summary>
	''' SQL Server keeps a SmallDateTime only to the minute. The stored value is rounded, while this
	''' field keeps whatever Date was assigned.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callControlCallDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callControlCallDate() As Date
		Get
			Return Me._callControlCallDate
		End Get
		Set
			If ((Me._callControlCallDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._callControlCallDate = value
				Me.SendPropertyChanged("callControlCallDate")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_callControlOperator", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property callControlOperator() As Integer
		Get
			Return Me._callControlOperator
		End Get
		Set
			If ((Me._callControlOperator = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._callControlOperator = value
				Me.SendPropertyChanged("callControlOperator")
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
	''' The database writes this rowversion, and AutoSync.Always reloads it after every insert and
	''' update. Because IsVersion is set, LINQ to SQL puts it in the WHERE clause of updates and
	''' deletes and reports a change conflict when the row has changed since it was read.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Binary overrides Equals to compare byte contents, so a reloaded but identical
			' version raises no events.
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_CallCenter_Control_Tb_CallCenter_Call", Storage:="_Tb_CallCenter_Calls", ThisKey:="callControlID", OtherKey:="callControlID")>  _
	Public Property Tb_CallCenter_Calls() As EntitySet(Of Tb_CallCenter_Call)
		Get
			Return Me._Tb_CallCenter_Calls
		End Get
		Set
			' Assign replaces the contents of the existing set rather than the set itself, so the
			' attach and detach callbacks stay wired.
			Me._Tb_CallCenter_Calls.Assign(value)
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Pedido_Tb_CallCenter_Control", Storage:="_Tb_Pedido", ThisKey:="pedidoID", OtherKey:="pedidoID", IsForeignKey:=true)>  _
	Public Property Tb_Pedido() As Tb_Pedido
		Get
			Return Me._Tb_Pedido.Entity
		End Get
		Set
			Dim previousValue As Tb_Pedido = Me._Tb_Pedido.Entity
			' The OrElse branch also runs when the reference was never loaded. Assigning Nothing
			' to an unloaded reference therefore still marks it as assigned and sets the key to 0.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Pedido.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' Entity is cleared before the old parent's collection is touched. If that
					' collection's callback sets this property back to Nothing, it finds equal
					' values and returns instead of recursing.
					Me._Tb_Pedido.Entity = Nothing
					previousValue.Tb_CallCenter_Controls.Remove(Me)
				End If
				Me._Tb_Pedido.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_CallCenter_Controls.Add(Me)
					' The key is written to the field, not through pedidoID, whose setter would
					' now throw because the reference is assigned. For example, a Tb_Pedido with
					' pedidoID 5012 leaves _pedidoID at 5012.
					Me._pedidoID = value.pedidoID
				Else
					' Clearing the reference leaves the key at 0 rather than the old parent's ID.
					Me._pedidoID = CType(0,Long)
				End If
				Me.SendPropertyChanged("Tb_Pedido")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_CallCenter_Control", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=true)>  _
	Public Property Tb_Cliente() As Tb_Cliente
		Get
			Return Me._Tb_Cliente.Entity
		End Get
		Set
			Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' Same ordering as Tb_Pedido: Entity is cleared first so a callback from the
					' parent's collection that sets this property again does not recurse.
					Me._Tb_Cliente.Entity = Nothing
					previousValue.Tb_CallCenter_Controls.Remove(Me)
				End If
				Me._Tb_Cliente.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_CallCenter_Controls.Add(Me)
					' The field is written directly because the clienteID setter would throw once
					' the reference is assigned. A Tb_Cliente with clienteID 77 leaves _clienteID
					' at 77.
					Me._clienteID = value.clienteID
				Else
					Me._clienteID = CType(0,Integer)
				End If
				Me.SendPropertyChanged("Tb_Cliente")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the backing field VB declares for the event. It is Nothing when
        ' nothing is subscribed, so the event is raised only when a handler exists.
        If ((Not (Me.PropertyChangingEvent) Is Nothing) _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Not (Me.PropertyChangedEvent) Is Nothing) _
                    = true) Then
            ' Unlike the changing event, each notification gets new args carrying the property
            ' name.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
	
	Private Sub attach_Tb_CallCenter_Calls(ByVal entity As Tb_CallCenter_Call)
		' The EntitySet calls this when a call is added, and it points that call's
		' Tb_CallCenter_Control at this row.
		Me.SendPropertyChanging
		entity.Tb_CallCenter_Control = Me
	End Sub
	
	Private Sub detach_Tb_CallCenter_Calls(ByVal entity As Tb_CallCenter_Call)
		' The EntitySet calls this when a call is removed, and it clears that call's reference to
		' this row.
		Me.SendPropertyChanging
		entity.Tb_CallCenter_Control = Nothing
	End Sub
End Class
