''' <summary>
''' Models one row of a LINQ to SQL stored-procedure result with twelve columns. These are two
''' identifiers, a name, a pair of Money range bounds, a Money minimum, two Int counts, a Money
''' rate, a Money discount, an Int priority and a Money total. Every column is nullable here, with
''' Int mapping to Nullable(Of Integer), Money to Nullable(Of Decimal) and VarChar to String, so any
''' of them may arrive empty. Values enter through the private fields named by Storage, and the
''' setters write only when Equals finds a difference.
''' </summary>
Public Class nsp_GetRegrasParcelamentoResult

    Private _regraPagtoID As System.Nullable(Of Integer)

    Private _pagtoID As System.Nullable(Of Integer)

    Private _pagtoNome As String

    Private _regraPagtoFaixaIni As System.Nullable(Of Decimal)

    Private _regraPagtoFaixaFim As System.Nullable(Of Decimal)

    Private _regraParcMinima As System.Nullable(Of Decimal)

    Private _regraParcSemJuros As System.Nullable(Of Integer)

    Private _regraParcComJuros As System.Nullable(Of Integer)

    Private _regraParcTaxaJuros As System.Nullable(Of Decimal)

    Private _regraParcDesconto As System.Nullable(Of Decimal)

    Private _regraPagtoPrioridade As System.Nullable(Of Integer)

    Private _precoTotal As System.Nullable(Of Decimal)

    Public Sub New()
        MyBase.New
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoID", DbType:="Int")>  _
    Public Property regraPagtoID() As System.Nullable(Of Integer)
        Get
            Return Me._regraPagtoID
        End Get
        Set
            ' Nullable.Equals returns True for two empty values and for equal contents, so only a
            ' change to or from Nothing, or to a different number, is stored.
            If (Me._regraPagtoID.Equals(value) = false) Then
                Me._regraPagtoID = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoID", DbType:="Int")>  _
    Public Property pagtoID() As System.Nullable(Of Integer)
        Get
            Return Me._pagtoID
        End Get
        Set
            If (Me._pagtoID.Equals(value) = false) Then
                Me._pagtoID = value
             End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(50) without CanBeNull:=false leaves Nothing as a valid value for pagtoNome, and
    ''' String.Equals handles Nothing in the setter.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoNome", DbType:="VarChar(50)")>  _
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

    ''' <summary>
    ''' Either range bound may be Nothing on its own, and the class does not compare
    ''' regraPagtoFaixaIni with regraPagtoFaixaFim.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoFaixaIni", DbType:="Money")>  _
    Public Property regraPagtoFaixaIni() As System.Nullable(Of Decimal)
        Get
            Return Me._regraPagtoFaixaIni
        End Get
        Set
            If (Me._regraPagtoFaixaIni.Equals(value) = false) Then
                Me._regraPagtoFaixaIni = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoFaixaFim", DbType:="Money")>  _
    Public Property regraPagtoFaixaFim() As System.Nullable(Of Decimal)
        Get
            Return Me._regraPagtoFaixaFim
        End Get
        Set
            If (Me._regraPagtoFaixaFim.Equals(value) = false) Then
                Me._regraPagtoFaixaFim = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcMinima", DbType:="Money")>  _
    Public Property regraParcMinima() As System.Nullable(Of Decimal)
        Get
            Return Me._regraParcMinima
        End Get
        Set
            If (Me._regraParcMinima.Equals(value) = false) Then
                Me._regraParcMinima = value
             End If
        End Set
    End Property

    ''' <summary>
    ''' Read Value only after checking HasValue, because Value on an empty Nullable(Of Integer)
    ''' throws InvalidOperationException.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcSemJuros", DbType:="Int")>  _
    Public Property regraParcSemJuros() As System.Nullable(Of Integer)
        Get
            Return Me._regraParcSemJuros
        End Get
        Set
            If (Me._regraParcSemJuros.Equals(value) = false) Then
                Me._regraParcSemJuros = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcComJuros", DbType:="Int")>  _
    Public Property regraParcComJuros() As System.Nullable(Of Integer)
        Get
            Return Me._regraParcComJuros
        End Get
        Set
            If (Me._regraParcComJuros.Equals(value) = false) Then
                Me._regraParcComJuros = value
             End If
        End Set
    End Property

    ''' <summary>
    ''' regraParcTaxaJuros uses DbType Money, so the server keeps four decimal places, and 1.99 and
    ''' 1.9900 compare equal in the setter.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcTaxaJuros", DbType:="Money")>  _
    Public Property regraParcTaxaJuros() As System.Nullable(Of Decimal)
        Get
            Return Me._regraParcTaxaJuros
        End Get
        Set
            If (Me._regraParcTaxaJuros.Equals(value) = false) Then
                Me._regraParcTaxaJuros = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcDesconto", DbType:="Money")>  _
    Public Property regraParcDesconto() As System.Nullable(Of Decimal)
        Get
            Return Me._regraParcDesconto
        End Get
        Set
            If (Me._regraParcDesconto.Equals(value) = false) Then
                Me._regraParcDesconto = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoPrioridade", DbType:="Int")>  _
    Public Property regraPagtoPrioridade() As System.Nullable(Of Integer)
        Get
            Return Me._regraPagtoPrioridade
        End Get
        Set
            If (Me._regraPagtoPrioridade.Equals(value) = false) Then
                Me._regraPagtoPrioridade = value
             End If
        End Set
    End Property

    ''' <summary>
    ''' A NULL precoTotal arrives as an empty Nullable(Of Decimal) rather than zero, so code that
    ''' sums rows must decide how to treat it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_precoTotal", DbType:="Money")>  _
    Public Property precoTotal() As System.Nullable(Of Decimal)
        Get
            Return Me._precoTotal
        End Get
        Set
            If (Me._precoTotal.Equals(value) = false) Then
                Me._precoTotal = value
             End If
        End Set
    End Property
End Class
