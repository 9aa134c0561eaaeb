' Maps rows of dbo.nsmvw_RegrasPagamento to LINQ to SQL objects with two columns, filled through
' their private storage fields; setters assign only changed values.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.nsmvw_RegrasPagamento")> _
Partial Public Class nsmvw_RegrasPagamento
	Private _regraPagtoID As Integer
	
	Private _regraPagtoDescricao As String
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' IsDbGenerated with AutoSync.Always tells LINQ to SQL that the database produces this value
	''' and that it is re-read after any insert or update it submits.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)> _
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoDescricao", DbType:="NVarChar(4000)")> _
	Public Property regraPagtoDescricao() As String
		Get
			Return Me._regraPagtoDescricao
		End Get
		Set
			If (String.Equals(Me._regraPagtoDescricao, value) = false) Then
				Me._regraPagtoDescricao = value
			End If
		End Set
	End Property
End Class
