' Maps rows of dbo.Tb_Mensagens_Cartao to objects for LINQ to SQL, with an identity key, two text
' columns, an integer and a bit column, a plain integer version and a rowversion. Each setter
' skips equal values; otherwise it brackets the field write with PropertyChanging before and
' PropertyChanged after, which is how a tracking DataContext notices edits. No associations are
' mapped, so the object carries only its own columns.
#Region "[Imports]"
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel
#End Region

<Table(Name:="dbo.Tb_Mensagens_Cartao")> _
Partial Public Class Tb_Mensagens_Cartao
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' One shared, nameless args object serves every PropertyChanging raise, since that notice
	''' never names a property.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _mensagemID As Int32
	
	Private _mensagemTitulo As String
	
	Private _mensagemConteudo As String
	
	Private _mensagemIndice As Int32
	
	Private _mensagemAtivo As Boolean
	
	Private _voa_version As Int32
	
	Private _verCol As System.Data.Linq.Binary
	
    #Region "Extensibility Method Definitions"
	Partial Private Sub OnLoaded()
	End Sub
	Partial Private Sub OnValidate(action As System.Data.Linq.ChangeAction)
	End Sub
	Partial Private Sub OnCreated()
	End Sub
	Partial Private Sub OnmensagemIDChanging(value As Int32)
	End Sub
	Partial Private Sub OnmensagemIDChanged()
	End Sub
	Partial Private Sub OnmensagemTituloChanging(value As String)
	End Sub
	Partial Private Sub OnmensagemTituloChanged()
	End Sub
	Partial Private Sub OnmensagemConteudoChanging(value As String)
	End Sub
	Partial Private Sub OnmensagemConteudoChanged()
	End Sub
	Partial Private Sub OnmensagemIndiceChanging(value As Int32)
	End Sub
	Partial Private Sub OnmensagemIndiceChanged()
	End Sub
	Partial Private Sub OnmensagemAtivoChanging(value As Boolean)
	End Sub
	Partial Private Sub OnmensagemAtivoChanged()
	End Sub
	Partial Private Sub Onvoa_versionChanging(value As Int32)
	End Sub
	Partial Private Sub Onvoa_versionChanged()
	End Sub
    #End Region
	
	Public Sub New()
		MyBase.New
		' With no implementing partial method, this call is compiled away; otherwise it runs once
		' per new instance.
		OnCreated
	End Sub
	
	''' <summary>
	''' Database identity key: zero on a new object until insert, after which AutoSync.OnInsert
	''' writes the assigned value back.
	''' </summary>
	<Column(Storage:="_mensagemID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property mensagemID() As Int32
		Get
			Return Me._mensagemID
		End Get
		Set
			If ((Me._mensagemID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._mensagemID = value
				Me.SendPropertyChanged("mensagemID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_mensagemTitulo", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property mensagemTitulo() As String
		Get
			Return Me._mensagemTitulo
		End Get
		Set
			' String.Equals is ordinal and case-sensitive, and Nothing differs from an empty
			' string. So "A" to "a", or Nothing to "", both raise the events, while reassigning
			' the same text raises nothing.
			If (String.Equals(Me._mensagemTitulo, value) = false) Then
				Me.SendPropertyChanging
				Me._mensagemTitulo = value
				Me.SendPropertyChanged("mensagemTitulo")
			End If
		End Set
	End Property
	
	''' <summary>
	''' NVarChar(MAX) sets no practical length cap, and the setter itself checks neither length nor
	''' Nothing.
	''' </summary>
	<Column(Storage:="_mensagemConteudo", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property mensagemConteudo() As String
		Get
			Return Me._mensagemConteudo
		End Get
		Set
			If (String.Equals(Me._mensagemConteudo, value) = false) Then
				Me.SendPropertyChanging
				Me._mensagemConteudo = value
				Me.SendPropertyChanged("mensagemConteudo")
			End If
		End Set
	End Property
	
	''' <summary>
	''' A plain integer column: the mapping states no range and the setter accepts any Int32.
	''' </summary>
	<Column(Storage:="_mensagemIndice", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property mensagemIndice() As Int32
		Get
			Return Me._mensagemIndice
		End Get
		Set
			If ((Me._mensagemIndice = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._mensagemIndice = value
				Me.SendPropertyChanged("mensagemIndice")
			End If
		End Set
	End Property
	
	<Column(Storage:="_mensagemAtivo", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property mensagemAtivo() As Boolean
		Get
			Return Me._mensagemAtivo
		End Get
		Set
			' Setting True when the flag is already True raises nothing; only a real flip between
			' the two values notifies listeners.
			If ((Me._mensagemAtivo = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._mensagemAtivo = value
				Me.SendPropertyChanged("mensagemAtivo")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Not marked IsVersion, so LINQ to SQL leaves this number alone; it changes only when code
	''' assigns it.
	''' </summary>
	<Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property voa_version() As Int32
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
	''' The rowversion is the concurrency token: LINQ to SQL matches it on update and delete, and
	''' AutoSync.Always reloads it after each write. All other columns use UpdateCheck.Never.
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
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Raised before the field is written so that change tracking can capture the original values
	''' first.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' A new args object per raise carries the exact property name, letting listeners tell which
	''' column changed.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
End Class
