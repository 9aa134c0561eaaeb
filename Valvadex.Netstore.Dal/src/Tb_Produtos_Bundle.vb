' Maps each row of dbo.Tb_Produtos_Bundles to an object that LINQ to SQL can track, and gives it a
' one-to-many set of Tb_Produtos_Bundles_Pack rows joined on bundleID. Each setter checks whether
' the value really changed, raises PropertyChanging, stores the value and raises PropertyChanged,
' in that order. Only the rowversion column takes part in conflict detection when the row is
' written back.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Produtos_Bundles")>  _
Public Class Tb_Produtos_Bundle
	Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' A single shared instance is reused for every changing notification, so none of them carries
	''' a property name.
	''' </summary>
	Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _bundleID As Integer
	
	Private _bundleItemName As String
	
	Private _bundleItemDescription As String
	
	Private _voa_version As Integer
	
	Private _verCol As Global.System.Data.Linq.Binary
	
	Private _Tb_Produtos_Bundles_Packs As Global.System.Data.Linq.EntitySet(Of Tb_Produtos_Bundles_Pack)
	
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Public Sub New()
		MyBase.New
		' Creating the set here, with its callbacks, means that adding a pack to
		' Tb_Produtos_Bundles_Packs or removing one updates that pack's Tb_Produtos_Bundle
		' reference.
		Me._Tb_Produtos_Bundles_Packs = New Global.System.Data.Linq.EntitySet(Of Tb_Produtos_Bundles_Pack)(AddressOf Me.attach_Tb_Produtos_Bundles_Packs, AddressOf Me.detach_Tb_Produtos_Bundles_Packs)
	End Sub
	
	''' <summary>
	''' The database assigns the identity key on insert, and AutoSync.OnInsert copies it back after
	''' SubmitChanges.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_bundleID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property bundleID() As Integer
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._bundleID
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			If (Me._bundleID <> value) Then
				Me.SendPropertyChanging
				Me._bundleID = value
				Me.SendPropertyChanged("bundleID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_bundleItemName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property bundleItemName() As String
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._bundleItemName
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			If (String.Equals(Me._bundleItemName, value) = false) Then
				Me.SendPropertyChanging
				Me._bundleItemName = value
				Me.SendPropertyChanged("bundleItemName")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Values longer than 1024 characters are not checked here. The database enforces the limit
	''' when the row is submitted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_bundleItemDescription", DbType:="NVarChar(1024) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property bundleItemDescription() As String
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._bundleItemDescription
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			If (String.Equals(Me._bundleItemDescription, value) = false) Then
				Me.SendPropertyChanging
				Me._bundleItemDescription = value
				Me.SendPropertyChanged("bundleItemDescription")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property voa_version() As Integer
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._voa_version
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			' Setting the same integer again, for example 3 over 3, raises no events and leaves
			' the row unmodified for tracking.
			If ((Me._voa_version = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The rowversion is refreshed after every insert and update. Because it is flagged IsVersion,
	''' an update or delete made with a stale value raises a change conflict instead of overwriting.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property verCol() As Global.System.Data.Linq.Binary
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._verCol
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			' Object.Equals handles Nothing and compares Binary values by content, so the same
			' bytes received again raise no events.
			If (Global.System.Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produtos_Bundle_Tb_Produtos_Bundles_Pack", Storage:="_Tb_Produtos_Bundles_Packs", ThisKey:="bundleID", OtherKey:="bundleID")>  _
	Public Property Tb_Produtos_Bundles_Packs() As Global.System.Data.Linq.EntitySet(Of Tb_Produtos_Bundles_Pack)
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._Tb_Produtos_Bundles_Packs
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			' Assign refills the existing set, keeping the attach and detach callbacks wired by
			' the constructor.
			Me._Tb_Produtos_Bundles_Packs.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' The handler check avoids raising the event when no listener is attached.
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, Tb_Produtos_Bundle.emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Raises changing on the bundle, then links the pack back to it, so both ends agree after an
	''' add.
	''' </summary>
	Private Sub attach_Tb_Produtos_Bundles_Packs(ByVal entity As Tb_Produtos_Bundles_Pack)
		Me.SendPropertyChanging
		entity.Tb_Produtos_Bundle = Me
	End Sub
	
	''' <summary>
	''' Clears the pack's bundle reference when the pack leaves the set.
	''' </summary>
	Private Sub detach_Tb_Produtos_Bundles_Packs(ByVal entity As Tb_Produtos_Bundles_Pack)
		Me.SendPropertyChanging
		entity.Tb_Produtos_Bundle = Nothing
	End Sub
End Class
