' Maps each row of dbo.Tb_Prateleiras to an object that LINQ to SQL can load, track and write
' back, and links it to its Tb_Departamento rows through an entity set. Every column setter
' follows the same order: it compares the new value with the stored one, raises PropertyChanging,
' writes the field, then raises PropertyChanged with the property name. A DataContext that tracks
' the object uses the changing notification to note that the entity is about to be modified.
' Conflict detection on update and delete relies only on the rowversion column, because every
' other column opts out of update checks.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


''' <summary>
''' The table name given here is the one LINQ to SQL uses when it builds queries and commands for
''' this class.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Prateleiras")>  _
Public Class Tb_Prateleira
	Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' One shared args instance serves every changing notification on every Tb_Prateleira, so
	''' raising PropertyChanging allocates nothing and never carries a property name.
	''' </summary>
	Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _prateleiraID As Integer
	
	Private _prateleiraNome As String
	
	Private _prateleiraQtdProdutos As Integer
	
	Private _prateleiraQtdColunas As Integer
	
	Private _prateleiraTamFoto As Integer
	
	Private _prateleiraOrderBy As String
	
	Private _prateleiraExibirEsgotados As Boolean
	
	Private _prateleiraCacheMinutes As Integer
	
	Private _prateleiraIcon As String
	
	Private _prateleiraUserControl As String
	
	Private _voa_version As Integer
	
	Private _verCol As Global.System.Data.Linq.Binary
	
	''' <summary>
	''' The set holds the departments whose prateleiraID matches this row's key, as mapped on
	''' Tb_Departamentos.
	''' </summary>
	Private _Tb_Departamentos As Global.System.Data.Linq.EntitySet(Of Tb_Departamento)
	
	<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
	Public Sub New()
		MyBase.New
		' The set must exist before any caller reaches Tb_Departamentos. Its two callbacks run
		' whenever a department is added to or removed from it, which keeps each child's
		' back-reference in step with the set.
		Me._Tb_Departamentos = New Global.System.Data.Linq.EntitySet(Of Tb_Departamento)(AddressOf Me.attach_Tb_Departamentos, AddressOf Me.detach_Tb_Departamentos)
	End Sub
	
	''' <summary>
	''' The key is an identity column filled by the database. AutoSync.OnInsert makes the
	''' DataContext read the new value back after the insert, so a new object keeps 0 here until
	''' SubmitChanges runs.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property prateleiraID() As Integer
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._prateleiraID
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			' Notifications fire only on a real change: setting 7 when the field already holds 7
			' raises nothing, so tracking does not mark the row as modified.
			If (Me._prateleiraID <> value) Then
				Me.SendPropertyChanging
				Me._prateleiraID = value
				Me.SendPropertyChanged("prateleiraID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' NVarChar(50) is enforced by the database at submit time, not by this setter. CanBeNull false
	''' marks the column non-null even though the setter itself accepts Nothing.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property prateleiraNome() As String
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._prateleiraNome
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			' Shared String.Equals compares ordinally and treats two Nothing values as equal, so
			' "Abc" to "abc" counts as a change while Nothing to Nothing does not.
			If (String.Equals(Me._prateleiraNome, value) = false) Then
				Me.SendPropertyChanging
				Me._prateleiraNome = value
				Me.SendPropertyChanged("prateleiraNome")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraQtdProdutos", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property prateleiraQtdProdutos() As Integer
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._prateleiraQtdProdutos
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			If (Me._prateleiraQtdProdutos <> value) Then
				Me.SendPropertyChanging
				Me._prateleiraQtdProdutos = value
				Me.SendPropertyChanged("prateleiraQtdProdutos")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Like the other integer columns, the setter places no range limit on this value. Zero and
	''' negative numbers pass through unchanged to the database.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraQtdColunas", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property prateleiraQtdColunas() As Integer
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._prateleiraQtdColunas
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			If (Me._prateleiraQtdColunas <> value) Then
				Me.SendPropertyChanging
				Me._prateleiraQtdColunas = value
				Me.SendPropertyChanged("prateleiraQtdColunas")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraTamFoto", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property prateleiraTamFoto() As Integer
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._prateleiraTamFoto
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			If (Me._prateleiraTamFoto <> value) Then
				Me.SendPropertyChanging
				Me._prateleiraTamFoto = value
				Me.SendPropertyChanged("prateleiraTamFoto")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Unlike prateleiraNome, this column is VarChar rather than NVarChar, so the database stores
	''' it in a non-Unicode type.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraOrderBy", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property prateleiraOrderBy() As String
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._prateleiraOrderBy
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			If (String.Equals(Me._prateleiraOrderBy, value) = false) Then
				Me.SendPropertyChanging
				Me._prateleiraOrderBy = value
				Me.SendPropertyChanged("prateleiraOrderBy")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraExibirEsgotados", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property prateleiraExibirEsgotados() As Boolean
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._prateleiraExibirEsgotados
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			If (Me._prateleiraExibirEsgotados <> value) Then
				Me.SendPropertyChanging
				Me._prateleiraExibirEsgotados = value
				Me.SendPropertyChanged("prateleiraExibirEsgotados")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraCacheMinutes", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property prateleiraCacheMinutes() As Integer
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._prateleiraCacheMinutes
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			If (Me._prateleiraCacheMinutes <> value) Then
				Me.SendPropertyChanging
				Me._prateleiraCacheMinutes = value
				Me.SendPropertyChanged("prateleiraCacheMinutes")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraIcon", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property prateleiraIcon() As String
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._prateleiraIcon
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			If (String.Equals(Me._prateleiraIcon, value) = false) Then
				Me.SendPropertyChanging
				Me._prateleiraIcon = value
				Me.SendPropertyChanged("prateleiraIcon")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_prateleiraUserControl", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property prateleiraUserControl() As String
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._prateleiraUserControl
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			If (String.Equals(Me._prateleiraUserControl, value) = false) Then
				Me.SendPropertyChanging
				Me._prateleiraUserControl = value
				Me.SendPropertyChanged("prateleiraUserControl")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The column is a plain integer that this class never increments. Because it is not flagged
	''' IsVersion, it plays no part in conflict detection.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property voa_version() As Integer
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._voa_version
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			' Written as an equality test compared with false, this is the same change test as the
			' other integer setters.
			If ((Me._voa_version = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property
	
	''' <summary>
	''' The database produces a new rowversion value on each write. AutoSync.Always refreshes the
	''' field after every insert and update, and IsVersion makes this the column that LINQ to SQL
	''' checks for concurrent changes, so a stale value causes a ChangeConflictException on submit.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property verCol() As Global.System.Data.Linq.Binary
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._verCol
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			' Object.Equals handles Nothing on either side and otherwise uses Binary's own
			' equality, which compares the byte contents rather than the references.
			If (Global.System.Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	''' <summary>
	''' ThisKey and OtherKey pair this row's prateleiraID with the prateleiraID column of
	''' Tb_Departamento, which makes the association one-to-many.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Prateleira_Tb_Departamento", Storage:="_Tb_Departamentos", ThisKey:="prateleiraID", OtherKey:="prateleiraID")>  _
	Public Property Tb_Departamentos() As Global.System.Data.Linq.EntitySet(Of Tb_Departamento)
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Get
			Return Me._Tb_Departamentos
		End Get
		<Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
		Set
			' Assign replaces the contents of the existing set instead of swapping the field. The
			' set built in the constructor, together with its attach and detach callbacks,
			' therefore stays in place.
			Me._Tb_Departamentos.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' PropertyChangingEvent is the hidden backing field of the event, and it is Nothing while
		' no handler is attached.
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, Tb_Prateleira.emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		' The args object is built only when a handler exists, so objects that nobody listens to
		' allocate nothing per change.
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' Runs when a department enters Tb_Departamentos. Raising changing on this parent first lets
	''' tracking see the parent as modified before the link is made.
	''' </summary>
	Private Sub attach_Tb_Departamentos(ByVal entity As Tb_Departamento)
		Me.SendPropertyChanging
		' Pointing the child at this object keeps both sides of the relationship consistent
		' without the caller having to set the child's reference separately.
		entity.Tb_Prateleira = Me
	End Sub
	
	Private Sub detach_Tb_Departamentos(ByVal entity As Tb_Departamento)
		Me.SendPropertyChanging
		' Clearing the child's reference mirrors the removal from the set, leaving the department
		' unlinked from any shelf object.
		entity.Tb_Prateleira = Nothing
	End Sub
End Class
