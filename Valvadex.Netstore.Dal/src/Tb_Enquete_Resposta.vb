' Maps rows of dbo.Tb_Enquete_Respostas to objects that LINQ to SQL tracks through the change
' events every setter raises. Each resposta belongs to one Tb_Enquete_Pergunta, held both as the
' enquetePerguntaID column and as the Tb_Enquete_Pergunta reference. The reference setter moves
' the link, updating both collections and the key together. Once the reference is loaded or
' assigned, the key can no longer be written on its own.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name := "dbo.Tb_Enquete_Respostas")>  _
Public Class Tb_Enquete_Resposta
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _enqueteRespostaID As Integer
	
	Private _enquetePerguntaID As Integer
	
	Private _enqueteRespostaTexto As String
	
	Private _enqueteRespostaVotos As Integer
	
	Private _enqueteRespostaIndice As Integer
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Enquete_Pergunta As EntityRef(Of Tb_Enquete_Pergunta)
	
	Public Sub New()
		MyBase.New
		' This leaves the reference empty and not yet loaded or assigned, which lets
		' enquetePerguntaID be written directly until the reference is first touched.
		Me._Tb_Enquete_Pergunta = CType(Nothing,EntityRef(Of Tb_Enquete_Pergunta))
	End Sub
	
	<Column(Storage:="_enqueteRespostaID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property enqueteRespostaID() As Integer
		Get
			Return Me._enqueteRespostaID
		End Get
		Set
			If ((Me._enqueteRespostaID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._enqueteRespostaID = value
				Me.SendPropertyChanged("enqueteRespostaID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_enquetePerguntaID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property enquetePerguntaID() As Integer
		Get
			Return Me._enquetePerguntaID
		End Get
		Set
			If ((Me._enquetePerguntaID = value)  _
						= false) Then
				' Changing the key while a question is loaded or assigned would put the two out of
				' step, so the write throws and the resposta must be moved through
				' Tb_Enquete_Pergunta. Writing the same value returns earlier and never throws.
				If Me._Tb_Enquete_Pergunta.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._enquetePerguntaID = value
				Me.SendPropertyChanged("enquetePerguntaID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_enqueteRespostaTexto", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property enqueteRespostaTexto() As String
		Get
			Return Me._enqueteRespostaTexto
		End Get
		Set
			If (String.Equals(Me._enqueteRespostaTexto, value) = false) Then
				Me.SendPropertyChanging
				Me._enqueteRespostaTexto = value
				Me.SendPropertyChanged("enqueteRespostaTexto")
			End If
		End Set
	End Property
	
	<Column(Storage:="_enqueteRespostaVotos", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property enqueteRespostaVotos() As Integer
		Get
			Return Me._enqueteRespostaVotos
		End Get
		Set
			If ((Me._enqueteRespostaVotos = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._enqueteRespostaVotos = value
				Me.SendPropertyChanged("enqueteRespostaVotos")
			End If
		End Set
	End Property
	
	<Column(Storage:="_enqueteRespostaIndice", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property enqueteRespostaIndice() As Integer
		Get
			Return Me._enqueteRespostaIndice
		End Get
		Set
			If ((Me._enqueteRespostaIndice = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._enqueteRespostaIndice = value
				Me.SendPropertyChanged("enqueteRespostaIndice")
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
	''' verCol is reread from the database after insert and update. A mismatch here at SubmitChanges
	''' is how a concurrent change to the row is reported.
	''' </summary>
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
	
	<Association(Name:="Tb_Enquete_Pergunta_Tb_Enquete_Resposta", Storage:="_Tb_Enquete_Pergunta", ThisKey:="enquetePerguntaID", OtherKey:="enquetePerguntaID", IsForeignKey:=true, DeleteRule:="CASCADE", DeleteOnNull:=true)>  _
	Public Property Tb_Enquete_Pergunta() As Tb_Enquete_Pergunta
		Get
			Return Me._Tb_Enquete_Pergunta.Entity
		End Get
		Set
			Dim previousValue As Tb_Enquete_Pergunta = Me._Tb_Enquete_Pergunta.Entity
			' For example, on a new resposta with enquetePerguntaID 5, assigning Nothing still
			' enters because nothing has been assigned yet. It ends with the key at 0 and the
			' reference marked as assigned.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Enquete_Pergunta.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' Moving from question A to question B (ID 7): the reference is cleared first.
					' When A's detach method then sets it to Nothing, the check above finds
					' Nothing equal to Nothing on an assigned reference and returns without
					' recursing.
					Me._Tb_Enquete_Pergunta.Entity = Nothing
					previousValue.Tb_Enquete_Respostas.Remove(Me)
				End If
				' B is stored before Add for the same reason: B's attach method assigns B again,
				' which is equal and ignored, and then the key becomes 7.
				Me._Tb_Enquete_Pergunta.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Enquete_Respostas.Add(Me)
					Me._enquetePerguntaID = value.enquetePerguntaID
				Else
					' With no question the key falls back to 0, and DeleteOnNull makes LINQ to SQL
					' delete this row at SubmitChanges.
					Me._enquetePerguntaID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Enquete_Pergunta")
			End If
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
End Class
