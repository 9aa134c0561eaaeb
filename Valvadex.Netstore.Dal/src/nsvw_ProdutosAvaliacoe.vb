' Holds one row of the view dbo.nsvw_ProdutosAvaliacoes for LINQ to SQL queries. The view name
' comes from the Table attribute, so the class name differing from it has no effect on mapping. A
' query creates each instance with the parameterless constructor and fills the Storage fields
' directly. Because no member is marked IsPrimaryKey, a DataContext treats the rows as read-only.
Option Strict On

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name:="dbo.nsvw_ProdutosAvaliacoes")> _
Public Class nsvw_ProdutosAvaliacoe
	
	Private _produtoID As Integer
	
	Private _clienteID As Integer
	
	Private _Comments As String
	
	Private _Rating As Decimal
	
	Private _ReviewDate As Date
	
	Private _clienteNome As String
	
	Private _clienteApelido As String
	
	Private _clienteEndCidade As String
	
	Private _clienteEndUF As String
	
	''' <summary>
	''' LINQ to SQL requires this parameterless constructor to create an instance for each row it
	''' reads.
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
	
	<Column(Storage:="_clienteID", DbType:="Int NOT NULL")>  _
	Public Property clienteID() As Integer
		Get
			Return Me._clienteID
		End Get
		Set
			If ((Me._clienteID = value)  _
						= false) Then
				Me._clienteID = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_Comments", DbType:="NVarChar(3000) NOT NULL", CanBeNull:=false)>  _
	Public Property Comments() As String
		Get
			Return Me._Comments
		End Get
		Set
			If (String.Equals(Me._Comments, value) = false) Then
				Me._Comments = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Rating is a Decimal read from a Money column, so it can carry four decimal places, such as
	''' 4.5000; the setter's equality test treats 4.5 and 4.5000 as the same value.
	''' </summary>
	<Column(Storage:="_Rating", DbType:="Money NOT NULL")>  _
	Public Property Rating() As Decimal
		Get
			Return Me._Rating
		End Get
		Set
			If ((Me._Rating = value)  _
						= false) Then
				Me._Rating = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' SmallDateTime stores whole minutes, so a ReviewDate read from the view has zero seconds; the
	''' Date comparison below still compares full ticks.
	''' </summary>
	<Column(Storage:="_ReviewDate", DbType:="SmallDateTime NOT NULL")>  _
	Public Property ReviewDate() As Date
		Get
			Return Me._ReviewDate
		End Get
		Set
			If ((Me._ReviewDate = value)  _
						= false) Then
				Me._ReviewDate = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_clienteNome", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
	Public Property clienteNome() As String
		Get
			Return Me._clienteNome
		End Get
		Set
			If (String.Equals(Me._clienteNome, value) = false) Then
				Me._clienteNome = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' This is the only string column in this class that allows NULL, so clienteApelido can be
	''' Nothing; String.Equals in the setter handles that without throwing.
	''' </summary>
	<Column(Storage:="_clienteApelido", DbType:="NVarChar(50)")>  _
	Public Property clienteApelido() As String
		Get
			Return Me._clienteApelido
		End Get
		Set
			If (String.Equals(Me._clienteApelido, value) = false) Then
				Me._clienteApelido = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_clienteEndCidade", DbType:="NVarChar(72) NOT NULL", CanBeNull:=false)>  _
	Public Property clienteEndCidade() As String
		Get
			Return Me._clienteEndCidade
		End Get
		Set
			If (String.Equals(Me._clienteEndCidade, value) = false) Then
				Me._clienteEndCidade = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_clienteEndUF", DbType:="NVarChar(30) NOT NULL", CanBeNull:=false)>  _
	Public Property clienteEndUF() As String
		Get
			Return Me._clienteEndUF
		End Get
		Set
			' The comparison is ordinal and case-sensitive, so "sp" replaces a stored "SP".
			If (String.Equals(Me._clienteEndUF, value) = false) Then
				Me._clienteEndUF = value
			End If
		End Set
	End Property
	
End Class
