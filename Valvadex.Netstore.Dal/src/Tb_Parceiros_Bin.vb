' Maps one row of dbo.Tb_Parceiros_Bins for LINQ to SQL: a partner key, the parceiroBinNumber
' string and version data. Setters are no-ops on equal values; otherwise they raise
' PropertyChanging, write the field, then raise PropertyChanged. Assigning Tb_Parceiro moves this
' row between partners' Tb_Parceiros_Bins collections and copies the partner's key into
' parceiroID. That is why parceiroID itself cannot be changed while a partner is attached.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel
Imports System

<Table(Name:="dbo.Tb_Parceiros_Bins")>  _
Public Class Tb_Parceiros_Bin
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _parceiroBinID As Integer
	
	Private _parceiroID As Integer
	
	Private _parceiroBinNumber As String
	
	Private _voa_version As Integer
	
	Private _verCol As Binary
	
	Private _Tb_Parceiro As EntityRef(Of Tb_Parceiro)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Parceiro = New EntityRef(Of Tb_Parceiro)
	End Sub
	
	''' <summary>
	''' Database identity, filled in after insert by AutoSync.OnInsert; UpdateCheck.Never keeps it
	''' out of the conflict check on updates.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_parceiroBinID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property parceiroBinID() As Integer
		Get
			Return Me._parceiroBinID
		End Get
		Set
			If ((Me._parceiroBinID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._parceiroBinID = value
				Me.SendPropertyChanged("parceiroBinID")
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
				' Throws instead of letting the key drift away from a loaded or assigned partner.
				If Me._Tb_Parceiro.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._parceiroID = value
				Me.SendPropertyChanged("parceiroID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_parceiroBinNumber", DbType:="VarChar(10) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property parceiroBinNumber() As String
		Get
			Return Me._parceiroBinNumber
		End Get
		Set
			' The shared String.Equals compares ordinally and accepts Nothing on either side. The
			' VarChar(10) and NOT NULL limits live in the mapping only and are not checked by this
			' setter.
			If (String.Equals(Me._parceiroBinNumber, value) = false) Then
				Me.SendPropertyChanging
				Me._parceiroBinNumber = value
				Me.SendPropertyChanged("parceiroBinNumber")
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
	''' Concurrency token reloaded from the database after each insert and update.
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Parceiro_Tb_Parceiros_Bin", Storage:="_Tb_Parceiro", ThisKey:="parceiroID", OtherKey:="parceiroID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Parceiro() As Tb_Parceiro
		Get
			Return Me._Tb_Parceiro.Entity
		End Get
		Set
			Dim previousValue As Tb_Parceiro = Me._Tb_Parceiro.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Parceiro.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' Clearing the reference before Remove means this row already points to no
					' partner while the old collection drops it; the new value is attached and
					' added afterwards.
					Me._Tb_Parceiro.Entity = Nothing
					previousValue.Tb_Parceiros_Bins.Remove(Me)
				End If
				Me._Tb_Parceiro.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Parceiros_Bins.Add(Me)
					Me._parceiroID = value.parceiroID
				Else
					' With no partner the key falls back to 0, and DeleteOnNull on the association
					' marks the row for deletion when changes are submitted.
					Me._parceiroID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Parceiro")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Overridable so a subclass can change or add notification; nothing is raised when no handler
	''' is attached.
	''' </summary>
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
