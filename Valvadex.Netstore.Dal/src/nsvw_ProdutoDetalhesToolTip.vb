' Holds one row of the database view dbo.nsvw_ProdutoDetalhesToolTip for LINQ to SQL queries. When
' a DataContext query reads a row, it creates an instance through the parameterless constructor
' and writes each value straight into the private field named by that column's Storage argument,
' so the property setters are not used while reading. No member is marked IsPrimaryKey, so LINQ to
' SQL treats the type as read-only: rows can be queried, but inserts, updates and deletes through
' its table are refused. The class holds nothing beyond these fields and their accessors.
Option Strict On

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


''' <summary>
''' The Name in this attribute, not the class name, decides which schema-qualified view a query
''' reads, so it must match the view as it exists in the database.
''' </summary>
<Table(Name:="dbo.nsvw_ProdutoDetalhesToolTip")> _
Public Class nsvw_ProdutoDetalhesToolTip
	
	Private _produtoID As Integer
	
	Private _produtoSKU As String
	
	Private _produtoNome As String
	
	Private _produtoDescricao As String
	
	Private _mediaTypeUrl As String
	
	Private _produtoMediaFileName As String
	
	Private _produtoEstoque As Integer
	
	Private _produtoEstoqueMinimo As Integer
	
	Private _produtoBuyButtonType As Integer
	
	Private _clientePerfilID As Integer

	''' <summary>
	''' Unlike precoComDesconto, this field maps a Money column that allows NULL, so a row with no
	''' value gives Nothing here rather than 0D.
	''' </summary>
	Private _precoSemDesconto As System.Nullable(Of Decimal)
	
	Private _precoComDesconto As Decimal
	
	Private _produtoEstoqueManager As Boolean
	
	Private _dispoTexto As String
	
	''' <summary>
	''' LINQ to SQL needs this public parameterless constructor so it can create one instance per
	''' row before filling its fields.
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
			' The guard only skips writing a value equal to the one held, and no change
			' notification is raised, so from outside the setter acts like a plain assignment.
			If ((Me._produtoID = value)  _
						= false) Then
				Me._produtoID = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=false)>  _
	Public Property produtoSKU() As String
		Get
			Return Me._produtoSKU
		End Get
		Set
			' String.Equals(a, b) compares ordinally and accepts Nothing on either side: "abc"
			' against "ABC" is different and gets stored, while Nothing against Nothing is equal
			' and skipped.
			If (String.Equals(Me._produtoSKU, value) = false) Then
				Me._produtoSKU = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoNome", DbType:="NVarChar(150) NOT NULL", CanBeNull:=false)>  _
	Public Property produtoNome() As String
		Get
			Return Me._produtoNome
		End Get
		Set
			If (String.Equals(Me._produtoNome, value) = false) Then
				Me._produtoNome = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' This is the only string column here without NOT NULL or CanBeNull:=false, so
	''' produtoDescricao can be Nothing, and code that reads it has to handle that case.
	''' </summary>
	<Column(Storage:="_produtoDescricao", DbType:="NVarChar(450)")>  _
	Public Property produtoDescricao() As String
		Get
			Return Me._produtoDescricao
		End Get
		Set
			If (String.Equals(Me._produtoDescricao, value) = false) Then
				Me._produtoDescricao = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_mediaTypeUrl", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)>  _
	Public Property mediaTypeUrl() As String
		Get
			Return Me._mediaTypeUrl
		End Get
		Set
			If (String.Equals(Me._mediaTypeUrl, value) = false) Then
				Me._mediaTypeUrl = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoMediaFileName", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)>  _
	Public Property produtoMediaFileName() As String
		Get
			Return Me._produtoMediaFileName
		End Get
		Set
			If (String.Equals(Me._produtoMediaFileName, value) = false) Then
				Me._produtoMediaFileName = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoEstoque", DbType:="Int NOT NULL")>  _
	Public Property produtoEstoque() As Integer
		Get
			Return Me._produtoEstoque
		End Get
		Set
			If ((Me._produtoEstoque = value)  _
						= false) Then
				Me._produtoEstoque = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoEstoqueMinimo", DbType:="Int NOT NULL")>  _
	Public Property produtoEstoqueMinimo() As Integer
		Get
			Return Me._produtoEstoqueMinimo
		End Get
		Set
			If ((Me._produtoEstoqueMinimo = value)  _
						= false) Then
				Me._produtoEstoqueMinimo = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_produtoBuyButtonType", DbType:="Int NOT NULL")>  _
	Public Property produtoBuyButtonType() As Integer
		Get
			Return Me._produtoBuyButtonType
		End Get
		Set
			If ((Me._produtoBuyButtonType = value)  _
						= false) Then
				Me._produtoBuyButtonType = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_clientePerfilID", DbType:="Int NOT NULL")>  _
	Public Property clientePerfilID() As Integer
		Get
			Return Me._clientePerfilID
		End Get
		Set
			If ((Me._clientePerfilID = value)  _
						= false) Then
				Me._clientePerfilID = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_precoSemDesconto", DbType:="Money")>  _
	Public Property precoSemDesconto() As System.Nullable(Of Decimal)
		Get
			Return Me._precoSemDesconto
		End Get
		Set
			' Nullable(Of Decimal).Equals treats two empty values as equal and an empty value as
			' different from 0D, so setting Nothing over a stored 0D replaces it.
			If Not Me._precoSemDesconto.Equals(value) Then
				Me._precoSemDesconto = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' SQL Server Money keeps four decimal places, and a Decimal holds that scale exactly, so
	''' 12.3456 is read without rounding.
	''' </summary>
	<Column(Storage:="_precoComDesconto", DbType:="Money NOT NULL")>  _
	Public Property precoComDesconto() As Decimal
		Get
			Return Me._precoComDesconto
		End Get
		Set
			' Decimal equality ignores scale: if 1.50D is stored, assigning 1.5D compares equal,
			' and the field keeps 1.50D.
			If ((Me._precoComDesconto = value)  _
						= false) Then
				Me._precoComDesconto = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Bit NOT NULL maps to a non-nullable Boolean, so a NULL in this column would make
	''' materialization fail instead of producing False.
	''' </summary>
	<Column(Storage:="_produtoEstoqueManager", DbType:="Bit NOT NULL")>  _
	Public Property produtoEstoqueManager() As Boolean
		Get
			Return Me._produtoEstoqueManager
		End Get
		Set
			If ((Me._produtoEstoqueManager = value)  _
						= false) Then
				Me._produtoEstoqueManager = value
			End If
		End Set
	End Property
	
	<Column(Storage:="_dispoTexto", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)>  _
	Public Property dispoTexto() As String
		Get
			Return Me._dispoTexto
		End Get
		Set
			' The NVarChar(50) length is not enforced here, so a longer string set in code is
			' stored unchanged.
			If (String.Equals(Me._dispoTexto, value) = false) Then
				Me._dispoTexto = value
			End If
		End Set
	End Property
	
End Class
