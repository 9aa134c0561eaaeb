' Maps rows of dbo.Tb_Pedidos_Mensagens to change-tracked LINQ to SQL objects, each tied
' many-to-one to a Tb_Pedidos_Status through statusID. Setters compare the old and new values. On
' a real change they call the partial Changing hook, raise PropertyChanging, store the value,
' raise PropertyChanged and call the partial Changed hook, in that order. statusID and the
' Tb_Pedidos_Status reference are kept in step: the status setter copies the key, and once a
' status is loaded or assigned, the raw key refuses changes. Updates skip column checks and rely
' on the verCol rowversion for concurrency.
Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Table(Name:="dbo.Tb_Pedidos_Mensagens")>  _
Partial Public Class Tb_Pedidos_Mensagen
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' One instance serves every PropertyChanging event, since it carries no property name.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _pedidoMsgID As Integer
	
	Private _statusID As Integer
	
	Private _pedidoMsgAssunto As String
	
	Private _pedidoMsgTexto As String
	
	Private _pedidoMsgHTML As String
	
	Private _pedidoMsgSendFormat As Integer
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	''' <summary>
	''' Its HasLoadedOrAssignedValue flag is what the statusID setter checks before allowing a raw
	''' key write.
	''' </summary>
	Private _Tb_Pedidos_Status As EntityRef(Of Tb_Pedidos_Status)
	
	#Region "Extensibility Method Definitions"
    Partial Private Sub OnCreated()
    End Sub
    Partial Private Sub OnpedidoMsgIDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnpedidoMsgIDChanged()
    End Sub
    Partial Private Sub OnstatusIDChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnstatusIDChanged()
    End Sub
    Partial Private Sub OnpedidoMsgAssuntoChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnpedidoMsgAssuntoChanged()
    End Sub
    Partial Private Sub OnpedidoMsgTextoChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnpedidoMsgTextoChanged()
    End Sub
    Partial Private Sub OnpedidoMsgHTMLChanging(ByVal value As String)
    End Sub
    Partial Private Sub OnpedidoMsgHTMLChanged()
    End Sub
    Partial Private Sub OnpedidoMsgSendFormatChanging(ByVal value As Integer)
    End Sub
    Partial Private Sub OnpedidoMsgSendFormatChanged()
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
		' Starts with no status loaded or assigned, so statusID may be set directly right after
		' construction.
		Me._Tb_Pedidos_Status = CType(Nothing,EntityRef(Of Tb_Pedidos_Status))
		OnCreated
	End Sub
	
	''' <summary>
	''' Identity column: the database assigns it on insert and AutoSync.OnInsert copies it back into
	''' the object.
	''' </summary>
	<Column(Storage:="_pedidoMsgID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoMsgID() As Integer
		Get
			Return Me._pedidoMsgID
		End Get
		Set
			If ((Me._pedidoMsgID = value)  _
						= false) Then
				Me.OnpedidoMsgIDChanging(value)
				Me.SendPropertyChanging
				Me._pedidoMsgID = value
				Me.SendPropertyChanged("pedidoMsgID")
				Me.OnpedidoMsgIDChanged
			End If
		End Set
	End Property
	
	<Column(Storage:="_statusID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property statusID() As Integer
		Get
			Return Me._statusID
		End Get
		Set
			If ((Me._statusID = value)  _
						= false) Then
				' Changing the key under an already loaded or assigned status would leave the two
				' disagreeing, so this throws; assign Tb_Pedidos_Status instead. Assigning the
				' current value returns earlier without throwing.
				If Me._Tb_Pedidos_Status.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.OnstatusIDChanging(value)
				Me.SendPropertyChanging
				Me._statusID = value
				Me.SendPropertyChanged("statusID")
				Me.OnstatusIDChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' The setter does no length or null check; the 100-character and non-null limits belong to the
	''' column.
	''' </summary>
	<Column(Storage:="_pedidoMsgAssunto", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoMsgAssunto() As String
		Get
			Return Me._pedidoMsgAssunto
		End Get
		Set
			' String.Equals compares ordinally and treats two Nothing values as equal, so an edit
			' that only changes letter case still counts as a change.
			If (String.Equals(Me._pedidoMsgAssunto, value) = false) Then
				Me.OnpedidoMsgAssuntoChanging(value)
				Me.SendPropertyChanging
				Me._pedidoMsgAssunto = value
				Me.SendPropertyChanged("pedidoMsgAssunto")
				Me.OnpedidoMsgAssuntoChanged
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoMsgTexto", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoMsgTexto() As String
		Get
			Return Me._pedidoMsgTexto
		End Get
		Set
			If (String.Equals(Me._pedidoMsgTexto, value) = false) Then
				Me.OnpedidoMsgTextoChanging(value)
				Me.SendPropertyChanging
				Me._pedidoMsgTexto = value
				Me.SendPropertyChanged("pedidoMsgTexto")
				Me.OnpedidoMsgTextoChanged
			End If
		End Set
	End Property
	
	''' <summary>
	''' Same non-null rule as pedidoMsgTexto; both are NVarChar(MAX), so the mapping sets no length
	''' limit.
	''' </summary>
	<Column(Storage:="_pedidoMsgHTML", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoMsgHTML() As String
		Get
			Return Me._pedidoMsgHTML
		End Get
		Set
			If (String.Equals(Me._pedidoMsgHTML, value) = false) Then
				Me.OnpedidoMsgHTMLChanging(value)
				Me.SendPropertyChanging
				Me._pedidoMsgHTML = value
				Me.SendPropertyChanged("pedidoMsgHTML")
				Me.OnpedidoMsgHTMLChanged
			End If
		End Set
	End Property
	
	<Column(Storage:="_pedidoMsgSendFormat", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property pedidoMsgSendFormat() As Integer
		Get
			Return Me._pedidoMsgSendFormat
		End Get
		Set
			If ((Me._pedidoMsgSendFormat = value)  _
						= false) Then
				Me.OnpedidoMsgSendFormatChanging(value)
				Me.SendPropertyChanging
				Me._pedidoMsgSendFormat = value
				Me.SendPropertyChanged("pedidoMsgSendFormat")
				Me.OnpedidoMsgSendFormatChanged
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
	''' As the version column, verCol is regenerated by the database on every insert and update and
	''' re-read through AutoSync.Always; concurrent edits are detected against its value.
	''' Object.Equals compares the Binary contents.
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
	
	<Association(Name:="Tb_Pedidos_Status_Tb_Pedidos_Mensagen", Storage:="_Tb_Pedidos_Status", ThisKey:="statusID", OtherKey:="statusID", IsForeignKey:=true)>  _
	Public Property Tb_Pedidos_Status() As Tb_Pedidos_Status
		Get
			Return Me._Tb_Pedidos_Status.Entity
		End Get
		Set
			Dim previousValue As Tb_Pedidos_Status = Me._Tb_Pedidos_Status.Entity
			' Passes when the status differs or when the reference was never loaded or assigned,
			' so even a first assignment of the current value marks it assigned and locks
			' statusID.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Pedidos_Status.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' The old status is unlinked before its collection is updated, so this side no
					' longer points at it during the removal.
					Me._Tb_Pedidos_Status.Entity = Nothing
					previousValue.Tb_Pedidos_Mensagens.Remove(Me)
				End If
				Me._Tb_Pedidos_Status.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Pedidos_Mensagens.Add(Me)
					' The key goes into the field, bypassing the statusID guard and its events; a
					' status whose statusID is 3 sets the key to 3.
					Me._statusID = value.statusID
				Else
					' There is no DeleteOnNull here, so clearing the status just resets statusID
					' to 0 and leaves the row in place.
					Me._statusID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Pedidos_Status")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' Raises only when a handler is attached, checked through the event's backing delegate.
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			' Builds fresh arguments on each call so every listener receives the changed
			' property's name.
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
