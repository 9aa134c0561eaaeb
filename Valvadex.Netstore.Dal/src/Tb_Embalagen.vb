' Maps rows of dbo.Tb_Embalagens to objects that LINQ to SQL tracks through the change events each
' setter raises around a real change. The identity key embalagemID and the rowversion verCol come
' from the database, and verCol alone is used to detect conflicting updates. Tb_Pedidos_Itens is
' the many side of a link keyed on embalagemID, and its EntitySet calls back into this class
' whenever an item enters or leaves it.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name := "dbo.Tb_Embalagens")>  _
Public Class Tb_Embalagen
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' Every PropertyChanging raised here reuses this one empty-named argument rather than
	''' allocating one per change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _embalagemID As Integer
	
	Private _embalagemNome As String
	
	Private _embalagemValor As Decimal
	
	Private _embalagemPorUnidade As Boolean
	
	Private _embalagemAtivo As Boolean
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Pedidos_Itens As EntitySet(Of Tb_Pedidos_Iten)
	
	Public Sub New()
		MyBase.New
		' Both callbacks run from inside the EntitySet on each Add and Remove, which is how
		' changing this collection also writes each item's Tb_Embalagen property.
		Me._Tb_Pedidos_Itens = New EntitySet(Of Tb_Pedidos_Iten)(AddressOf Me.attach_Tb_Pedidos_Itens, AddressOf Me.detach_Tb_Pedidos_Itens)
	End Sub
	
	''' <summary>
	''' This is an identity column: the database picks the value, and AutoSync.OnInsert reads it
	''' back after the insert.
	''' </summary>
	<Column(Storage:="_embalagemID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property embalagemID() As Integer
		Get
			Return Me._embalagemID
		End Get
		Set
			If ((Me._embalagemID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._embalagemID = value
				Me.SendPropertyChanged("embalagemID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_embalagemNome", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property embalagemNome() As String
		Get
			Return Me._embalagemNome
		End Get
		Set
			If (String.Equals(Me._embalagemNome, value) = false) Then
				Me.SendPropertyChanging
				Me._embalagemNome = value
				Me.SendPropertyChanged("embalagemNome")
			End If
		End Set
	End Property
	
	<Column(Storage:="_embalagemValor", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property embalagemValor() As Decimal
		Get
			Return Me._embalagemValor
		End Get
		Set
			' Decimal.Compare ignores scale, so changing embalagemValor from 1.0 to 1.00 is not a
			' change and raises no events, while changing it from 1.00 to 1.01 is.
			If(Decimal.Compare(Me._embalagemValor, value) <> 0) Then
				Me.SendPropertyChanging
				Me._embalagemValor = value
				Me.SendPropertyChanged("embalagemValor")
			End If
		End Set
	End Property
	
	<Column(Storage:="_embalagemPorUnidade", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property embalagemPorUnidade() As Boolean
		Get
			Return Me._embalagemPorUnidade
		End Get
		Set
			If ((Me._embalagemPorUnidade = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._embalagemPorUnidade = value
				Me.SendPropertyChanged("embalagemPorUnidade")
			End If
		End Set
	End Property
	
	<Column(Storage:="_embalagemAtivo", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property embalagemAtivo() As Boolean
		Get
			Return Me._embalagemAtivo
		End Get
		Set
			If ((Me._embalagemAtivo = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._embalagemAtivo = value
				Me.SendPropertyChanged("embalagemAtivo")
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
	''' The database generates verCol anew on each write, and it is reread after insert and update.
	''' As the version member it is the only value checked for conflicting updates, so the other
	''' columns say UpdateCheck.Never.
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
	
	<Association(Name:="Tb_Embalagen_Tb_Pedidos_Iten", Storage:="_Tb_Pedidos_Itens", ThisKey:="embalagemID", OtherKey:="embalagemID")>  _
	Public Property Tb_Pedidos_Itens() As EntitySet(Of Tb_Pedidos_Iten)
		Get
			Return Me._Tb_Pedidos_Itens
		End Get
		Set
			' Assign fills the existing EntitySet with the given items instead of replacing it, so
			' the attach and detach callbacks stay wired.
			Me._Tb_Pedidos_Itens.Assign(value)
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
	''' The EntitySet calls this when an item is added. PropertyChanging is raised on this object
	''' first, then the item's Tb_Embalagen is pointed here.
	''' </summary>
	Private Sub attach_Tb_Pedidos_Itens(ByVal entity As Tb_Pedidos_Iten)
		Me.SendPropertyChanging
		entity.Tb_Embalagen = Me
	End Sub
	
	''' <summary>
	''' The EntitySet calls this when an item is removed. After PropertyChanging is raised here, the
	''' item's Tb_Embalagen is set to Nothing.
	''' </summary>
	Private Sub detach_Tb_Pedidos_Itens(ByVal entity As Tb_Pedidos_Iten)
		Me.SendPropertyChanging
		entity.Tb_Embalagen = Nothing
	End Sub
End Class
