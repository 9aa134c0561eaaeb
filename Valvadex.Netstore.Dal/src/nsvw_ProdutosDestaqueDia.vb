' Holds one row of the view dbo.nsvw_ProdutosDestaqueDia for LINQ to SQL, carrying produtoID,
' produtoSKU, produtoNome, the two media columns and produtoUrlSeo. Every column is NOT NULL, so a
' materialized row has no Nothing values. With no IsPrimaryKey member, a DataContext only reads
' these objects and does not track changes to them.
Option Strict On

Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping


<Table(Name:="dbo.nsvw_ProdutosDestaqueDia")> _
Public Class nsvw_ProdutosDestaqueDia
	
	Private _produtoID As Integer
	
	Private _produtoSKU As String
	
	Private _produtoNome As String
	
	Private _mediaTypeUrl As String
	
	Private _produtoMediaFileName As String
	
	Private _produtoUrlSeo As String
	
	''' <summary>
	''' LINQ to SQL calls this constructor for each row, then writes the Storage fields directly.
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
	
	<Column(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=false)>  _
	Public Property produtoSKU() As String
		Get
			Return Me._produtoSKU
		End Get
		Set
			' The ordinal comparison treats "ab-1" and "AB-1" as different SKUs, so the new value
			' is stored.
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
	
	''' <summary>
	''' produtoUrlSeo is VarChar(255), non-Unicode, so characters outside the column's code page are
	''' not preserved by the database; this class stores whatever string it is given.
	''' </summary>
	<Column(Storage:="_produtoUrlSeo", DbType:="VarChar(255) NOT NULL", CanBeNull:=false)>  _
	Public Property produtoUrlSeo() As String
		Get
			Return Me._produtoUrlSeo
		End Get
		Set
			If (String.Equals(Me._produtoUrlSeo, value) = false) Then
				Me._produtoUrlSeo = value
			End If
		End Set
	End Property
	
End Class
