''' <summary>
''' Maps one row of dbo.Tb_Ibge for LINQ to SQL: an identity key, the integer ibgeCodUF, five text
''' columns, voa_version and the rowversion verCol. Each setter compares before writing and, only on
''' a real change, raises PropertyChanging, stores the field and raises PropertyChanged with the
''' property's name, which is how the DataContext notices edits. The class maps no associations.
''' Concurrency on update and delete rests on verCol, since every other column uses
''' UpdateCheck.Never.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Ibge")> _
Public Class Tb_Ibge
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' One shared instance with an empty name serves every PropertyChanging event, so handlers
	''' cannot tell which property is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _ibgeID As Integer
	
	Private _ibgeCodUF As Integer
	
	Private _ibgeUF As String
	
	Private _ibgeCodMunic As String
	
	Private _ibgeNomeMunic As String
	
	Private _ibgeCodDistr As String
	
	Private _ibgeNomeDistr As String
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' IDENTITY key assigned by the database and copied back into _ibgeID after an insert is
	''' submitted (AutoSync.OnInsert); it stays 0 on a new object until then.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ibgeID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property ibgeID() As Integer
		Get
			Return Me._ibgeID
		End Get
		Set
			' Assigning the value already held raises no events and leaves the row unmarked, e.g.
			' setting ibgeID to 12 when it is 12.
			If ((Me._ibgeID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ibgeID = value
				Me.SendPropertyChanged("ibgeID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Held as Int, while ibgeUF is separate Char(2) text; setting one never updates the other.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ibgeCodUF", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property ibgeCodUF() As Integer
		Get
			Return Me._ibgeCodUF
		End Get
		Set
			If ((Me._ibgeCodUF = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._ibgeCodUF = value
				Me.SendPropertyChanged("ibgeCodUF")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ibgeUF", DbType:="Char(2) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property ibgeUF() As String
		Get
			Return Me._ibgeUF
		End Get
		Set
			' The shared String.Equals is ordinal and case-sensitive, so only an exact character
			' match skips the events.
			If (String.Equals(Me._ibgeUF, value) = false) Then
				Me.SendPropertyChanging
				Me._ibgeUF = value
				Me.SendPropertyChanged("ibgeUF")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Char(5) is fixed-length, so the database pads shorter values with trailing spaces. "123"
	''' written here comes back as "123  " when the row is re-read, and the ordinal comparison in
	''' the setter treats those two as different values.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ibgeCodMunic", DbType:="Char(5) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property ibgeCodMunic() As String
		Get
			Return Me._ibgeCodMunic
		End Get
		Set
			If (String.Equals(Me._ibgeCodMunic, value) = false) Then
				Me.SendPropertyChanging
				Me._ibgeCodMunic = value
				Me.SendPropertyChanged("ibgeCodMunic")
			End If
		End Set
	End Property
	
	''' <summary>
	''' NVarChar keeps Unicode text of up to 100 characters without padding, unlike the Char code
	''' columns; the setter itself accepts any length.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ibgeNomeMunic", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property ibgeNomeMunic() As String
		Get
			Return Me._ibgeNomeMunic
		End Get
		Set
			If (String.Equals(Me._ibgeNomeMunic, value) = false) Then
				Me.SendPropertyChanging
				Me._ibgeNomeMunic = value
				Me.SendPropertyChanged("ibgeNomeMunic")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Also fixed-length Char, so a one-character value reads back padded to two.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ibgeCodDistr", DbType:="Char(2) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property ibgeCodDistr() As String
		Get
			Return Me._ibgeCodDistr
		End Get
		Set
			If (String.Equals(Me._ibgeCodDistr, value) = false) Then
				Me.SendPropertyChanging
				Me._ibgeCodDistr = value
				Me.SendPropertyChanged("ibgeCodDistr")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ibgeNomeDistr", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property ibgeNomeDistr() As String
		Get
			Return Me._ibgeNomeDistr
		End Get
		Set
			If (String.Equals(Me._ibgeNomeDistr, value) = false) Then
				Me.SendPropertyChanging
				Me._ibgeNomeDistr = value
				Me.SendPropertyChanged("ibgeNomeDistr")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Ordinary integer column: not generated and not used for conflict checks, so it holds
	''' whatever the caller last set.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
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
	''' Database-generated rowversion. IsVersion makes updates and deletes match on it, so a row
	''' changed elsewhere since it was read causes a conflict on submit. AutoSync.Always refreshes
	''' it after each insert and update.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Binary overrides Equals to compare contents, so identical bytes in a new instance
			' raise no events.
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Arguments are created only when a handler is attached, one per event, carrying the property
	''' name.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
