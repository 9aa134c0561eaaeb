' Entity classes map three database tables (a product's tag cloud, the customers linked to each
' tag, and payment rules) for a LINQ to SQL DataContext. Each class keeps its column values in
' private fields, and every setter raises PropertyChanging before a real change and
' PropertyChanged after it, so the context's change tracker can snapshot and record edits.
' Parent-child links are kept in step from both sides. The parent's EntitySet runs attach and
' detach callbacks that set the child's reference, and the child's reference setter moves it
' between parents' collections and copies the parent key into its own foreign-key field. A plain
' foreign-key column can only be set while its reference has been neither loaded nor assigned.
' Optimistic concurrency rests on the rowversion column verCol, since every other column is marked
' UpdateCheck.Never.
Option Strict On
Option Explicit On

Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel
Imports System


''' <summary>
''' Maps one tag row. It owns the customer rows that point at it through tagID and belongs to one
''' Tb_Produto through produtoID.
''' </summary>
<Table(Name:="dbo.Tb_Produtos_TagCloud")>  _
Public Class Tb_Produtos_TagCloud
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	''' <summary>
	''' A single instance is shared by every object of this class, so raising PropertyChanging
	''' allocates nothing; the empty name only says that some property is about to change.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	#Region "Private Fields"
	
	Private _tagID As Integer
	
	Private _tagName As String
	
	Private _produtoID As Integer
	
	Private _tagAproved As Boolean
	
	Private _tagDate As Date
	
	Private _tagHits As Long
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	''' <summary>
	''' Child side of the tag-to-customer link, created once in the constructor and never replaced,
	''' so its callbacks stay wired for the object's life.
	''' </summary>
	Private _Tb_Produtos_TagCloud_Clientes As EntitySet(Of Tb_Produtos_TagCloud_Cliente)
	
	''' <summary>
	''' Parent reference; its HasLoadedOrAssignedValue flag decides whether produtoID may still be
	''' set directly.
	''' </summary>
	Private _Tb_Produto As EntityRef(Of Tb_Produto)
	
	#End Region
	
	Public Sub New()
		MyBase.New
		' Passing the callbacks here makes every Add or Remove on the set run attach or detach,
		' which rewrites the child's reference and foreign key to match.
		Me._Tb_Produtos_TagCloud_Clientes = New EntitySet(Of Tb_Produtos_TagCloud_Cliente)(AddressOf Me.attach_Tb_Produtos_TagCloud_Clientes, AddressOf Me.detach_Tb_Produtos_TagCloud_Clientes)
		Me._Tb_Produto = New EntityRef(Of Tb_Produto)
	End Sub
	
	''' <summary>
	''' The database generates the identity value, and AutoSync.OnInsert writes it back into _tagID
	''' after the insert, so a new object holds 0 until then.
	''' </summary>
	<Column(Storage:="_tagID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagID() As Integer
		Get
			Return Me._tagID
		End Get
		Set
			' Every setter in these classes has this shape: compare, raise changing, write the
			' field, raise changed. Assigning an equal value raises nothing, so the tracker
			' records no edit.
			If ((Me._tagID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagID = value
				Me.SendPropertyChanged("tagID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_tagName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagName() As String
		Get
			Return Me._tagName
		End Get
		Set
			' Shared String.Equals compares ordinally and case-sensitively, so changing "abc" to
			' "ABC" counts as an edit; the setter checks neither null nor the 50-character column
			' limit.
			If (String.Equals(Me._tagName, value) = false) Then
				Me.SendPropertyChanging
				Me._tagName = value
				Me.SendPropertyChanged("tagName")
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoID() As Integer
		Get
			Return Me._produtoID
		End Get
		Set
			If ((Me._produtoID = value)  _
						= false) Then
				' Once Tb_Produto has been loaded or assigned, the key may only change through
				' that reference; setting produtoID directly would let the two disagree, so it
				' throws instead.
				If Me._Tb_Produto.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._produtoID = value
				Me.SendPropertyChanged("produtoID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_tagAproved", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagAproved() As Boolean
		Get
			Return Me._tagAproved
		End Get
		Set
			If ((Me._tagAproved = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagAproved = value
				Me.SendPropertyChanged("tagAproved")
			End If
		End Set
	End Property
	
	<Column(Storage:="_tagDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagDate() As Date
		Get
			Return Me._tagDate
		End Get
		Set
			' The column is SmallDateTime, which stores whole minutes, so two values a few seconds
			' apart count as a change here yet can save as the same stored value.
			If (Date.Compare(Me._tagDate, value) <> 0) Then
				Me.SendPropertyChanging
				Me._tagDate = value
				Me.SendPropertyChanged("tagDate")
			End If
		End Set
	End Property
	
	<Column(Storage:="_tagHits", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagHits() As Long
		Get
			Return Me._tagHits
		End Get
		Set
			If ((Me._tagHits = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagHits = value
				Me.SendPropertyChanged("tagHits")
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
	''' The rowversion is generated by the database and refreshed after every insert and update
	''' (AutoSync.Always); as the only version column it decides whether an update meets a
	''' concurrent edit.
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
	
	<Association(Name:="Tb_Produtos_TagCloud_Tb_Produtos_TagCloud_Cliente", Storage:="_Tb_Produtos_TagCloud_Clientes", ThisKey:="tagID", OtherKey:="tagID")>  _
	Public Property Tb_Produtos_TagCloud_Clientes() As EntitySet(Of Tb_Produtos_TagCloud_Cliente)
		Get
			Return Me._Tb_Produtos_TagCloud_Clientes
		End Get
		Set
			' Assign replaces the contents of the existing set rather than the set itself, so each
			' removed or added child still passes through detach or attach.
			Me._Tb_Produtos_TagCloud_Clientes.Assign(value)
		End Set
	End Property
	
	''' <summary>
	''' DeleteOnNull means that setting this reference to Nothing marks the tag row for deletion
	''' rather than leaving it orphaned, in line with the cascade rule on the key.
	''' </summary>
	<Association(Name:="Tb_Produto_Tb_Produtos_TagCloud", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Produto() As Tb_Produto
		Get
			Return Me._Tb_Produto.Entity
		End Get
		Set
			Dim previousValue As Tb_Produto = Me._Tb_Produto.Entity
			' The second test lets the first assignment proceed even when the values are equal. On
			' a new object, setting Tb_Produto = Nothing still runs once, marks the reference
			' assigned and sets produtoID to 0.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Produto.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' The reference is cleared before Remove because Remove runs the old parent's
				' detach callback, which sets this property to Nothing again; with Entity already
				' Nothing and assigned, that nested call finds nothing to do and returns.
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Produto.Entity = Nothing
					previousValue.Tb_Produtos_TagClouds.Remove(Me)
				End If
				' Entity is set before Add for the same reason: Add runs the new parent's attach
				' callback, which assigns this property again, and the nested call finds the value
				' already equal.
				Me._Tb_Produto.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Produtos_TagClouds.Add(Me)
					' The field is written rather than the produtoID property, because the
					' reference now has a value and the property setter would throw
					' ForeignKeyReferenceAlreadyHasValueException.
					Me._produtoID = value.produtoID
				Else
					' CType(Nothing, Integer) is 0, so a detached tag carries produtoID 0 until it
					' gets a new parent.
					Me._produtoID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Produto")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		' PropertyChangingEvent is the hidden delegate behind the event; it is Nothing when no
		' handler, such as a DataContext tracker, has subscribed.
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
	''' Called by the EntitySet when a customer row is added. The parent first signals its own
	''' change, then hands the link to the child's setter, which also copies tagID into the child.
	''' </summary>
	Private Sub attach_Tb_Produtos_TagCloud_Clientes(ByVal entity As Tb_Produtos_TagCloud_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Produtos_TagCloud = Me
	End Sub
	
	''' <summary>
	''' Called on Remove. Setting the child's reference to Nothing sets its tagID to 0 and, through
	''' DeleteOnNull on that link, marks the child row for deletion.
	''' </summary>
	Private Sub detach_Tb_Produtos_TagCloud_Clientes(ByVal entity As Tb_Produtos_TagCloud_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Produtos_TagCloud = Nothing
	End Sub
End Class

''' <summary>
''' Maps the link between one tag and one customer; it is the child of both, holding tagID and
''' clienteID with a reference to each parent.
''' </summary>
<Table(Name:="dbo.Tb_Produtos_TagCloud_Clientes")>  _
Public Class Tb_Produtos_TagCloud_Cliente
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	#Region "Private Fields"
	
	Private _tagClientID As Integer
	
	Private _tagID As Integer
	
	Private _clienteID As Integer
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Produtos_TagCloud As EntityRef(Of Tb_Produtos_TagCloud)
	
	Private _Tb_Cliente As EntityRef(Of Tb_Cliente)
	
	#End Region
	
	Public Sub New()
		MyBase.New
		Me._Tb_Produtos_TagCloud = New EntityRef(Of Tb_Produtos_TagCloud)
		Me._Tb_Cliente = New EntityRef(Of Tb_Cliente)
	End Sub
	
	''' <summary>
	''' The identity key is filled in by the database after insert, as in the tag class.
	''' </summary>
	<Column(Storage:="_tagClientID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagClientID() As Integer
		Get
			Return Me._tagClientID
		End Get
		Set
			If ((Me._tagClientID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagClientID = value
				Me.SendPropertyChanged("tagClientID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_tagID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property tagID() As Integer
		Get
			Return Me._tagID
		End Get
		Set
			If ((Me._tagID = value)  _
						= false) Then
				' Same rule as produtoID above: once the tag reference is loaded or assigned,
				' tagID can change only by assigning Tb_Produtos_TagCloud.
				If Me._Tb_Produtos_TagCloud.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._tagID = value
				Me.SendPropertyChanged("tagID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_clienteID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property clienteID() As Integer
		Get
			Return Me._clienteID
		End Get
		Set
			If ((Me._clienteID = value)  _
						= false) Then
				If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._clienteID = value
				Me.SendPropertyChanged("clienteID")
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
	
	''' <summary>
	''' The cascade and DeleteOnNull settings tie this row's life to its tag; clearing the reference
	''' deletes the row instead of keeping it with tagID 0.
	''' </summary>
	<Association(Name:="Tb_Produtos_TagCloud_Tb_Produtos_TagCloud_Cliente", Storage:="_Tb_Produtos_TagCloud", ThisKey:="tagID", OtherKey:="tagID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Produtos_TagCloud() As Tb_Produtos_TagCloud
		Get
			Return Me._Tb_Produtos_TagCloud.Entity
		End Get
		Set
			Dim previousValue As Tb_Produtos_TagCloud = Me._Tb_Produtos_TagCloud.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Produtos_TagCloud.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				' Clear-then-remove and set-then-add stop the attach and detach callbacks in
				' Tb_Produtos_TagCloud from recursing back into this setter, as traced in the tag
				' class.
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Produtos_TagCloud.Entity = Nothing
					previousValue.Tb_Produtos_TagCloud_Clientes.Remove(Me)
				End If
				Me._Tb_Produtos_TagCloud.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Produtos_TagCloud_Clientes.Add(Me)
					' For a parent that is not yet inserted, this copies its current tagID, which
					' is still 0, because the database has not yet generated the identity.
					Me._tagID = value.tagID
				Else
					Me._tagID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Produtos_TagCloud")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Second parent link; it works like the tag link but keeps clienteID and the customer's
	''' Tb_Produtos_TagCloud_Clientes collection in step.
	''' </summary>
	<Association(Name:="Tb_Cliente_Tb_Produtos_TagCloud_Cliente", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Cliente() As Tb_Cliente
		Get
			Return Me._Tb_Cliente.Entity
		End Get
		Set
			Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Cliente.Entity = Nothing
					previousValue.Tb_Produtos_TagCloud_Clientes.Remove(Me)
				End If
				Me._Tb_Cliente.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Produtos_TagCloud_Clientes.Add(Me)
					Me._clienteID = value.clienteID
				Else
					' Detaching from the customer sets clienteID to 0, and DeleteOnNull then marks
					' this row for deletion.
					Me._clienteID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Cliente")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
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

''' <summary>
''' Maps a payment rule. It is the parent of four kinds of rows, each joined on regraPagtoID, and
''' has no parent reference of its own, so none of its scalar setters throw.
''' </summary>
<Table(Name:="dbo.Tb_Regras_Pagamento")>  _
Public Class Tb_Regras_Pagamento
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	#Region "Private Fields"
	
	Private _regraPagtoID As Integer
	
	Private _regraPagtoNome As String
	
	Private _regraPagtoFaixaIni As Decimal
	
	Private _regraPagtoFaixaFim As Decimal
	
	Private _regraPagtoPrioridade As Integer
	
	Private _regraPagtoDataIni As Date
	
	Private _regraPagtoDataFim As Date
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Parceiros As EntitySet(Of Tb_Parceiro)
	
	Private _Tb_Regras_Parcelamentos As EntitySet(Of Tb_Regras_Parcelamento)
	
	Private _Tb_Clientes_Perfis As EntitySet(Of Tb_Clientes_Perfi)
	
	Private _Tb_Produtos As EntitySet(Of Tb_Produto)
	
	#End Region
	
	Public Sub New()
		MyBase.New
		' Each of the four sets gets its own attach and detach pair, so adding a child to any of
		' them assigns that child's Tb_Regras_Pagamento back to this rule.
		Me._Tb_Parceiros = New EntitySet(Of Tb_Parceiro)(AddressOf Me.attach_Tb_Parceiros, AddressOf Me.detach_Tb_Parceiros)
		Me._Tb_Regras_Parcelamentos = New EntitySet(Of Tb_Regras_Parcelamento)(AddressOf Me.attach_Tb_Regras_Parcelamentos, AddressOf Me.detach_Tb_Regras_Parcelamentos)
		Me._Tb_Clientes_Perfis = New EntitySet(Of Tb_Clientes_Perfi)(AddressOf Me.attach_Tb_Clientes_Perfis, AddressOf Me.detach_Tb_Clientes_Perfis)
		Me._Tb_Produtos = New EntitySet(Of Tb_Produto)(AddressOf Me.attach_Tb_Produtos, AddressOf Me.detach_Tb_Produtos)
	End Sub
	
	<Column(Storage:="_regraPagtoID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property regraPagtoID() As Integer
		Get
			Return Me._regraPagtoID
		End Get
		Set
			If ((Me._regraPagtoID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._regraPagtoID = value
				Me.SendPropertyChanged("regraPagtoID")
			End If
		End Set
	End Property
	
	<Column(Storage:="_regraPagtoNome", DbType:="NVarChar(25) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property regraPagtoNome() As String
		Get
			Return Me._regraPagtoNome
		End Get
		Set
			If (String.Equals(Me._regraPagtoNome, value) = false) Then
				Me.SendPropertyChanging
				Me._regraPagtoNome = value
				Me.SendPropertyChanged("regraPagtoNome")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Money maps to Decimal, and Decimal.Compare treats 10.0 and 10.00 as equal, so changing only
	''' the scale raises no change; nothing checks that FaixaIni stays at or below FaixaFim.
	''' </summary>
	<Column(Storage:="_regraPagtoFaixaIni", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property regraPagtoFaixaIni() As Decimal
		Get
			Return Me._regraPagtoFaixaIni
		End Get
		Set
			If (Decimal.Compare(Me._regraPagtoFaixaIni, value) <> 0) Then
				Me.SendPropertyChanging
				Me._regraPagtoFaixaIni = value
				Me.SendPropertyChanged("regraPagtoFaixaIni")
			End If
		End Set
	End Property
	
	<Column(Storage:="_regraPagtoFaixaFim", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property regraPagtoFaixaFim() As Decimal
		Get
			Return Me._regraPagtoFaixaFim
		End Get
		Set
			If (Decimal.Compare(Me._regraPagtoFaixaFim, value) <> 0) Then
				Me.SendPropertyChanging
				Me._regraPagtoFaixaFim = value
				Me.SendPropertyChanged("regraPagtoFaixaFim")
			End If
		End Set
	End Property
	
	<Column(Storage:="_regraPagtoPrioridade", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property regraPagtoPrioridade() As Integer
		Get
			Return Me._regraPagtoPrioridade
		End Get
		Set
			If ((Me._regraPagtoPrioridade = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._regraPagtoPrioridade = value
				Me.SendPropertyChanged("regraPagtoPrioridade")
			End If
		End Set
	End Property
	
	<Column(Storage:="_regraPagtoDataIni", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property regraPagtoDataIni() As Date
		Get
			Return Me._regraPagtoDataIni
		End Get
		Set
			' Like the tag date, this is SmallDateTime, so only minute precision survives a save;
			' no setter keeps DataIni at or before DataFim.
			If (Date.Compare(Me._regraPagtoDataIni, value) <> 0) Then
				Me.SendPropertyChanging
				Me._regraPagtoDataIni = value
				Me.SendPropertyChanged("regraPagtoDataIni")
			End If
		End Set
	End Property
	
	<Column(Storage:="_regraPagtoDataFim", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property regraPagtoDataFim() As Date
		Get
			Return Me._regraPagtoDataFim
		End Get
		Set
			If (Date.Compare(Me._regraPagtoDataFim, value) <> 0) Then
				Me.SendPropertyChanging
				Me._regraPagtoDataFim = value
				Me.SendPropertyChanged("regraPagtoDataFim")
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
	
	''' <summary>
	''' Parent side of the rule-to-Tb_Parceiro link; the child's regraPagtoID must equal this rule's
	''' key.
	''' </summary>
	<Association(Name:="Tb_Regras_Pagamento_Tb_Parceiro", Storage:="_Tb_Parceiros", ThisKey:="regraPagtoID", OtherKey:="regraPagtoID")>  _
	Public Property Tb_Parceiros() As EntitySet(Of Tb_Parceiro)
		Get
			Return Me._Tb_Parceiros
		End Get
		Set
			Me._Tb_Parceiros.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Regras_Pagamento_Tb_Regras_Parcelamento", Storage:="_Tb_Regras_Parcelamentos", ThisKey:="regraPagtoID", OtherKey:="regraPagtoID")>  _
	Public Property Tb_Regras_Parcelamentos() As EntitySet(Of Tb_Regras_Parcelamento)
		Get
			Return Me._Tb_Regras_Parcelamentos
		End Get
		Set
			Me._Tb_Regras_Parcelamentos.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Regras_Pagamento_Tb_Clientes_Perfi", Storage:="_Tb_Clientes_Perfis", ThisKey:="regraPagtoID", OtherKey:="regraPagtoID")>  _
	Public Property Tb_Clientes_Perfis() As EntitySet(Of Tb_Clientes_Perfi)
		Get
			Return Me._Tb_Clientes_Perfis
		End Get
		Set
			Me._Tb_Clientes_Perfis.Assign(value)
		End Set
	End Property
	
	<Association(Name:="Tb_Regras_Pagamento_Tb_Produto", Storage:="_Tb_Produtos", ThisKey:="regraPagtoID", OtherKey:="regraPagtoID")>  _
	Public Property Tb_Produtos() As EntitySet(Of Tb_Produto)
		Get
			Return Me._Tb_Produtos
		End Get
		Set
			' Assigning a whole collection swaps the set's contents in place; every outgoing
			' product goes through detach_Tb_Produtos and every incoming one through
			' attach_Tb_Produtos.
			Me._Tb_Produtos.Assign(value)
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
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
	''' The rule signals its own change first, then assigns the child's Tb_Regras_Pagamento
	''' property, handing the rest of the link update to that class's setter.
	''' </summary>
	Private Sub attach_Tb_Parceiros(ByVal entity As Tb_Parceiro)
		Me.SendPropertyChanging
		entity.Tb_Regras_Pagamento = Me
	End Sub
	
	''' <summary>
	''' Called when a partner is removed from Tb_Parceiros; the child's reference is cleared through
	''' its own property setter, so that class decides what happens to its key.
	''' </summary>
	Private Sub detach_Tb_Parceiros(ByVal entity As Tb_Parceiro)
		Me.SendPropertyChanging
		entity.Tb_Regras_Pagamento = Nothing
	End Sub
	
	''' <summary>
	''' Same pattern for installment rules: adding one to Tb_Regras_Parcelamentos points its
	''' Tb_Regras_Pagamento at this rule.
	''' </summary>
	Private Sub attach_Tb_Regras_Parcelamentos(ByVal entity As Tb_Regras_Parcelamento)
		Me.SendPropertyChanging
		entity.Tb_Regras_Pagamento = Me
	End Sub
	
	Private Sub detach_Tb_Regras_Parcelamentos(ByVal entity As Tb_Regras_Parcelamento)
		Me.SendPropertyChanging
		entity.Tb_Regras_Pagamento = Nothing
	End Sub
	
	Private Sub attach_Tb_Clientes_Perfis(ByVal entity As Tb_Clientes_Perfi)
		Me.SendPropertyChanging
		entity.Tb_Regras_Pagamento = Me
	End Sub
	
	''' <summary>
	''' Removing a profile from Tb_Clientes_Perfis clears that profile's Tb_Regras_Pagamento through
	''' its own setter.
	''' </summary>
	Private Sub detach_Tb_Clientes_Perfis(ByVal entity As Tb_Clientes_Perfi)
		Me.SendPropertyChanging
		entity.Tb_Regras_Pagamento = Nothing
	End Sub
	
	Private Sub attach_Tb_Produtos(ByVal entity As Tb_Produto)
		Me.SendPropertyChanging
		entity.Tb_Regras_Pagamento = Me
	End Sub
	
	''' <summary>
	''' Removing a product from Tb_Produtos clears its Tb_Regras_Pagamento reference through that
	''' class's setter.
	''' </summary>
	Private Sub detach_Tb_Produtos(ByVal entity As Tb_Produto)
		Me.SendPropertyChanging
		entity.Tb_Regras_Pagamento = Nothing
	End Sub
End Class
