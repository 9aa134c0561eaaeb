' Maps one row of dbo.Tb_Parceiros_Acessos for LINQ to SQL and ties it to its owning Tb_Parceiro.
' Each column setter writes its field only when the value differs. It raises PropertyChanging
' before the write and PropertyChanged after it, which is how a DataContext's change tracker sees
' the original value. The partner is held in an EntityRef, and its setter keeps three things in
' step: the reference, both partners' Tb_Parceiros_Acessos collections and the parceiroID key.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel
Imports System

<Table(Name:="dbo.Tb_Parceiros_Acessos")>  _
Public Class Tb_Parceiros_Acesso
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	''' <summary>
	''' One instance shared by every object and every property for PropertyChanging, so no arguments
	''' object is allocated per write.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _parceiroAcessoID As Long
	
	Private _parceiroID As Integer
	
	Private _parceiroAcessoData As Date
	
	Private _parceiroAcessoHits As Integer
	
	Private _voa_version As Integer
	
	Private _verCol As Binary
	
	Private _Tb_Parceiro As EntityRef(Of Tb_Parceiro)
	
	Public Sub New()
		MyBase.New
		' Created up front so the setters can read HasLoadedOrAssignedValue and Entity on a new,
		' unattached object.
		Me._Tb_Parceiro = New EntityRef(Of Tb_Parceiro)
	End Sub
	
	''' <summary>
	''' Identity value generated by the database; AutoSync.OnInsert copies it back into this object
	''' after the insert is submitted, replacing whatever was set before.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_parceiroAcessoID", AutoSync:=AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property parceiroAcessoID() As Long
		Get
			Return Me._parceiroAcessoID
		End Get
		Set
			If ((Me._parceiroAcessoID = value)  _
						= false) Then
				' The tracker must see PropertyChanging before the field changes; reversing these
				' two steps would hide the original value from it.
				Me.SendPropertyChanging
				Me._parceiroAcessoID = value
				Me.SendPropertyChanged("parceiroAcessoID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_parceiroID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property parceiroID() As Integer
		Get
			Return Me._parceiroID
		End Get
		Set
			If ((Me._parceiroID = value)  _
						= false) Then
				' Once a partner is loaded or assigned, the key may only change through
				' Tb_Parceiro. With a loaded partner whose key is 5, setting 5 is skipped by the
				' equality test above, while setting 6 throws.
				If Me._Tb_Parceiro.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._parceiroID = value
				Me.SendPropertyChanged("parceiroID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_parceiroAcessoData", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property parceiroAcessoData() As Date
		Get
			Return Me._parceiroAcessoData
		End Get
		Set
			If ((Me._parceiroAcessoData = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._parceiroAcessoData = value
				Me.SendPropertyChanged("parceiroAcessoData")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_parceiroAcessoHits", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property parceiroAcessoHits() As Integer
		Get
			Return Me._parceiroAcessoHits
		End Get
		Set
			If ((Me._parceiroAcessoHits = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._parceiroAcessoHits = value
				Me.SendPropertyChanged("parceiroAcessoHits")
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
	''' Server-written rowversion. IsVersion makes LINQ to SQL compare it when updating or deleting
	''' to detect a concurrent change, and AutoSync.Always reloads it after each insert and update.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As Binary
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Parceiro_Tb_Parceiros_Acesso", Storage:="_Tb_Parceiro", ThisKey:="parceiroID", OtherKey:="parceiroID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Parceiro() As Tb_Parceiro
		Get
			Return Me._Tb_Parceiro.Entity
		End Get
		Set
			Dim previousValue As Tb_Parceiro = Me._Tb_Parceiro.Entity
			' Runs when the partner differs or nothing was loaded yet, so even a first assignment
			' of Nothing marks the reference as assigned.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Parceiro.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Parceiro.Entity = Nothing
					previousValue.Tb_Parceiros_Acessos.Remove(Me)
				End If
				Me._Tb_Parceiro.Entity = value
				' The key is stored straight into the field because the parceiroID setter would
				' now throw. A partner whose key is 12 gives 12; Nothing gives 0, the Integer
				' default.
				If (Not (value) Is Nothing) Then
					value.Tb_Parceiros_Acessos.Add(Me)
					Me._parceiroID = value.parceiroID
				Else
					Me._parceiroID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Parceiro")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
