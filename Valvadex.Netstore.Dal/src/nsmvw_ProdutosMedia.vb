' Maps each row of the database object dbo.nsmvw_ProdutosMedia onto an object for LINQ to SQL
' queries. Each private field is the Storage target of one ColumnAttribute, so when a DataContext
' reads a row it writes the column values straight into the fields, and the public properties read
' them back. No column is marked as primary key, so a DataContext can query these rows but rejects
' inserts, updates and deletes for them. Setters assign only when the new value differs and raise
' no change notification.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.nsmvw_ProdutosMedia")> _
Partial Public Class nsmvw_ProdutosMedia
	''' <summary>
	''' Storage target for the produtoMediaID column; LINQ to SQL fills it by its Storage name when
	''' reading a row, so the property setter below does not run during materialization.
	''' </summary>
	Private _produtoMediaID As Integer
	
	Private _produtoID As Integer
	
	Private _mediaTypeID As Integer
	
	Private _mediaTypeName As String
	
	Private _mediaTypeUrl As String
	
	Private _produtoMediaFileName As String
	
	Private _produtoMediaAccountID As String
	
	Private _produtoMediaAccountKey As String
	
	Private _produtoMediaAccountSite As String
	
	''' <summary>
	''' A public parameterless constructor is required because LINQ to SQL creates one instance per
	''' row before filling its storage fields.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaID", DbType:="Int NOT NULL")> _
	Public Property produtoMediaID() As Integer
		Get
			Return Me._produtoMediaID
		End Get
		Set
			' Integer equality decides the write: assigning the current value leaves the field as
			' it is, any other value replaces it, and nothing else happens either way.
			If ((Me._produtoMediaID = value)  _
						= false) Then
				Me._produtoMediaID = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoID", DbType:="Int NOT NULL")> _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_mediaTypeID", DbType:="Int NOT NULL")> _
	Public Property mediaTypeID() As Integer
		Get
			Return Me._mediaTypeID
		End Get
		Set
			If ((Me._mediaTypeID = value)  _
						= false) Then
				Me._mediaTypeID = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' The 200-character limit exists only in DbType; the property accepts longer strings and
	''' Nothing, and CanBeNull false only tells the mapping that the column holds no NULLs.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_mediaTypeName", DbType:="NVarChar(200) NOT NULL", CanBeNull:=false)> _
	Public Property mediaTypeName() As String
		Get
			Return Me._mediaTypeName
		End Get
		Set
			' The shared String.Equals is ordinal, case-sensitive and null-safe: Nothing against
			' Nothing counts as equal and keeps the field, while "a" against "A" differs and
			' assigns.
			If (String.Equals(Me._mediaTypeName, value) = false) Then
				Me._mediaTypeName = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_mediaTypeUrl", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)> _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaFileName", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)> _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaAccountID", DbType:="VarChar(256) NOT NULL", CanBeNull:=false)> _
	Public Property produtoMediaAccountID() As String
		Get
			Return Me._produtoMediaAccountID
		End Get
		Set
			If (String.Equals(Me._produtoMediaAccountID, value) = false) Then
				Me._produtoMediaAccountID = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaAccountKey", DbType:="VarChar(350) NOT NULL", CanBeNull:=false)> _
	Public Property produtoMediaAccountKey() As String
		Get
			Return Me._produtoMediaAccountKey
		End Get
		Set
			If (String.Equals(Me._produtoMediaAccountKey, value) = false) Then
				Me._produtoMediaAccountKey = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' The remaining string columns follow the same compare-then-assign rule, and their VarChar
	''' limits of 256, 350 and 300 are likewise stated only in DbType.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoMediaAccountSite", DbType:="VarChar(300) NOT NULL", CanBeNull:=false)> _
	Public Property produtoMediaAccountSite() As String
		Get
			Return Me._produtoMediaAccountSite
		End Get
		Set
			If (String.Equals(Me._produtoMediaAccountSite, value) = false) Then
				Me._produtoMediaAccountSite = value
			End If
		End Set
	End Property
End Class
