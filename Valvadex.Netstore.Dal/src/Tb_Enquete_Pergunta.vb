' Maps rows of dbo.Tb_Enquete_Perguntas to objects that LINQ to SQL tracks through the change
' events each setter raises. enquetePerguntaID is generated by the database, and verCol is used
' for conflict detection. This Tb_Enquete_Respostas collection and the Tb_Enquete_Pergunta
' reference on Tb_Enquete_Resposta are two views of one link, kept in step by callbacks: adding or
' removing a resposta here sets or clears its reference, and that setter then stops without
' calling back.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name := "dbo.Tb_Enquete_Perguntas")>  _
Public Class Tb_Enquete_Pergunta
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _enquetePerguntaID As Integer
	
	Private _enquetePerguntaTexto As String
	
	Private _enquetePerguntaAtiva As Boolean
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Enquete_Respostas As EntitySet(Of Tb_Enquete_Resposta)
	
	Public Sub New()
		MyBase.New
		' The EntitySet is created with this instance's attach and detach methods, so it exists
		' before any property is read and every Add or Remove goes through them.
		Me._Tb_Enquete_Respostas = New EntitySet(Of Tb_Enquete_Resposta)(AddressOf Me.attach_Tb_Enquete_Respostas, AddressOf Me.detach_Tb_Enquete_Respostas)
	End Sub
	
	<Column(Storage:="_enquetePerguntaID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property enquetePerguntaID() As Integer
		Get
			Return Me._enquetePerguntaID
		End Get
		Set
			If ((Me._enquetePerguntaID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._enquetePerguntaID = value
				Me.SendPropertyChanged("enquetePerguntaID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_enquetePerguntaTexto", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property enquetePerguntaTexto() As String
		Get
			Return Me._enquetePerguntaTexto
		End Get
		Set
			' String.Equals compares ordinally and case-sensitively, so changing only the case of
			' the text counts as a change.
			If (String.Equals(Me._enquetePerguntaTexto, value) = false) Then
				Me.SendPropertyChanging
				Me._enquetePerguntaTexto = value
				Me.SendPropertyChanged("enquetePerguntaTexto")
			End If
		End Set
	End Property
	
	<Column(Storage:="_enquetePerguntaAtiva", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property enquetePerguntaAtiva() As Boolean
		Get
			Return Me._enquetePerguntaAtiva
		End Get
		Set
			If ((Me._enquetePerguntaAtiva = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._enquetePerguntaAtiva = value
				Me.SendPropertyChanged("enquetePerguntaAtiva")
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
	
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true _
				, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
	
	<Association(Name:="Tb_Enquete_Pergunta_Tb_Enquete_Resposta", Storage:="_Tb_Enquete_Respostas", ThisKey:="enquetePerguntaID", OtherKey:="enquetePerguntaID")>  _
	Public Property Tb_Enquete_Respostas() As EntitySet(Of Tb_Enquete_Resposta)
		Get
			Return Me._Tb_Enquete_Respostas
		End Get
		Set
			' Assign fills the existing EntitySet with the given items, so each one passes through
			' the attach and detach methods below.
			Me._Tb_Enquete_Respostas.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	''' <summary>
	''' This raises PropertyChanging here, then hands the resposta to its Tb_Enquete_Pergunta
	''' setter, which copies this question's key into it. For example, adding a resposta to a
	''' question with enquetePerguntaID 4 leaves the resposta's enquetePerguntaID at 4.
	''' </summary>
	Private Sub attach_Tb_Enquete_Respostas(ByVal entity As Tb_Enquete_Resposta)
		Me.SendPropertyChanging
		entity.Tb_Enquete_Pergunta = Me
	End Sub
	
	''' <summary>
	''' Clearing the reference sets the resposta's enquetePerguntaID to 0. With DeleteOnNull on that
	''' side, the resposta is deleted at SubmitChanges instead of being left without a question.
	''' </summary>
	Private Sub detach_Tb_Enquete_Respostas(ByVal entity As Tb_Enquete_Resposta)
		Me.SendPropertyChanging
		entity.Tb_Enquete_Pergunta = Nothing
	End Sub
End Class
