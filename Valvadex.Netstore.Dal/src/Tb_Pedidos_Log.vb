' Maps rows of dbo.Tb_Pedidos_Logs to objects that LINQ to SQL loads, tracks and saves, each
' linked many-to-one to a Tb_Pedido through pedidoID. Every column setter runs the same sequence:
' it returns early on an unchanged value, then calls the partial Changing hook, raises
' PropertyChanging, stores the value, raises PropertyChanged and calls the partial Changed hook.
' The pedidoID key and the Tb_Pedido reference share state. The key may be written directly only
' while no parent is loaded or assigned, and assigning a parent rewrites the key. Every column
' opts out of update checks, so concurrency rests on verCol.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Table(Name:="dbo.Tb_Pedidos_Logs")>  _
Partial Public Class Tb_Pedidos_Log
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' A single shared instance serves every PropertyChanging event; its property name is empty, so
	''' listeners learn that a change is coming but not to which property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _pedidoLogID As Integer
	
	Private _pedidoID As Long
	
	Private _pedidoLogObservacao As String
	
	Private _pedidoLogTextoAnterior As String
	
	Private _pedidoLogDate As Date
	
	Private _adminID As Integer
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Pedido As EntityRef(Of Tb_Pedido)
	
	#Region "Extensibility Method Definitions"
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnpedidoLogIDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnpedidoLogIDChanged()
    End Sub
    Partial Private Sub OnpedidoIDChanging(ByVal value As Long)
    End Sub
    Partial Private Sub OnpedidoIDChanged()
    End Sub
    Partial Private Sub OnpedidoLogObservacaoChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnpedidoLogObservacaoChanged()
    End Sub
    Partial Private Sub OnpedidoLogTextoAnteriorChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnpedidoLogTextoAnteriorChanged()
    End Sub
    Partial Private Sub OnpedidoLogDateChanging(ByVal value As Date)
    End Sub
    Partial Private Sub OnpedidoLogDateChanged()
    End Sub
    Partial Private Sub OnadminIDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnadminIDChanged()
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
	
	Public Sub New()
		MyBase.New
		' The default EntityRef has no loaded or assigned value, which leaves pedidoID writable
		' until a parent is set.
		Me._Tb_Pedido = CType(Nothing,EntityRef(Of Tb_Pedido))
		OnCreated
	End Sub
	
	''' <summary>
	''' The database fills this identity key on insert and AutoSync.OnInsert copies it back; before
	''' submit it stays 0 unless set.
	''' </summary>
	<Column(Storage:="_pedidoLogID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoLogID() As Integer
		Get
			Return Me._pedidoLogID
		End Get
		Set
			If ((Me._pedidoLogID = value)  _
						= false) Then
				' The Changing hook and event fire before the field is written, so a listener such
				' as the change tracker can still read the old value.
				Me.OnpedidoLogIDChanging(value)
				Me.SendPropertyChanging
				Me._pedidoLogID = value
				Me.SendPropertyChanged("pedidoLogID")
				Me.OnpedidoLogIDChanged
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoID", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoID() As Long
		Get
			Return Me._pedidoID
		End Get
		Set
			If ((Me._pedidoID = value)  _
						= false) Then
				' Once the parent is loaded or assigned, a raw key write would disagree with
				' Tb_Pedido, so it throws; change the parent through Tb_Pedido instead. Writing
				' the current value never throws, since the equality test comes first.
				If Me._Tb_Pedido.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.OnpedidoIDChanging(value)
				Me.SendPropertyChanging
				Me._pedidoID = value
				Me.SendPropertyChanged("pedidoID")
				Me.OnpedidoIDChanged
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoLogObservacao", DbType:="NVarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoLogObservacao() As String
		Get
			Return Me._pedidoLogObservacao
		End Get
		Set
			If (String.Equals(Me._pedidoLogObservacao, value) = false) Then
				Me.OnpedidoLogObservacaoChanging(value)
				Me.SendPropertyChanging
				Me._pedidoLogObservacao = value
				Me.SendPropertyChanged("pedidoLogObservacao")
				Me.OnpedidoLogObservacaoChanged
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoLogTextoAnterior", DbType:="NVarChar(512)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoLogTextoAnterior() As String
		Get
			Return Me._pedidoLogTextoAnterior
		End Get
		Set
			If (String.Equals(Me._pedidoLogTextoAnterior, value) = false) Then
				Me.OnpedidoLogTextoAnteriorChanging(value)
				Me.SendPropertyChanging
				Me._pedidoLogTextoAnterior = value
				Me.SendPropertyChanged("pedidoLogTextoAnterior")
				Me.OnpedidoLogTextoAnteriorChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' SmallDateTime keeps whole minutes, so seconds are lost on save and a reloaded value can
	''' differ from the one assigned.
	''' </summary>
	<Column(Storage:="_pedidoLogDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoLogDate() As Date
		Get
			Return Me._pedidoLogDate
		End Get
		Set
			If ((Me._pedidoLogDate = value)  _
						= false) Then
				Me.OnpedidoLogDateChanging(value)
				Me.SendPropertyChanging
				Me._pedidoLogDate = value
				Me.SendPropertyChanged("pedidoLogDate")
				Me.OnpedidoLogDateChanged
			End If
		End Set
	End Property
	
	<Column(Storage:="_adminID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property adminID() As Integer
		Get
			Return Me._adminID
		End Get
		Set
			If ((Me._adminID = value)  _
						= false) Then
				Me.OnadminIDChanging(value)
				Me.SendPropertyChanging
				Me._adminID = value
				Me.SendPropertyChanged("adminID")
				Me.OnadminIDChanged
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
				Me.Onvoa_versionChanging(value)
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
				Me.Onvoa_versionChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' The database issues a new rowversion on every insert and update, and AutoSync.Always reads
	''' it back; LINQ to SQL compares it to detect concurrent edits.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Association(Name:="Tb_Pedido_Tb_Pedidos_Log", Storage:="_Tb_Pedido", ThisKey:="pedidoID", OtherKey:="pedidoID", IsForeignKey:=true, DeleteRule:="CASCADE", DeleteOnNull:=true)>  _
	Public Property Tb_Pedido() As Tb_Pedido
		Get
			Return Me._Tb_Pedido.Entity
		End Get
		Set
			Dim previousValue As Tb_Pedido = Me._Tb_Pedido.Entity
			' The second test admits the first assignment even when the value matches the current
			' entity, such as Nothing, so the reference becomes assigned and raw pedidoID writes
			' are blocked afterwards.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Pedido.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' Unlinks this side first, so the reference no longer points at the old parent
					' while that parent's collection is updated.
					Me._Tb_Pedido.Entity = Nothing
					previousValue.Tb_Pedidos_Logs.Remove(Me)
				End If
				Me._Tb_Pedido.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Pedidos_Logs.Add(Me)
					' Writes the field rather than the pedidoID property, so the foreign-key guard
					' is bypassed and no pedidoID events fire; a parent with pedidoID 42 sets the
					' key to 42.
					Me._pedidoID = value.pedidoID
				Else
					' With DeleteOnNull, clearing the parent resets the key to 0 and marks this
					' row for deletion on submit.
					Me._pedidoID = CType(Nothing,Long)
				End If
				Me.SendPropertyChanged("Tb_Pedido")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' Skips raising when the event's backing delegate has no handlers.
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
