' Maps one row of dbo.Tb_Parceiros_Xml_Produtos for LINQ to SQL, linking one Tb_Parceiro to one
' Tb_Produto. Unlike the other partner child rows, it has two foreign keys, each owned by its own
' EntityRef: parceiroID by Tb_Parceiro and produtoID by Tb_Produto. The two association setters
' work independently, each moving this row between the matching Tb_Parceiros_Xml_Produtos
' collections and copying its key. Every setter raises PropertyChanging before and PropertyChanged
' after the write, so a DataContext can track the change.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel
Imports System

<Table(Name:="dbo.Tb_Parceiros_Xml_Produtos")>  _
Public Class Tb_Parceiros_Xml_Produto
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _produtoXmlID As Integer
	
	Private _parceiroID As Integer
	
	Private _produtoID As Integer
	
	Private _voa_version As Integer
	
	Private _verCol As Binary
	
	Private _Tb_Parceiro As EntityRef(Of Tb_Parceiro)
	
	Private _Tb_Produto As EntityRef(Of Tb_Produto)
	
	Public Sub New()
		MyBase.New
		' Both references start empty here, and each one only locks its own key column.
		Me._Tb_Parceiro = New EntityRef(Of Tb_Parceiro)
		Me._Tb_Produto = New EntityRef(Of Tb_Produto)
	End Sub
	
	''' <summary>
	''' Identity column; the generated value is copied back into the object after insert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoXmlID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoXmlID() As Integer
		Get
			Return Me._produtoXmlID
		End Get
		Set
			If ((Me._produtoXmlID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._produtoXmlID = value
				Me.SendPropertyChanged("produtoXmlID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_parceiroID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property parceiroID() As Integer
		Get
			Return Me._parceiroID
		End Get
		Set
			If ((Me._parceiroID = value)  _
						= false) Then
				If Me._Tb_Parceiro.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._parceiroID = value
				Me.SendPropertyChanged("parceiroID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property produtoID() As Integer
		Get
			Return Me._produtoID
		End Get
		Set
			If ((Me._produtoID = value)  _
						= false) Then
				' Checks only _Tb_Produto, so a loaded partner does not block changing produtoID
				' and a loaded product does not block parceiroID. For a loaded product with key 3,
				' setting 4 throws.
				If Me._Tb_Produto.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._produtoID = value
				Me.SendPropertyChanged("produtoID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
	''' Version column compared by LINQ to SQL on update and delete to detect concurrent edits, and
	''' reloaded after each insert and update.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As Binary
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Parceiro_Tb_Parceiros_Xml_Produto", Storage:="_Tb_Parceiro", ThisKey:="parceiroID", OtherKey:="parceiroID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Parceiro() As Tb_Parceiro
		Get
			Return Me._Tb_Parceiro.Entity
		End Get
		Set
			Dim previousValue As Tb_Parceiro = Me._Tb_Parceiro.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Parceiro.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Parceiro.Entity = Nothing
					previousValue.Tb_Parceiros_Xml_Produtos.Remove(Me)
				End If
				Me._Tb_Parceiro.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Parceiros_Xml_Produtos.Add(Me)
					Me._parceiroID = value.parceiroID
				Else
					Me._parceiroID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Parceiro")
			End If
		End Set
	End Property
	
	''' <summary>
	''' With DeleteOnNull, clearing Tb_Produto marks the row for deletion on submit, just as
	''' clearing Tb_Parceiro does.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produto_Tb_Parceiros_Xml_Produto", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Produto() As Tb_Produto
		Get
			Return Me._Tb_Produto.Entity
		End Get
		Set
			Dim previousValue As Tb_Produto = Me._Tb_Produto.Entity
			' Same rule as Tb_Parceiro: proceed if the product changes or none was loaded yet.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Produto.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Produto.Entity = Nothing
					' Here the product's Tb_Parceiros_Xml_Produtos collection is updated, not the
					' partner's.
					previousValue.Tb_Parceiros_Xml_Produtos.Remove(Me)
				End If
				Me._Tb_Produto.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Parceiros_Xml_Produtos.Add(Me)
					' Assigning a product with key 40 sets produtoID to 40 without touching
					' parceiroID; assigning Nothing sets produtoID to 0.
					Me._produtoID = value.produtoID
				Else
					Me._produtoID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Produto")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Shared by every setter, including both association setters, and raised once per effective
	''' change.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
