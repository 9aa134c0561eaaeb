' Maps one row of dbo.Tb_Cms_TagCloud_Clientes for LINQ to SQL. Each row links a Tb_Cms_TagCloud
' row to a Tb_Cliente row through the tagID and clienteID keys. Every column setter stores a value
' only when it differs, and it wraps that store in a changing/changed notification pair, which is
' how a DataContext learns of edits. The two association setters keep three things in step: the
' foreign-key field, the EntityRef and the parent's Tb_Cms_TagCloud_Clientes collection. Once
' either reference is loaded or assigned, its key can no longer be set through the key property.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.Tb_Cms_TagCloud_Clientes")> _
Public Class Tb_Cms_TagCloud_Cliente
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' One shared args object with an empty property name serves every PropertyChanging raise, so
    ''' nothing is allocated per set, but listeners learn only that something is about to change,
    ''' not what.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _tagClientID As Integer
	
	Private _tagID As Integer
	
	Private _clienteID As Integer
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	''' <summary>
	''' The constructor leaves this at its default, which reports no loaded or assigned value until
	''' the association setter or a load fills it.
	''' </summary>
	Private _Tb_Cms_TagCloud As EntityRef(Of Tb_Cms_TagCloud)
	
	Private _Tb_Cliente As EntityRef(Of Tb_Cliente)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Cms_TagCloud = CType(Nothing,EntityRef(Of Tb_Cms_TagCloud))
		Me._Tb_Cliente = CType(Nothing,EntityRef(Of Tb_Cliente))
	End Sub
	
	''' <summary>
	''' Identity key: the database assigns it on insert and AutoSync copies it back afterwards, so a
	''' value set here before insert is not what gets stored.
	''' </summary>
	<Column(Storage:="_tagClientID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagClientID() As Integer
		Get
			Return Me._tagClientID
		End Get
		Set
            If ((Me._tagClientID = value)  _
                        = false) Then
				Me.SendPropertyChanging()
                Me._tagClientID = value
				Me.SendPropertyChanged("tagClientID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_tagID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagID() As Integer
		Get
			Return Me._tagID
		End Get
		Set
			If ((Me._tagID = value)  _
						= false) Then
				' Once the parent is loaded or assigned, the key must follow Tb_Cms_TagCloud;
				' changing it here would let the two disagree, so it throws instead.
				If Me._Tb_Cms_TagCloud.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging()
				Me._tagID = value
				Me.SendPropertyChanged("tagID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_clienteID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteID() As Integer
		Get
			Return Me._clienteID
		End Get
		Set
			If ((Me._clienteID = value)  _
						= false) Then
				If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging()
				Me._clienteID = value
				Me.SendPropertyChanged("clienteID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Plain Int column with no database generation and no version role, so it changes only when
	''' code sets it.
	''' </summary>
	<Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property voa_version() As Integer
		Get
			Return Me._voa_version
		End Get
		Set
            If ((Me._voa_version = value)  _
                        = false) Then
				Me.SendPropertyChanging()
                Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property
	
	''' <summary>
	''' IsVersion makes LINQ to SQL compare this rowversion on update and delete to detect
	''' concurrent changes, and AutoSync.Always reloads it after every insert and update.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
            If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging()
                Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Cms_TagCloud_Tb_Cms_TagCloud_Cliente", Storage:="_Tb_Cms_TagCloud", ThisKey:="tagID", OtherKey:="tagID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Cms_TagCloud() As Tb_Cms_TagCloud
		Get
			Return Me._Tb_Cms_TagCloud.Entity
		End Get
		Set
            Dim previousValue As Tb_Cms_TagCloud = Me._Tb_Cms_TagCloud.Entity
			' Runs on a real change or when the reference was never loaded or assigned, so even
			' assigning Nothing to a fresh entity goes through and resets the key.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cms_TagCloud.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging()
				If (Not (previousValue) Is Nothing) Then
					' The reference is cleared before Remove runs, so this entity no longer points
					' at the old parent while that parent's collection drops it.
					Me._Tb_Cms_TagCloud.Entity = Nothing
					previousValue.Tb_Cms_TagCloud_Clientes.Remove(Me)
				End If
				Me._Tb_Cms_TagCloud.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Cms_TagCloud_Clientes.Add(Me)
                    ' This writes the field rather than the tagID property, which skips its
                    ' exception check and raises no tagID notification.
                    Me._tagID = value.tagID
                Else
                    ' Example: a fresh entity with tagID 7 that is assigned Nothing ends with
                    ' tagID 0. With DeleteOnNull, nulling a loaded parent marks this row for
                    ' deletion on submit.
                    Me._tagID = CType(Nothing,Integer)
                End If
				Me.SendPropertyChanged("Tb_Cms_TagCloud")
			End If
		End Set
	End Property
	
	<Association(Name:="Tb_Cliente_Tb_Cms_TagCloud_Cliente", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Cliente() As Tb_Cliente
		Get
			Return Me._Tb_Cliente.Entity
		End Get
		Set
            ' Same steps as Tb_Cms_TagCloud, applied to the client link and clienteID.
            Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging()
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Cliente.Entity = Nothing
					previousValue.Tb_Cms_TagCloud_Clientes.Remove(Me)
				End If
				Me._Tb_Cliente.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Cms_TagCloud_Clientes.Add(Me)
                    Me._clienteID = value.clienteID
                Else
                    Me._clienteID = CType(Nothing,Integer)
                End If
				Me.SendPropertyChanged("Tb_Cliente")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' PropertyChangingEvent is the event's backing delegate; it is Nothing when no handler is
		' attached, and the raise is skipped then.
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
