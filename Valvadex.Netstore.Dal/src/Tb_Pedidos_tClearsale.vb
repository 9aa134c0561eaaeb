Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.Tb_Pedidos_tClearsale")> _
Public Class Tb_Pedidos_tClearsale
	Implements INotifyPropertyChanging, INotifyPropertyChanged

	''' <summary>
	''' One shared instance with an empty name is enough, because the event only says that some
	''' column is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

#Region "Definição da tabela"
	Private _clearSaleID As Int32

	Private _clearSalePkgTransactionID As Guid

	Private _clearSalePkgStatusCode As String

	Private _clearSalePkgMessage As String

	Private _pedidoID As Int64

	Private _clearSaleOrderStatus As String

	Private _clearSaleOrderScore As Decimal

	Private _voa_version As Int32

	Private _verCol As Binary

	#Region "Definição de Colunas"

	''' <summary>
	''' This key is not IsDbGenerated, so the caller must set it before insert. A value already
	''' in the table fails at SubmitChanges.
	''' </summary>
	<Column(Storage:="_clearSaleID", DbType:="Int NOT NULL", IsPrimaryKey:=True, UpdateCheck:=UpdateCheck.Never)> _
	Public Property clearSaleID() As Int32
		Get
			Return Me._clearSaleID
		End Get
		Set(ByVal value As Int32)
			' Equal values raise no events, so assigning the same value again leaves the row
			' unmodified.
			If ((Me._clearSaleID = value) = False) Then
				Me.SendPropertyChanging
				Me._clearSaleID = value
				Me.SendPropertyChanged("clearSaleID")
			End If
		End Set
	End Property

	<Column(Storage:="_clearSalePkgTransactionID", DbType:="UniqueIdentifier NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property clearSalePkgTransactionID() As Guid
		Get
			Return Me._clearSalePkgTransactionID
		End Get
		Set(ByVal value As Guid)
			If ((Me._clearSalePkgTransactionID = value) = False) Then
				Me.SendPropertyChanging
				Me._clearSalePkgTransactionID = value
				Me.SendPropertyChanged("clearSalePkgTransactionID")
			End If
		End Set
	End Property

	''' <summary>
	''' The database rejects values longer than 10 characters on save. VarChar is non-Unicode,
	''' so characters outside the server code page may not be kept.
	''' </summary>
	<Column(Storage:="_clearSalePkgStatusCode", DbType:="VarChar(10) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
	Public Property clearSalePkgStatusCode() As String
		Get
			Return Me._clearSalePkgStatusCode
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._clearSalePkgStatusCode, value) = False) Then
				Me.SendPropertyChanging
				Me._clearSalePkgStatusCode = value
				Me.SendPropertyChanged("clearSalePkgStatusCode")
			End If
		End Set
	End Property

	''' <summary>
	''' Nothing is not allowed here, so set at least an empty string before saving.
	''' </summary>
	<Column(Storage:="_clearSalePkgMessage", DbType:="VarChar(MAX) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
	Public Property clearSalePkgMessage() As String
		Get
			Return Me._clearSalePkgMessage
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._clearSalePkgMessage, value) = False) Then
				Me.SendPropertyChanging
				Me._clearSalePkgMessage = value
				Me.SendPropertyChanged("clearSalePkgMessage")
			End If
		End Set
	End Property

	''' <summary>
	''' This is a plain column with no association mapped, so this class gives no navigation to
	''' the order row.
	''' </summary>
	<Column(Storage:="_pedidoID", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property pedidoID() As Int64
		Get
			Return Me._pedidoID
		End Get
		Set(ByVal value As Int64)
			If ((Me._pedidoID = value) = False) Then
				Me.SendPropertyChanging
				Me._pedidoID = value
				Me.SendPropertyChanged("pedidoID")
			End If
		End Set
	End Property

	''' <summary>
	''' Char(3) is fixed-length, and the database pads shorter values with spaces. A stored "OK"
	''' reads back as "OK " and no longer equals "OK" in the setter or in comparisons.
	''' </summary>
	<Column(Storage:="_clearSaleOrderStatus", DbType:="Char(3) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
	Public Property clearSaleOrderStatus() As String
		Get
			Return Me._clearSaleOrderStatus
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._clearSaleOrderStatus, value) = False) Then
				Me.SendPropertyChanging
				Me._clearSaleOrderStatus = value
				Me.SendPropertyChanged("clearSaleOrderStatus")
			End If
		End Set
	End Property

	''' <summary>
	''' Money keeps four decimal places, so 12.34567 is saved and read back as 12.3457.
	''' </summary>
	<Column(Storage:="_clearSaleOrderScore", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property clearSaleOrderScore() As Decimal
		Get
			Return Me._clearSaleOrderScore
		End Get
		Set(ByVal value As Decimal)
			If ((Me._clearSaleOrderScore = value) = False) Then
				Me.SendPropertyChanging
				Me._clearSaleOrderScore = value
				Me.SendPropertyChanged("clearSaleOrderScore")
			End If
		End Set
	End Property

	<Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
	Public Property voa_version() As Int32
		Get
			Return Me._voa_version
		End Get
		Set(ByVal value As Int32)
			If ((Me._voa_version = value) = False) Then
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property

	''' <summary>
	''' Only this rowversion is compared on update or delete. If the row was changed elsewhere
	''' since it was loaded, SubmitChanges raises a ChangeConflictException.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
	Public Property verCol() As Binary
		Get
			Return Me._verCol
		End Get
		Set(ByVal value As Binary)
			If (Object.Equals(Me._verCol, value) = False) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property

	#End Region

#End Region

#Region "Métodos"

#Region "Eventos de construtor e SendProperty"

	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

	Protected Overridable Sub SendPropertyChanging()
		RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
	End Sub

	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
	End Sub

#End Region

#End Region

End Class
