' Holds one row of the view dbo.nsvw_ProdutosCategorias for LINQ to SQL, pairing a produtoID with
' one depart entry's ID, name, navigation URL, link target and breadcrumb order. Instances are
' filled through the Storage fields after the parameterless constructor runs. With no IsPrimaryKey
' member, a DataContext treats them as read-only.
Option Strict On

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


''' <summary>
''' The attribute names the plural view, so the singular class name does not change what is queried.
''' </summary>
<Table(Name:="dbo.nsvw_ProdutosCategorias")> _
Public Class nsvw_ProdutosCategoria
	
	Private _produtoID As Integer
	
	Private _departID As Integer
	
	Private _departNome As String
	
	Private _departNavigateUrl As String
	
	Private _departNavigateUrlTarget As String
	
	Private _departBreadCrumbOrder As Integer
	
	''' <summary>
	''' LINQ to SQL requires this constructor to create one instance per row.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	<Column(Storage:="_produtoID", DbType:="Int NOT NULL")>  _
	Public Property produtoID() As Integer
		Get
			Return Me._produtoID
		End Get
		Set
			If ((Me._produtoID = value)  _
						= false) Then
				Me._produtoID = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_departID", DbType:="Int NOT NULL")>  _
	Public Property departID() As Integer
		Get
			Return Me._departID
		End Get
		Set
			If ((Me._departID = value)  _
						= false) Then
				Me._departID = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_departNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property departNome() As String
		Get
			Return Me._departNome
		End Get
		Set
			If (String.Equals(Me._departNome, value) = false) Then
				Me._departNome = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_departNavigateUrl", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
	Public Property departNavigateUrl() As String
		Get
			Return Me._departNavigateUrl
		End Get
		Set
			If (String.Equals(Me._departNavigateUrl, value) = false) Then
				Me._departNavigateUrl = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(15) NOT NULL means a value read from the view is never Nothing, while a longer
	''' string set in code is stored without truncation.
	''' </summary>
	<Column(Storage:="_departNavigateUrlTarget", DbType:="VarChar(15) NOT NULL", CanBeNull:=false)>  _
	Public Property departNavigateUrlTarget() As String
		Get
			Return Me._departNavigateUrlTarget
		End Get
		Set
			If (String.Equals(Me._departNavigateUrlTarget, value) = false) Then
				Me._departNavigateUrlTarget = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' departBreadCrumbOrder is a plain Int that the class never sorts by, so rows come back in an
	''' order only if the query itself orders them, for example with Order By.
	''' </summary>
	<Column(Storage:="_departBreadCrumbOrder", DbType:="Int NOT NULL")>  _
	Public Property departBreadCrumbOrder() As Integer
		Get
			Return Me._departBreadCrumbOrder
		End Get
		Set
			If ((Me._departBreadCrumbOrder = value)  _
						= false) Then
				Me._departBreadCrumbOrder = value
			End If
		End Set
	End Property
	
End Class
