' Maps one row of the dbo.Tb_Config table to a LINQ to SQL entity that holds store-wide settings
' as typed properties. Every property setter follows the same path. It compares the incoming value
' with the backing field, and only when they differ does it raise PropertyChanging, store the
' value, then raise PropertyChanged with the property name. A DataContext that tracks the instance
' listens to these events to detect edits for SubmitChanges. Concurrency rests on the verCol
' rowversion column, because every other column is marked UpdateCheck.Never.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.Tb_Config")> _
Public Class Tb_Config
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' This instance is shared by all objects and passed on every PropertyChanging raise. The empty
	''' property name tells listeners the whole object is about to change, and reusing one instance
	''' avoids allocating event args on each setter call.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	''' <summary>
	''' Backing fields are written either through the property setters or by LINQ to SQL through the
	''' Storage names in the Column attributes. The Storage path bypasses the setters, so
	''' materializing a row raises no events.
	''' </summary>
	Private _configID As Integer
	
	Private _configLojaFechada As Boolean
	
	''' <summary>
	''' On a new instance this string and the other String fields start as Nothing. Their columns
	''' are NOT NULL, so each one must be assigned before the row is inserted.
	''' </summary>
	Private _configLojaFechadaContent As String
	
	Private _configLojaFooterContent As String
	
	Private _configNumBoleto As Integer
	
	Private _configNumDeposito As Integer
	
	Private _configTermoServico As Boolean
	
	Private _configTermoServicoContent As String
	
	Private _configLojaPlano As String
	
	''' <summary>
	''' Money columns keep four decimal places on the server, so a Decimal with more places is
	''' rounded when stored and reads back different.
	''' </summary>
	Private _configLojaPlanoValor As Decimal
	
	Private _configLojaLimiteProdutos As Integer
	
	Private _configLojaCustoProduto As Decimal
	
	Private _configLojaLimitePageviews As Integer
	
	Private _configLojaEspacoDisco As Integer
	
	Private _configLojaCustoPageView As Decimal
	
	Private _configLojaEspacoDiscoCustoGB As Decimal
	
	Private _configLojaUrlRewriteAtivo As Boolean
	
	Private _configLojaEmailMarketingCusto As Decimal
	
	Private _configLojaContasEmail As Integer
	
	Private _configLojaCustoEmailAdicional As Decimal
	
	Private _configLojaDominios As Integer
	
	Private _configLojaCustoDominio As Decimal
	
	Private _configLojaSslDedicado As Boolean
	
	Private _configLojaSslDedicadoAdicional As Decimal
	
	Private _voa_version As Integer
	
	''' <summary>
	''' Holds the opaque rowversion token read from the database; it is only ever compared as a
	''' whole.
	''' </summary>
	Private _verCol As System.Data.Linq.Binary
	
    ''' <summary>
    ''' Leaves every field at its type default: 0, False, 0D, or Nothing for the strings and verCol.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
	
	''' <summary>
	''' This is an IDENTITY key: the database assigns the value on insert and AutoSync.OnInsert
	''' copies it back into _configID, so a new instance reads 0 until SubmitChanges completes. LINQ
	''' to SQL rejects a change to the key of an entity it already tracks when changes are
	''' submitted.
	''' </summary>
	<Column(Storage:="_configID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configID() As Integer
		Get
			Return Me._configID
		End Get
		Set
			' Because of the equality guard, assigning the current value raises no events and does
			' not mark the entity as modified.
			If ((Me._configID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configID = value
				Me.SendPropertyChanged("configID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Bit NOT NULL maps directly to Boolean. With UpdateCheck.Never, the old value of this column
	''' is left out of the UPDATE's WHERE clause.
	''' </summary>
	<Column(Storage:="_configLojaFechada", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaFechada() As Boolean
		Get
			Return Me._configLojaFechada
		End Get
		Set
			If ((Me._configLojaFechada = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaFechada = value
				Me.SendPropertyChanged("configLojaFechada")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaFechadaContent", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaFechadaContent() As String
		Get
			Return Me._configLojaFechadaContent
		End Get
		Set
			' The static String.Equals overload is ordinal and case-sensitive and accepts Nothing
			' on either side. So Nothing to Nothing counts as no change, while Nothing to an empty
			' string, or "Abc" to "abc", counts as a change.
			If (String.Equals(Me._configLojaFechadaContent, value) = false) Then
				' PropertyChanging must come before the assignment because the change tracker
				' copies the original values when it sees this event. If the field were assigned
				' first, the copy would already hold the new value and the edit would go
				' undetected.
				Me.SendPropertyChanging
				Me._configLojaFechadaContent = value
				' The name passed must match the property name exactly, since PropertyChanged
				' listeners look properties up by this string.
				Me.SendPropertyChanged("configLojaFechadaContent")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaFooterContent", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaFooterContent() As String
		Get
			Return Me._configLojaFooterContent
		End Get
		Set
			If (String.Equals(Me._configLojaFooterContent, value) = false) Then
				Me.SendPropertyChanging
				Me._configLojaFooterContent = value
				Me.SendPropertyChanged("configLojaFooterContent")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configNumBoleto", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configNumBoleto() As Integer
		Get
			Return Me._configNumBoleto
		End Get
		Set
			If ((Me._configNumBoleto = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configNumBoleto = value
				Me.SendPropertyChanged("configNumBoleto")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configNumDeposito", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configNumDeposito() As Integer
		Get
			Return Me._configNumDeposito
		End Get
		Set
			If ((Me._configNumDeposito = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configNumDeposito = value
				Me.SendPropertyChanged("configNumDeposito")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configTermoServico", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configTermoServico() As Boolean
		Get
			Return Me._configTermoServico
		End Get
		Set
			If ((Me._configTermoServico = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configTermoServico = value
				Me.SendPropertyChanged("configTermoServico")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configTermoServicoContent", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configTermoServicoContent() As String
		Get
			Return Me._configTermoServicoContent
		End Get
		Set
			If (String.Equals(Me._configTermoServicoContent, value) = false) Then
				Me.SendPropertyChanging
				Me._configTermoServicoContent = value
				Me.SendPropertyChanged("configTermoServicoContent")
			End If
		End Set
	End Property
	
	''' <summary>
	''' NVarChar(50): the setter does not check length, so a longer string is accepted here and
	''' fails only when the database receives it.
	''' </summary>
	<Column(Storage:="_configLojaPlano", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaPlano() As String
		Get
			Return Me._configLojaPlano
		End Get
		Set
			If (String.Equals(Me._configLojaPlano, value) = false) Then
				Me.SendPropertyChanging
				Me._configLojaPlano = value
				Me.SendPropertyChanged("configLojaPlano")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaPlanoValor", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaPlanoValor() As Decimal
		Get
			Return Me._configLojaPlanoValor
		End Get
		Set
			' Decimal comparison ignores trailing zeros. With 10.0 stored, assigning 10.00 is
			' treated as equal and raises nothing, while 10.01 raises both events.
			If ((Me._configLojaPlanoValor = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaPlanoValor = value
				Me.SendPropertyChanged("configLojaPlanoValor")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaLimiteProdutos", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaLimiteProdutos() As Integer
		Get
			Return Me._configLojaLimiteProdutos
		End Get
		Set
			If ((Me._configLojaLimiteProdutos = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaLimiteProdutos = value
				Me.SendPropertyChanged("configLojaLimiteProdutos")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaCustoProduto", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaCustoProduto() As Decimal
		Get
			Return Me._configLojaCustoProduto
		End Get
		Set
			If ((Me._configLojaCustoProduto = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaCustoProduto = value
				Me.SendPropertyChanged("configLojaCustoProduto")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaLimitePageviews", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaLimitePageviews() As Integer
		Get
			Return Me._configLojaLimitePageviews
		End Get
		Set
			If ((Me._configLojaLimitePageviews = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaLimitePageviews = value
				Me.SendPropertyChanged("configLojaLimitePageviews")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaEspacoDisco", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaEspacoDisco() As Integer
		Get
			Return Me._configLojaEspacoDisco
		End Get
		Set
			If ((Me._configLojaEspacoDisco = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaEspacoDisco = value
				Me.SendPropertyChanged("configLojaEspacoDisco")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaCustoPageView", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaCustoPageView() As Decimal
		Get
			Return Me._configLojaCustoPageView
		End Get
		Set
			If ((Me._configLojaCustoPageView = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaCustoPageView = value
				Me.SendPropertyChanged("configLojaCustoPageView")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaEspacoDiscoCustoGB", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaEspacoDiscoCustoGB() As Decimal
		Get
			Return Me._configLojaEspacoDiscoCustoGB
		End Get
		Set
			If ((Me._configLojaEspacoDiscoCustoGB = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaEspacoDiscoCustoGB = value
				Me.SendPropertyChanged("configLojaEspacoDiscoCustoGB")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaUrlRewriteAtivo", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaUrlRewriteAtivo() As Boolean
		Get
			Return Me._configLojaUrlRewriteAtivo
		End Get
		Set
			If ((Me._configLojaUrlRewriteAtivo = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaUrlRewriteAtivo = value
				Me.SendPropertyChanged("configLojaUrlRewriteAtivo")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaEmailMarketingCusto", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaEmailMarketingCusto() As Decimal
		Get
			Return Me._configLojaEmailMarketingCusto
		End Get
		Set
			If ((Me._configLojaEmailMarketingCusto = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaEmailMarketingCusto = value
				Me.SendPropertyChanged("configLojaEmailMarketingCusto")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaContasEmail", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaContasEmail() As Integer
		Get
			Return Me._configLojaContasEmail
		End Get
		Set
			If ((Me._configLojaContasEmail = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaContasEmail = value
				Me.SendPropertyChanged("configLojaContasEmail")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaCustoEmailAdicional", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaCustoEmailAdicional() As Decimal
		Get
			Return Me._configLojaCustoEmailAdicional
		End Get
		Set
			If ((Me._configLojaCustoEmailAdicional = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaCustoEmailAdicional = value
				Me.SendPropertyChanged("configLojaCustoEmailAdicional")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaDominios", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaDominios() As Integer
		Get
			Return Me._configLojaDominios
		End Get
		Set
			If ((Me._configLojaDominios = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaDominios = value
				Me.SendPropertyChanged("configLojaDominios")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaCustoDominio", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaCustoDominio() As Decimal
		Get
			Return Me._configLojaCustoDominio
		End Get
		Set
			If ((Me._configLojaCustoDominio = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaCustoDominio = value
				Me.SendPropertyChanged("configLojaCustoDominio")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaSslDedicado", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaSslDedicado() As Boolean
		Get
			Return Me._configLojaSslDedicado
		End Get
		Set
			If ((Me._configLojaSslDedicado = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaSslDedicado = value
				Me.SendPropertyChanged("configLojaSslDedicado")
			End If
		End Set
	End Property
	
	<Column(Storage:="_configLojaSslDedicadoAdicional", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property configLojaSslDedicadoAdicional() As Decimal
		Get
			Return Me._configLojaSslDedicadoAdicional
		End Get
		Set
			If ((Me._configLojaSslDedicadoAdicional = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._configLojaSslDedicadoAdicional = value
				Me.SendPropertyChanged("configLojaSslDedicadoAdicional")
			End If
		End Set
	End Property
	
	''' <summary>
	''' voa_version is a plain Int column with UpdateCheck.Never and no IsVersion flag. The code
	''' gives it no concurrency role and never changes it by itself.
	''' </summary>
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
	''' This is the row version column. The database generates it, IsVersion makes LINQ to SQL put
	''' it in the WHERE clause of each UPDATE and DELETE, and AutoSync.Always reloads it after every
	''' insert and update. If another writer has changed the row since it was read, no row matches
	''' and SubmitChanges raises a ChangeConflictException.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Object.Equals handles Nothing on either side before deferring to the Binary's own
			' Equals. So a fresh instance going from Nothing to a value raises both events.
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
	''' This is Overridable so a derived class can add behavior. The Nothing check skips the raise
	''' when no handler is attached, for example on an instance that no DataContext tracks and
	''' nothing else subscribes to.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Creates a new PropertyChangedEventArgs for each raise, only when a handler is attached,
	''' carrying the name supplied by the setter.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
End Class
