' Maps four database objects to LINQ to SQL row classes: dbo.nsvw_RegrasPagamento,
' dbo.nsvw_RegrasParcelamento, dbo.nsvw_Totais and dbo.nsvw_TotalEmbalagem. The first two carry
' largely the same columns in a different declaration order, which does not matter because each
' ColumnAttribute names its storage field and LINQ to SQL binds by that name, not by position.
' None declares a primary key, so a DataContext can query these rows but rejects inserts, updates
' and deletes on them. Setters compare with the stored value, using Nullable.Equals for nullable
' columns, and assign only on a difference, with no notification.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.nsvw_RegrasPagamento")> _
Partial Public Class nsvw_RegrasPagamento
	''' <summary>
	''' Until a row is read into it, a new instance holds type defaults: 0 for Integer, 0D for
	''' Decimal, Nothing for String and Date.MinValue for Date fields.
	''' </summary>
	Private _regraPagtoID As Integer
	
	Private _regraPagtoNome As String
	
	Private _regraPagtoFaixaIni As Decimal
	
	Private _regraPagtoFaixaFim As Decimal
	
	Private _regraPagtoPrioridade As Integer
	
	Private _regraPagtoDataIni As Date
	
	Private _regraPagtoDataFim As Date
	
	Private _regraParcSemJuros As Integer
	
	Private _regraParcComJuros As Integer
	
	Private _regraParcTaxaJuros As Decimal
	
	Private _regraParcMinima As Decimal
	
	Private _regraParcDesconto As Decimal
	
	Private _pagtoNome As String
	
	Private _pagtoMinimo As Integer
	
	Private _pagtoMaximo As Integer
	
	Private _pagtoID As Integer
	
	''' <summary>
	''' LINQ to SQL calls this parameterless constructor once per row, then writes column values
	''' into the storage fields without going through the setters.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Int NOT NULL with no IDENTITY or IsDbGenerated here, so the value is simply what the row
	''' holds, unlike the generated regraPagtoID column in nsmvw_RegrasPagamento.
	''' </summary>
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
	
	''' <summary>
	''' NVarChar(25) holds up to 25 Unicode characters; the property does not check length or reject
	''' Nothing, so those limits apply only on the database side.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoNome", DbType:="NVarChar(25) NOT NULL", CanBeNull:=false)> _
	Public Property regraPagtoNome() As String
		Get
			Return Me._regraPagtoNome
		End Get
		Set
			If (String.Equals(Me._regraPagtoNome, value) = false) Then
				Me._regraPagtoNome = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Money columns keep four fractional digits within a fixed range; the Decimal property has
	''' wider range and precision, and the setter neither rounds nor clamps.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoFaixaIni", DbType:="Money NOT NULL")> _
	Public Property regraPagtoFaixaIni() As Decimal
		Get
			Return Me._regraPagtoFaixaIni
		End Get
		Set
			If ((Me._regraPagtoFaixaIni = value)  _
						= false) Then
				Me._regraPagtoFaixaIni = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoFaixaFim", DbType:="Money NOT NULL")> _
	Public Property regraPagtoFaixaFim() As Decimal
		Get
			Return Me._regraPagtoFaixaFim
		End Get
		Set
			If ((Me._regraPagtoFaixaFim = value)  _
						= false) Then
				Me._regraPagtoFaixaFim = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoPrioridade", DbType:="Int NOT NULL")> _
	Public Property regraPagtoPrioridade() As Integer
		Get
			Return Me._regraPagtoPrioridade
		End Get
		Set
			If ((Me._regraPagtoPrioridade = value)  _
						= false) Then
				Me._regraPagtoPrioridade = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' SmallDateTime stores whole minutes within a narrower year range than Date, so values read
	''' back have zero seconds, and the Date.MinValue default lies outside that range if sent to the
	''' server.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoDataIni", DbType:="SmallDateTime NOT NULL")> _
	Public Property regraPagtoDataIni() As Date
		Get
			Return Me._regraPagtoDataIni
		End Get
		Set
			' Date equality compares ticks: with the field at 10:30:00 and value 10:30:00.5 they
			' differ and the new value is assigned, though smalldatetime would round both to the
			' same minute.
			If ((Me._regraPagtoDataIni = value)  _
						= false) Then
				Me._regraPagtoDataIni = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoDataFim", DbType:="SmallDateTime NOT NULL")> _
	Public Property regraPagtoDataFim() As Date
		Get
			Return Me._regraPagtoDataFim
		End Get
		Set
			If ((Me._regraPagtoDataFim = value)  _
						= false) Then
				Me._regraPagtoDataFim = value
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
			If ((Me._regraParcDesconto = value)  _
						= false) Then
				Me._regraParcDesconto = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(50) is a non-Unicode column while the property is a .NET Unicode string; CanBeNull
	''' false declares the column never NULL, yet the property still accepts Nothing in code.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoNome", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)> _
	Public Property pagtoNome() As String
		Get
			Return Me._pagtoNome
		End Get
		Set
			' Ordinal, null-safe comparison as in the other string setters: differing case counts
			' as a change and assigns.
			If (String.Equals(Me._pagtoNome, value) = false) Then
				Me._pagtoNome = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoMinimo", DbType:="Int NOT NULL")> _
	Public Property pagtoMinimo() As Integer
		Get
			Return Me._pagtoMinimo
		End Get
		Set
			If ((Me._pagtoMinimo = value)  _
						= false) Then
				Me._pagtoMinimo = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoMaximo", DbType:="Int NOT NULL")> _
	Public Property pagtoMaximo() As Integer
		Get
			Return Me._pagtoMaximo
		End Get
		Set
			If ((Me._pagtoMaximo = value)  _
						= false) Then
				Me._pagtoMaximo = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Last of the sixteen mapped columns of this class; its nsvw_RegrasParcelamento counterpart is
	''' declared second there.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoID", DbType:="Int NOT NULL")> _
	Public Property pagtoID() As Integer
		Get
			Return Me._pagtoID
		End Get
		Set
			If ((Me._pagtoID = value)  _
						= false) Then
				Me._pagtoID = value
			End If
		End Set
	End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.nsvw_RegrasParcelamento")> _
Partial Public Class nsvw_RegrasParcelamento
	''' <summary>
	''' Same fifteen columns as nsvw_RegrasPagamento without regraPagtoNome, with identical types
	''' and DbTypes, mapped to dbo.nsvw_RegrasParcelamento; the different field order is harmless
	''' since binding goes by storage name.
	''' </summary>
	Private _regraPagtoID As Integer
	
	Private _pagtoID As Integer
	
	Private _pagtoNome As String
	
	Private _regraPagtoFaixaIni As Decimal
	
	Private _regraPagtoFaixaFim As Decimal
	
	Private _regraParcMinima As Decimal
	
	Private _regraParcSemJuros As Integer
	
	Private _regraParcComJuros As Integer
	
	Private _regraParcTaxaJuros As Decimal
	
	Private _regraParcDesconto As Decimal
	
	Private _regraPagtoPrioridade As Integer
	
	Private _regraPagtoDataIni As Date
	
	Private _regraPagtoDataFim As Date
	
	Private _pagtoMinimo As Integer
	
	Private _pagtoMaximo As Integer
	
	''' <summary>
	''' Required for LINQ to SQL to create an instance per row before filling the fields.
	''' </summary>
	Public Sub New()
		MyBase.New
	End Sub
	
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoID", DbType:="Int NOT NULL")> _
	Public Property pagtoID() As Integer
		Get
			Return Me._pagtoID
		End Get
		Set
			If ((Me._pagtoID = value)  _
						= false) Then
				Me._pagtoID = value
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
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoFaixaIni", DbType:="Money NOT NULL")> _
	Public Property regraPagtoFaixaIni() As Decimal
		Get
			Return Me._regraPagtoFaixaIni
		End Get
		Set
			If ((Me._regraPagtoFaixaIni = value)  _
						= false) Then
				Me._regraPagtoFaixaIni = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoFaixaFim", DbType:="Money NOT NULL")> _
	Public Property regraPagtoFaixaFim() As Decimal
		Get
			Return Me._regraPagtoFaixaFim
		End Get
		Set
			If ((Me._regraPagtoFaixaFim = value)  _
						= false) Then
				Me._regraPagtoFaixaFim = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Money NOT NULL, so a row always supplies a value, with at most four fractional digits; 0D
	''' remains only on instances created in code.
	''' </summary>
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
			If ((Me._regraParcTaxaJuros = value)  _
						= false) Then
				Me._regraParcTaxaJuros = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcDesconto", DbType:="Money NOT NULL")> _
	Public Property regraParcDesconto() As Decimal
		Get
			Return Me._regraParcDesconto
		End Get
		Set
			If ((Me._regraParcDesconto = value)  _
						= false) Then
				Me._regraParcDesconto = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoPrioridade", DbType:="Int NOT NULL")> _
	Public Property regraPagtoPrioridade() As Integer
		Get
			Return Me._regraPagtoPrioridade
		End Get
		Set
			If ((Me._regraPagtoPrioridade = value)  _
						= false) Then
				Me._regraPagtoPrioridade = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Same SmallDateTime rules as in nsvw_RegrasPagamento: minute precision, a narrower range than
	''' Date, and tick-level comparison in the setter.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoDataIni", DbType:="SmallDateTime NOT NULL")> _
	Public Property regraPagtoDataIni() As Date
		Get
			Return Me._regraPagtoDataIni
		End Get
		Set
			If ((Me._regraPagtoDataIni = value)  _
						= false) Then
				Me._regraPagtoDataIni = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoDataFim", DbType:="SmallDateTime NOT NULL")> _
	Public Property regraPagtoDataFim() As Date
		Get
			Return Me._regraPagtoDataFim
		End Get
		Set
			If ((Me._regraPagtoDataFim = value)  _
						= false) Then
				Me._regraPagtoDataFim = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoMinimo", DbType:="Int NOT NULL")> _
	Public Property pagtoMinimo() As Integer
		Get
			Return Me._pagtoMinimo
		End Get
		Set
			If ((Me._pagtoMinimo = value)  _
						= false) Then
				Me._pagtoMinimo = value
			End If
		End Set
	End Property
	
	''' <summary>
	''' Int NOT NULL, so the property is a plain Integer; a row never yields Nothing here.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoMaximo", DbType:="Int NOT NULL")> _
	Public Property pagtoMaximo() As Integer
		Get
			Return Me._pagtoMaximo
		End Get
		Set
			If ((Me._pagtoMaximo = value)  _
						= false) Then
				Me._pagtoMaximo = value
			End If
		End Set
	End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.nsvw_Totais")> _
