' Maps rows of dbo.nsmvw_RegrasParcelamento to LINQ to SQL objects: Int, Money and one string
' column, each filled straight into its private field by Storage name. No column is a primary key,
' so a DataContext can query these rows but cannot submit inserts, updates or deletes for them.
' Every setter writes only when the value differs and raises no notification.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.nsmvw_RegrasParcelamento")> _
Partial Public Class nsmvw_RegrasParcelamento
	Private _regraParcID As Integer
	
	Private _regraPagtoID As Integer
	
	Private _pagtoNome As String
	
	Private _regraParcSemJuros As Integer
	
	Private _regraParcComJuros As Integer
	
	''' <summary>
	''' The three Decimal fields back SQL money columns, which keep four decimal places, so values
	''' read from the database have at most four fractional digits; a Decimal set in code is not
	''' rounded by its property.
	''' </summary>
	Private _regraParcTaxaJuros As Decimal
	
	Private _regraParcMinima As Decimal
	
	Private _regraParcDesconto As Decimal
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' A plain Int NOT NULL column with no IDENTITY or IsDbGenerated, so its value comes only from
	''' the row read or from code.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcID", DbType:="Int NOT NULL")> _
	Public Property regraParcID() As Integer
		Get
			Return Me._regraParcID
		End Get
		Set
			If ((Me._regraParcID = value)  _
						= false) Then
				Me._regraParcID = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoID", DbType:="Int NOT NULL")> _
	Public Property regraPagtoID() As Integer
		Get
			Return Me._regraPagtoID
		End Get
		Set
			If ((Me._regraPagtoID = value)  _
						= false) Then
				Me._regraPagtoID = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoNome", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)> _
	Public Property pagtoNome() As String
		Get
			Return Me._pagtoNome
		End Get
		Set
			If (String.Equals(Me._pagtoNome, value) = false) Then
				Me._pagtoNome = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcSemJuros", DbType:="Int NOT NULL")> _
	Public Property regraParcSemJuros() As Integer
		Get
			Return Me._regraParcSemJuros
		End Get
		Set
			If ((Me._regraParcSemJuros = value)  _
						= false) Then
				Me._regraParcSemJuros = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcComJuros", DbType:="Int NOT NULL")> _
	Public Property regraParcComJuros() As Integer
		Get
			Return Me._regraParcComJuros
		End Get
		Set
			If ((Me._regraParcComJuros = value)  _
						= false) Then
				Me._regraParcComJuros = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcTaxaJuros", DbType:="Money NOT NULL")> _
	Public Property regraParcTaxaJuros() As Decimal
		Get
			Return Me._regraParcTaxaJuros
		End Get
		Set
			' Decimal equality ignores scale: with the field at 1.5 and value 1.50 the test finds
			' them equal, so the field keeps 1.5 and its ToString still gives "1.5", not "1.50".
			If ((Me._regraParcTaxaJuros = value)  _
						= false) Then
				Me._regraParcTaxaJuros = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcMinima", DbType:="Money NOT NULL")> _
	Public Property regraParcMinima() As Decimal
		Get
			Return Me._regraParcMinima
		End Get
		Set
			If ((Me._regraParcMinima = value)  _
						= false) Then
				Me._regraParcMinima = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcDesconto", DbType:="Money NOT NULL")> _
	Public Property regraParcDesconto() As Decimal
		Get
			Return Me._regraParcDesconto
		End Get
		Set
			' The same scale-blind comparison applies here, so an equal amount written with more
			' trailing zeros never replaces the stored one.
			If ((Me._regraParcDesconto = value)  _
						= false) Then
				Me._regraParcDesconto = value
			End If
		End Set
	End Property
End Class
