' Maps one row of dbo.Tb_Config_Entregas to a LINQ to SQL entity holding integer settings and one
' text column, using the same change-notification pattern as Tb_Config. Each setter skips equal
' values. Otherwise it raises PropertyChanging with a shared empty-name argument before storing
' and PropertyChanged with its own name after, which lets a tracking DataContext capture the
' original row before an edit. The database generates the identity key and the verCol row version,
' and AutoSync copies them back. The rowversion alone carries the concurrency check because every
' other column is UpdateCheck.Never.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.Tb_Config_Entregas")> _
Public Class Tb_Config_Entrega
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _cfgEntregaID As Integer
	
	''' <summary>
	''' Plain Int NOT NULL: the setter accepts any Integer, so neither this class nor the mapping
	''' enforces a range for this column.
	''' </summary>
	Private _cfgEntregaDiaSemana As Integer
	
	''' <summary>
	''' VarChar(100) is non-Unicode, unlike the NVarChar columns in Tb_Config, so characters outside
	''' the database code page may not round-trip. The setter checks neither length nor content, and
	''' a new instance holds Nothing until this is assigned.
	''' </summary>
	Private _cfgEntregaHorariosMesmoDia As String
	
	Private _cfgEntregaDiasAdicionais As Integer
	
	''' <summary>
	''' cfgEntregaHoraLimite and cfgEntregaMinutoLimite are independent integers with no
	''' cross-check, so for example 25 and 75 are both stored exactly as given.
	''' </summary>
	Private _cfgEntregaHoraLimite As Integer
	
	Private _cfgEntregaMinutoLimite As Integer
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
    Public Sub New()
        MyBase.New
    End Sub
	
	''' <summary>
	''' Database IDENTITY key, read back on insert by AutoSync.OnInsert; it stays 0 on a new
	''' instance until SubmitChanges completes.
	''' </summary>
	<Column(Storage:="_cfgEntregaID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgEntregaID() As Integer
		Get
			Return Me._cfgEntregaID
		End Get
		Set
			If ((Me._cfgEntregaID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cfgEntregaID = value
				Me.SendPropertyChanged("cfgEntregaID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_cfgEntregaDiaSemana", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgEntregaDiaSemana() As Integer
		Get
			Return Me._cfgEntregaDiaSemana
		End Get
		Set
			If ((Me._cfgEntregaDiaSemana = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cfgEntregaDiaSemana = value
				Me.SendPropertyChanged("cfgEntregaDiaSemana")
			End If
		End Set
	End Property
	
	<Column(Storage:="_cfgEntregaHorariosMesmoDia", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgEntregaHorariosMesmoDia() As String
		Get
			Return Me._cfgEntregaHorariosMesmoDia
		End Get
		Set
			If (String.Equals(Me._cfgEntregaHorariosMesmoDia, value) = false) Then
				Me.SendPropertyChanging
				Me._cfgEntregaHorariosMesmoDia = value
				Me.SendPropertyChanged("cfgEntregaHorariosMesmoDia")
			End If
		End Set
	End Property
	
	<Column(Storage:="_cfgEntregaDiasAdicionais", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgEntregaDiasAdicionais() As Integer
		Get
			Return Me._cfgEntregaDiasAdicionais
		End Get
		Set
			If ((Me._cfgEntregaDiasAdicionais = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cfgEntregaDiasAdicionais = value
				Me.SendPropertyChanged("cfgEntregaDiasAdicionais")
			End If
		End Set
	End Property
	
	<Column(Storage:="_cfgEntregaHoraLimite", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgEntregaHoraLimite() As Integer
		Get
			Return Me._cfgEntregaHoraLimite
		End Get
		Set
			If ((Me._cfgEntregaHoraLimite = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cfgEntregaHoraLimite = value
				Me.SendPropertyChanged("cfgEntregaHoraLimite")
			End If
		End Set
	End Property
	
	<Column(Storage:="_cfgEntregaMinutoLimite", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cfgEntregaMinutoLimite() As Integer
		Get
			Return Me._cfgEntregaMinutoLimite
		End Get
		Set
			If ((Me._cfgEntregaMinutoLimite = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cfgEntregaMinutoLimite = value
				Me.SendPropertyChanged("cfgEntregaMinutoLimite")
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
				Me.SendPropertyChanging
				Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Same row-version column as in Tb_Config: it is refreshed after each insert and update, and a
	''' mismatch on UPDATE or DELETE surfaces as a ChangeConflictException.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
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
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	''' <summary>
	''' Raised before each field write, reusing the shared empty-name args so listeners treat the
	''' whole object as changing.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
End Class