Partial Public Class nsvw_Totai
	''' <summary>
	''' The class nsvw_Totai is mapped to dbo.nsvw_Totais by TableAttribute, so code uses the class
	''' name while generated SQL uses the attribute's name. BigInt maps to Long: a pedidoID such as
	''' 3000000000 fits here but would overflow an Integer.
	''' </summary>
	Private _pedidoID As Long
	
	''' <summary>
	''' The column has no NOT NULL, so the field is Nullable(Of Integer) and a NULL in the row
	''' arrives as a value whose HasValue is False.
	''' </summary>
	Private _clienteID As System.Nullable(Of Integer)
	
	Private _subtotal As Decimal
	
	Private _adicionalValor As Decimal
	
	Private _descontoValor As Decimal
	
	''' <summary>
	''' Unlike subtotal, adicionalValor and descontoValor, total is a nullable Money column, so it
	''' can be NULL while the other three hold values; this class does not compute it from them.
	''' </summary>
	Private _total As System.Nullable(Of Decimal)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoID", DbType:="BigInt NOT NULL")> _
	Public Property pedidoID() As Long
		Get
			Return Me._pedidoID
		End Get
		Set
			If ((Me._pedidoID = value)  _
						= false) Then
				Me._pedidoID = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteID", DbType:="Int")> _
	Public Property clienteID() As System.Nullable(Of Integer)
		Get
			Return Me._clienteID
		End Get
		Set
			' Nullable.Equals works on an empty field too: Nothing against Nothing is equal and
			' skips the write, Nothing against 5 is not and assigns, and 5 against 5 skips.
			If (Me._clienteID.Equals(value) = false) Then
				Me._clienteID = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_subtotal", DbType:="Money NOT NULL")> _
	Public Property subtotal() As Decimal
		Get
			Return Me._subtotal
		End Get
		Set
			' Non-nullable Money, compared by Decimal value, so 10.0 and 10.00 count as equal and
			' leave the field unchanged.
			If ((Me._subtotal = value)  _
						= false) Then
				Me._subtotal = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_adicionalValor", DbType:="Money NOT NULL")> _
	Public Property adicionalValor() As Decimal
		Get
			Return Me._adicionalValor
		End Get
		Set
			If ((Me._adicionalValor = value)  _
						= false) Then
				Me._adicionalValor = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_descontoValor", DbType:="Money NOT NULL")> _
	Public Property descontoValor() As Decimal
		Get
			Return Me._descontoValor
		End Get
		Set
			If ((Me._descontoValor = value)  _
						= false) Then
				Me._descontoValor = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_total", DbType:="Money")> _
	Public Property total() As System.Nullable(Of Decimal)
		Get
			Return Me._total
		End Get
		Set
			' Same nullable comparison as clienteID: clearing a stored amount to Nothing counts as
			' a change and assigns.
			If (Me._total.Equals(value) = false) Then
				Me._total = value
			End If
		End Set
	End Property
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.nsvw_TotalEmbalagem")> _
Partial Public Class nsvw_TotalEmbalagem
	''' <summary>
	''' Same BigInt-to-Long mapping as in nsvw_Totai, which lets rows from this object be matched to
	''' those rows on pedidoID without conversion.
	''' </summary>
	Private _pedidoID As Long
	
	''' <summary>
	''' Nullable Money, so a row whose embalagemValor is NULL gives a value with HasValue False
	''' rather than 0D; callers must check HasValue before reading Value.
	''' </summary>
	Private _embalagemValor As System.Nullable(Of Decimal)
	
	Public Sub New()
		MyBase.New
	End Sub
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoID", DbType:="BigInt NOT NULL")> _
	Public Property pedidoID() As Long
		Get
			Return Me._pedidoID
		End Get
		Set
			If ((Me._pedidoID = value)  _
						= false) Then
				Me._pedidoID = value
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_embalagemValor", DbType:="Money")> _
	Public Property embalagemValor() As System.Nullable(Of Decimal)
		Get
			Return Me._embalagemValor
		End Get
		Set
			' Nullable.Equals treats Nothing and 0D as different, so setting 0 on an empty field
			' assigns.
			If (Me._embalagemValor.Equals(value) = false) Then
				Me._embalagemValor = value
			End If
		End Set
	End Property
End Class
