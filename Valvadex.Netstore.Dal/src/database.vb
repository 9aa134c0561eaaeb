' Maps rows of five SQL Server views onto plain classes that LINQ to SQL can query and fill:
' dbo.nsvw_ProdutosPrecos, dbo.nsvw_ProdutosPrecosGrupos, dbo.nsvw_ProdutosTagCloud,
' dbo.nsvw_ProdutosVariacoes and dbo.nsvw_RegrasDescontoVista. Each class pairs a private field
' with a public property whose Column attribute names that field as Storage, so when a DataContext
' materializes a row it writes the field directly and does not run the property setter. No
' association attributes link the classes and they call nothing in one another, so they share no
' state and need no call order; joins on shared columns such as produtoID or clientePerfilID must
' be written in the query itself. No Column attribute sets IsPrimaryKey, so LINQ to SQL refuses
' insert, update and delete through these types and builds a new object for every row it reads.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' ////////////////////////////////////////////////////////////////////////
''' CLASSES DE VIEWS QUE USAM LINQ
''' </summary>
<Table(Name:="dbo.nsvw_ProdutosPrecos")> _
Public Class nsvw_ProdutosPreco

    ''' <summary>
    ''' Backing field for produtoID; the Storage string in the attribute below names it, so renaming
    ''' this field without changing that string makes the LINQ to SQL mapping fail when the type is
    ''' first used in a query.
    ''' </summary>
    Private _produtoID As Integer

    Private _produtoPeso As Integer

    Private _produtoAltura As Integer

    Private _produtoLargura As Integer

    Private _produtoComprimento As Integer

    ''' <summary>
    ''' Nullable because the view column is BigInt without NOT NULL; a row holding NULL leaves
    ''' HasValue False, and reading .Value on it throws InvalidOperationException, so callers need
    ''' HasValue or GetValueOrDefault.
    ''' </summary>
    Private _produtoPesoCubadoAereo As System.Nullable(Of Long)

    Private _produtoPesoCubadoTerrestre As System.Nullable(Of Long)

    Private _freteRegiaoID As Integer

    Private _clientePerfilID As Integer

    ''' <summary>
    ''' Only precoSemDesconto can be Nothing in this class: its column is Money without NOT NULL,
    ''' while precoComDesconto below is Money NOT NULL. SQL money keeps four decimal places, which
    ''' Decimal represents exactly.
    ''' </summary>
    Private _precoSemDesconto As System.Nullable(Of Decimal)

    Private _precoComDesconto As Decimal

    ''' <summary>
    ''' Public parameterless constructor that LINQ to SQL calls once per row before writing each
    ''' mapped field; it adds nothing to the Object constructor, so a hand-built instance keeps 0,
    ''' False and Nothing in its fields until properties are assigned.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Because Storage points at _produtoID, rows read from the view go straight into the field;
    ''' the getter and setter below run only when application code reads or assigns the property.
    ''' </summary>
    <Column(Storage:="_produtoID", DbType:="Int NOT NULL")> _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set(ByVal value As Integer)
            ' The setter assigns only when the value differs. With current 7 and value 7, (7 = 7)
            ' is True and True = False is False, so the assignment is skipped; with value 8 the
            ' test is True and 8 is stored. No event is raised in either case.
            If ((Me._produtoID = value) _
                = False) Then
                Me._produtoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoPeso", DbType:="Int NOT NULL")> _
    Public Property produtoPeso() As Integer
        Get
            Return Me._produtoPeso
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoPeso = value) _
                = False) Then
                Me._produtoPeso = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoAltura", DbType:="Int NOT NULL")> _
    Public Property produtoAltura() As Integer
        Get
            Return Me._produtoAltura
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoAltura = value) _
                = False) Then
                Me._produtoAltura = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoLargura", DbType:="Int NOT NULL")> _
    Public Property produtoLargura() As Integer
        Get
            Return Me._produtoLargura
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoLargura = value) _
                = False) Then
                Me._produtoLargura = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoComprimento", DbType:="Int NOT NULL")> _
    Public Property produtoComprimento() As Integer
        Get
            Return Me._produtoComprimento
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoComprimento = value) _
                = False) Then
                Me._produtoComprimento = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' BigInt maps to Long; the DbType has no NOT NULL, so LINQ to SQL accepts NULL from the view
    ''' and the property has to be Nullable(Of Long) rather than Long.
    ''' </summary>
    <Column(Storage:="_produtoPesoCubadoAereo", DbType:="BigInt")> _
    Public Property produtoPesoCubadoAereo() As System.Nullable(Of Long)
        Get
            Return Me._produtoPesoCubadoAereo
        End Get
        Set(ByVal value As System.Nullable(Of Long))
            ' Nullable.Equals first compares HasValue and then the values: current Nothing with
            ' value Nothing gives True and skips; current Nothing with value 5 gives False and
            ' stores 5; current 5 with value Nothing gives False and clears the field.
            If (Me._produtoPesoCubadoAereo.Equals(value) = False) Then
                Me._produtoPesoCubadoAereo = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoPesoCubadoTerrestre", DbType:="BigInt")> _
    Public Property produtoPesoCubadoTerrestre() As System.Nullable(Of Long)
        Get
            Return Me._produtoPesoCubadoTerrestre
        End Get
        Set(ByVal value As System.Nullable(Of Long))
            If (Me._produtoPesoCubadoTerrestre.Equals(value) = False) Then
                Me._produtoPesoCubadoTerrestre = value
            End If
        End Set
    End Property

    <Column(Storage:="_freteRegiaoID", DbType:="Int NOT NULL")> _
    Public Property freteRegiaoID() As Integer
        Get
            Return Me._freteRegiaoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._freteRegiaoID = value) _
                = False) Then
                Me._freteRegiaoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_clientePerfilID", DbType:="Int NOT NULL")> _
    Public Property clientePerfilID() As Integer
        Get
            Return Me._clientePerfilID
        End Get
        Set(ByVal value As Integer)
            If ((Me._clientePerfilID = value) _
                = False) Then
                Me._clientePerfilID = value
            End If
        End Set
    End Property

    <Column(Storage:="_precoSemDesconto", DbType:="Money")> _
    Public Property precoSemDesconto() As System.Nullable(Of Decimal)
        Get
            Return Me._precoSemDesconto
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            ' Same Nullable.Equals guard as above. Decimal equality ignores scale, so a current
            ' 12.50 and a new 12.5 compare equal and the field keeps 12.50; that shows only when
            ' the value is later formatted as text.
            If (Me._precoSemDesconto.Equals(value) = False) Then
                Me._precoSemDesconto = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money NOT NULL maps to a plain Decimal. If the view ever returned NULL in this column, LINQ
    ''' to SQL could not place it in a non-nullable field and would throw while reading the row.
    ''' </summary>
    <Column(Storage:="_precoComDesconto", DbType:="Money NOT NULL")> _
    Public Property precoComDesconto() As Decimal
        Get
            Return Me._precoComDesconto
        End Get
        Set(ByVal value As Decimal)
            ' Decimal = compares numeric value, so 10.5 and 10.50 count as the same price and the
            ' stored scale is left as it was.
            If ((Me._precoComDesconto = value) _
                = False) Then
                Me._precoComDesconto = value
            End If
        End Set
    End Property
End Class

''' <summary>
''' Rows of dbo.nsvw_ProdutosPrecosGrupos put product columns, stock figures, flags, price columns
''' and price-rule columns side by side in one flat shape; the class stores each value as delivered
''' and applies none of them itself.
''' </summary>
<Table(Name:="dbo.nsvw_ProdutosPrecosGrupos")> _
Public Class nsvw_ProdutosPrecosGrupo

    Private _produtoID As Integer

    ''' <summary>
    ''' String fields start as Nothing. CanBeNull:=False in a Column attribute describes the column
    ''' to LINQ to SQL but puts no check on this property, so an instance built with New keeps
    ''' Nothing here until assigned.
    ''' </summary>
    Private _produtoSKU As String

    Private _produtoTipo As Integer

    Private _produtoNome As String

    Private _produtoFileName As String

    Private _produtoPeso As Integer

    Private _produtoAltura As Integer

    Private _produtoLargura As Integer

    Private _produtoComprimento As Integer

    Private _produtoEstoqueManager As Boolean

    Private _produtoEstoque As Integer

    Private _produtoEstoqueMinimo As Integer

    Private _produtoGrupoDesconto As Integer

    Private _produtoAllowGiftPackage As Boolean

    Private _produtoAllowGiftMsg As Boolean

    Private _produtoCanBuyAlone As Boolean

    Private _regraPagtoID As Integer

    Private _freteRegiaoID As Integer

    Private _produtoRegiaoID As Integer

    Private _clientePerfilID As Integer

    Private _precoGrupoID As Integer

    ''' <summary>
    ''' Unlike dbo.nsvw_ProdutosPrecos, both price columns in this view are nullable Money, so
    ''' precoSemDesconto and precoComDesconto can each be Nothing in a row.
    ''' </summary>
    Private _precoSemDesconto As System.Nullable(Of Decimal)

    Private _precoComDesconto As System.Nullable(Of Decimal)

    Private _precoRegraQtdMin As Integer

    Private _precoRegraQtdMax As Integer

    Private _precoRegraDesconto As Decimal

    ''' <summary>
    ''' Plain Date because the column is SmallDateTime NOT NULL; values read from it carry minute
    ''' precision, so their seconds and fractions are zero.
    ''' </summary>
    Private _precoRegraDescontoValidade As Date

    Private _precoRegraDescontoTipo As Integer

    Private _precoRegraDescontoCumulativo As Boolean

    Private _produtoMaxCompra As Integer

    Private _produtoMinCompra As Integer

    ''' <summary>
    ''' Empty constructor used by LINQ to SQL when it builds each row object; a Date field that is
    ''' never filled holds Date.MinValue and a Decimal holds 0.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    <Column(Storage:="_produtoID", DbType:="Int NOT NULL")> _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoID = value) _
                = False) Then
                Me._produtoID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull:=False declares the column non-nullable to LINQ to SQL. VarChar(25) limits the SKU
    ''' to 25 characters in the database, but the String property itself accepts text of any length.
    ''' </summary>
    <Column(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=False)> _
    Public Property produtoSKU() As String
        Get
            Return Me._produtoSKU
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals takes both strings as arguments, so a Nothing field or a
            ' Nothing value throws no exception; the comparison is ordinal and case-sensitive, so
            ' 'ab1' against 'AB1' counts as a change and the new text is stored.
            If (String.Equals(Me._produtoSKU, value) = False) Then
                Me._produtoSKU = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoTipo", DbType:="Int NOT NULL")> _
    Public Property produtoTipo() As Integer
        Get
            Return Me._produtoTipo
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoTipo = value) _
                = False) Then
                Me._produtoTipo = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoNome", DbType:="NVarChar(150) NOT NULL", CanBeNull:=False)> _
    Public Property produtoNome() As String
        Get
            Return Me._produtoNome
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoNome, value) = False) Then
                Me._produtoNome = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NOT NULL VarChar(255) column; the string is held as text and this class neither opens nor
    ''' checks anything it names.
    ''' </summary>
    <Column(Storage:="_produtoFileName", DbType:="VarChar(255) NOT NULL", CanBeNull:=False)> _
    Public Property produtoFileName() As String
        Get
            Return Me._produtoFileName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoFileName, value) = False) Then
                Me._produtoFileName = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoPeso", DbType:="Int NOT NULL")> _
    Public Property produtoPeso() As Integer
        Get
            Return Me._produtoPeso
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoPeso = value) _
                = False) Then
                Me._produtoPeso = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoAltura", DbType:="Int NOT NULL")> _
    Public Property produtoAltura() As Integer
        Get
            Return Me._produtoAltura
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoAltura = value) _
                = False) Then
                Me._produtoAltura = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoLargura", DbType:="Int NOT NULL")> _
    Public Property produtoLargura() As Integer
        Get
            Return Me._produtoLargura
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoLargura = value) _
                = False) Then
                Me._produtoLargura = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoComprimento", DbType:="Int NOT NULL")> _
    Public Property produtoComprimento() As Integer
        Get
            Return Me._produtoComprimento
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoComprimento = value) _
                = False) Then
                Me._produtoComprimento = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL maps to Boolean; the guard (a = b) = False below is an inequality test on two
    ''' Booleans, so setting True on a True field changes nothing.
    ''' </summary>
    <Column(Storage:="_produtoEstoqueManager", DbType:="Bit NOT NULL")> _
    Public Property produtoEstoqueManager() As Boolean
        Get
            Return Me._produtoEstoqueManager
        End Get
        Set(ByVal value As Boolean)
            If ((Me._produtoEstoqueManager = value) _
                = False) Then
                Me._produtoEstoqueManager = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoEstoque", DbType:="Int NOT NULL")> _
    Public Property produtoEstoque() As Integer
        Get
            Return Me._produtoEstoque
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoEstoque = value) _
                = False) Then
                Me._produtoEstoque = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoEstoqueMinimo", DbType:="Int NOT NULL")> _
    Public Property produtoEstoqueMinimo() As Integer
        Get
            Return Me._produtoEstoqueMinimo
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoEstoqueMinimo = value) _
                = False) Then
                Me._produtoEstoqueMinimo = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoGrupoDesconto", DbType:="Int NOT NULL")> _
    Public Property produtoGrupoDesconto() As Integer
        Get
            Return Me._produtoGrupoDesconto
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoGrupoDesconto = value) _
                = False) Then
                Me._produtoGrupoDesconto = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoAllowGiftPackage", DbType:="Bit NOT NULL")> _
    Public Property produtoAllowGiftPackage() As Boolean
        Get
            Return Me._produtoAllowGiftPackage
        End Get
        Set(ByVal value As Boolean)
            If ((Me._produtoAllowGiftPackage = value) _
                = False) Then
                Me._produtoAllowGiftPackage = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoAllowGiftMsg", DbType:="Bit NOT NULL")> _
    Public Property produtoAllowGiftMsg() As Boolean
        Get
            Return Me._produtoAllowGiftMsg
        End Get
        Set(ByVal value As Boolean)
            If ((Me._produtoAllowGiftMsg = value) _
                = False) Then
                Me._produtoAllowGiftMsg = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoCanBuyAlone", DbType:="Bit NOT NULL")> _
    Public Property produtoCanBuyAlone() As Boolean
        Get
            Return Me._produtoCanBuyAlone
        End Get
        Set(ByVal value As Boolean)
            If ((Me._produtoCanBuyAlone = value) _
                = False) Then
                Me._produtoCanBuyAlone = value
            End If
        End Set
    End Property

    <Column(Storage:="_regraPagtoID", DbType:="Int NOT NULL")> _
    Public Property regraPagtoID() As Integer
        Get
            Return Me._regraPagtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._regraPagtoID = value) _
                = False) Then
                Me._regraPagtoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_freteRegiaoID", DbType:="Int NOT NULL")> _
    Public Property freteRegiaoID() As Integer
        Get
            Return Me._freteRegiaoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._freteRegiaoID = value) _
                = False) Then
                Me._freteRegiaoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoRegiaoID", DbType:="Int NOT NULL")> _
    Public Property produtoRegiaoID() As Integer
        Get
            Return Me._produtoRegiaoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoRegiaoID = value) _
                = False) Then
                Me._produtoRegiaoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_clientePerfilID", DbType:="Int NOT NULL")> _
    Public Property clientePerfilID() As Integer
        Get
            Return Me._clientePerfilID
        End Get
        Set(ByVal value As Integer)
            If ((Me._clientePerfilID = value) _
                = False) Then
                Me._clientePerfilID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' precoGrupoID is Int NOT NULL, so it is never Nothing, and a fresh instance holds 0 until a
    ''' row or caller sets it.
    ''' </summary>
    <Column(Storage:="_precoGrupoID", DbType:="Int NOT NULL")> _
    Public Property precoGrupoID() As Integer
        Get
            Return Me._precoGrupoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._precoGrupoID = value) _
                = False) Then
                Me._precoGrupoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_precoSemDesconto", DbType:="Money")> _
    Public Property precoSemDesconto() As System.Nullable(Of Decimal)
        Get
            Return Me._precoSemDesconto
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            If (Me._precoSemDesconto.Equals(value) = False) Then
                Me._precoSemDesconto = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Declared Money without NOT NULL in this view, so the property is Nullable(Of Decimal) here,
    ''' whereas the same property name is a plain Decimal in nsvw_ProdutosPreco and
    ''' nsvw_ProdutosVariacoe.
    ''' </summary>
    <Column(Storage:="_precoComDesconto", DbType:="Money")> _
    Public Property precoComDesconto() As System.Nullable(Of Decimal)
        Get
            Return Me._precoComDesconto
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            ' Nullable.Equals guard: current Nothing with value 0 gives False, so 0 is stored and
            ' HasValue becomes True; 0 and Nothing are different states here.
            If (Me._precoComDesconto.Equals(value) = False) Then
                Me._precoComDesconto = value
            End If
        End Set
    End Property

    <Column(Storage:="_precoRegraQtdMin", DbType:="Int NOT NULL")> _
    Public Property precoRegraQtdMin() As Integer
        Get
            Return Me._precoRegraQtdMin
        End Get
        Set(ByVal value As Integer)
            If ((Me._precoRegraQtdMin = value) _
                = False) Then
                Me._precoRegraQtdMin = value
            End If
        End Set
    End Property

    <Column(Storage:="_precoRegraQtdMax", DbType:="Int NOT NULL")> _
    Public Property precoRegraQtdMax() As Integer
        Get
            Return Me._precoRegraQtdMax
        End Get
        Set(ByVal value As Integer)
            If ((Me._precoRegraQtdMax = value) _
                = False) Then
                Me._precoRegraQtdMax = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' precoRegraDesconto is Money NOT NULL, so it is never Nothing even when both price columns
    ''' above are; a fresh instance holds 0.
    ''' </summary>
    <Column(Storage:="_precoRegraDesconto", DbType:="Money NOT NULL")> _
    Public Property precoRegraDesconto() As Decimal
        Get
            Return Me._precoRegraDesconto
        End Get
        Set(ByVal value As Decimal)
            If ((Me._precoRegraDesconto = value) _
                = False) Then
                Me._precoRegraDesconto = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime NOT NULL, so the field is a plain Date; the class does not compare it with the
    ''' current time or with any other column.
    ''' </summary>
    <Column(Storage:="_precoRegraDescontoValidade", DbType:="SmallDateTime NOT NULL")> _
    Public Property precoRegraDescontoValidade() As Date
        Get
            Return Me._precoRegraDescontoValidade
        End Get
        Set(ByVal value As Date)
            ' Date = compares ticks and ignores Kind, so a Utc value and an Unspecified value with
            ' equal ticks count as equal and the field keeps the one it already had.
            If ((Me._precoRegraDescontoValidade = value) _
                = False) Then
                Me._precoRegraDescontoValidade = value
            End If
        End Set
    End Property

    <Column(Storage:="_precoRegraDescontoTipo", DbType:="Int NOT NULL")> _
    Public Property precoRegraDescontoTipo() As Integer
        Get
            Return Me._precoRegraDescontoTipo
        End Get
        Set(ByVal value As Integer)
            If ((Me._precoRegraDescontoTipo = value) _
                = False) Then
                Me._precoRegraDescontoTipo = value
            End If
        End Set
    End Property

    <Column(Storage:="_precoRegraDescontoCumulativo", DbType:="Bit NOT NULL")> _
    Public Property precoRegraDescontoCumulativo() As Boolean
        Get
            Return Me._precoRegraDescontoCumulativo
        End Get
        Set(ByVal value As Boolean)
            If ((Me._precoRegraDescontoCumulativo = value) _
                = False) Then
                Me._precoRegraDescontoCumulativo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' produtoMaxCompra and produtoMinCompra are separate Int NOT NULL columns; this class does not
    ''' check that the minimum is at most the maximum, so both hold exactly what the view returned.
    ''' </summary>
    <Column(Storage:="_produtoMaxCompra", DbType:="Int NOT NULL")> _
    Public Property produtoMaxCompra() As Integer
        Get
            Return Me._produtoMaxCompra
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoMaxCompra = value) _
                = False) Then
                Me._produtoMaxCompra = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoMinCompra", DbType:="Int NOT NULL")> _
    Public Property produtoMinCompra() As Integer
        Get
            Return Me._produtoMinCompra
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoMinCompra = value) _
                = False) Then
                Me._produtoMinCompra = value
            End If
        End Set
    End Property
End Class


''' <summary>
''' Rows of dbo.nsvw_ProdutosTagCloud pair a tag with a produtoID and two counters. With no key
''' column, two rows with the same tagID and produtoID come back as two distinct objects, not as one
''' shared instance.
''' </summary>
<Table(Name:="dbo.nsvw_ProdutosTagCloud")> _
Public Class nsvw_ProdutosTagCloud

    Private _tagID As Integer

    Private _produtoID As Integer

    Private _tagName As String

    ''' <summary>
    ''' Long because tagHits is BigInt NOT NULL; an Integer field could not hold counts above
    ''' 2147483647.
    ''' </summary>
    Private _tagHits As Long

    ''' <summary>
    ''' countUsers is the only nullable column of this view; when it is NULL, HasValue is False and
    ''' GetValueOrDefault returns 0, so 0 and NULL can only be told apart through HasValue.
    ''' </summary>
    Private _countUsers As System.Nullable(Of Integer)

    Public Sub New()
        MyBase.New()
    End Sub

    <Column(Storage:="_tagID", DbType:="Int NOT NULL")> _
    Public Property tagID() As Integer
        Get
            Return Me._tagID
        End Get
        Set(ByVal value As Integer)
            If ((Me._tagID = value) _
                = False) Then
                Me._tagID = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoID", DbType:="Int NOT NULL")> _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoID = value) _
                = False) Then
                Me._produtoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_tagName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property tagName() As String
        Get
            Return Me._tagName
        End Get
        Set(ByVal value As String)
            ' NVarChar(50) NOT NULL holds Unicode text; the ordinal compare treats 'Tag' and 'tag'
            ' as different values and stores the new one.
            If (String.Equals(Me._tagName, value) = False) Then
                Me._tagName = value
            End If
        End Set
    End Property

    <Column(Storage:="_tagHits", DbType:="BigInt NOT NULL")> _
    Public Property tagHits() As Long
        Get
            Return Me._tagHits
        End Get
        Set(ByVal value As Long)
            If ((Me._tagHits = value) _
                = False) Then
                Me._tagHits = value
            End If
        End Set
    End Property

    <Column(Storage:="_countUsers", DbType:="Int")> _
    Public Property countUsers() As System.Nullable(Of Integer)
        Get
            Return Me._countUsers
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Same Nullable guard as elsewhere: current 3 with value 3 skips; current 3 with value
            ' Nothing stores Nothing.
            If (Me._countUsers.Equals(value) = False) Then
                Me._countUsers = value
            End If
        End Set
    End Property
End Class

''' <summary>
''' Rows of dbo.nsvw_ProdutosVariacoes combine product, color, attribute, media, price and date
''' columns in one flat row; produtoParentID is nullable, so a row may carry a parent produtoID or
''' none.
''' </summary>
<Table(Name:="dbo.nsvw_ProdutosVariacoes")> _
Public Class nsvw_ProdutosVariacoe

    Private _produtoID As Integer

    Private _produtoParentID As System.Nullable(Of Integer)

    Private _produtoSKU As String

    Private _produtoTipo As Integer

    Private _produtoNome As String

    Private _produtoEstoqueManager As Boolean

    Private _produtoEstoque As Integer

    Private _produtoEstoqueMinimo As Integer

    Private _produtoEstoqueExibir As Boolean

    Private _produtoIndice As Integer

    Private _colorID As Integer

    Private _colorName As String

    Private _colorHexa As String

    Private _colorIcon As String

    Private _attributeID As Integer

    Private _attributeName As String

    Private _attributeIcon As String

    Private _mediaTypeUrl As String

    Private _produtoMediaFileName As String

    Private _clientePerfilID As Integer

    Private _precoSemDesconto As System.Nullable(Of Decimal)

    Private _precoComDesconto As Decimal

    Private _produtoNewFromDate As Date

    Private _produtoNewToDate As Date

    Private _produtoEdicaoLimitada As Boolean

    Private _produtoKeywords As String

    Public Sub New()
        MyBase.New()
    End Sub

    <Column(Storage:="_produtoID", DbType:="Int NOT NULL")> _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoID = value) _
                = False) Then
                Me._produtoID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Int without NOT NULL, hence Nullable(Of Integer); a row whose column is NULL leaves HasValue
    ''' False.
    ''' </summary>
    <Column(Storage:="_produtoParentID", DbType:="Int")> _
    Public Property produtoParentID() As System.Nullable(Of Integer)
        Get
            Return Me._produtoParentID
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Nullable.Equals: current Nothing with value 12 gives False and stores 12; current 12
            ' with value 12 gives True and skips.
            If (Me._produtoParentID.Equals(value) = False) Then
                Me._produtoParentID = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=False)> _
    Public Property produtoSKU() As String
        Get
            Return Me._produtoSKU
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoSKU, value) = False) Then
                Me._produtoSKU = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoTipo", DbType:="Int NOT NULL")> _
    Public Property produtoTipo() As Integer
        Get
            Return Me._produtoTipo
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoTipo = value) _
                = False) Then
                Me._produtoTipo = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoNome", DbType:="NVarChar(150) NOT NULL", CanBeNull:=False)> _
    Public Property produtoNome() As String
        Get
            Return Me._produtoNome
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoNome, value) = False) Then
                Me._produtoNome = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoEstoqueManager", DbType:="Bit NOT NULL")> _
    Public Property produtoEstoqueManager() As Boolean
        Get
            Return Me._produtoEstoqueManager
        End Get
        Set(ByVal value As Boolean)
            If ((Me._produtoEstoqueManager = value) _
                = False) Then
                Me._produtoEstoqueManager = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoEstoque", DbType:="Int NOT NULL")> _
    Public Property produtoEstoque() As Integer
        Get
            Return Me._produtoEstoque
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoEstoque = value) _
                = False) Then
                Me._produtoEstoque = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoEstoqueMinimo", DbType:="Int NOT NULL")> _
    Public Property produtoEstoqueMinimo() As Integer
        Get
            Return Me._produtoEstoqueMinimo
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoEstoqueMinimo = value) _
                = False) Then
                Me._produtoEstoqueMinimo = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoEstoqueExibir", DbType:="Bit NOT NULL")> _
    Public Property produtoEstoqueExibir() As Boolean
        Get
            Return Me._produtoEstoqueExibir
        End Get
        Set(ByVal value As Boolean)
            If ((Me._produtoEstoqueExibir = value) _
                = False) Then
                Me._produtoEstoqueExibir = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' produtoIndice is Int NOT NULL and stored as read; the class does not sort by it, so any
    ''' order has to be requested in the query.
    ''' </summary>
    <Column(Storage:="_produtoIndice", DbType:="Int NOT NULL")> _
    Public Property produtoIndice() As Integer
        Get
            Return Me._produtoIndice
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoIndice = value) _
                = False) Then
                Me._produtoIndice = value
            End If
        End Set
    End Property

    <Column(Storage:="_colorID", DbType:="Int NOT NULL")> _
    Public Property colorID() As Integer
        Get
            Return Me._colorID
        End Get
        Set(ByVal value As Integer)
            If ((Me._colorID = value) _
                = False) Then
                Me._colorID = value
            End If
        End Set
    End Property

    <Column(Storage:="_colorName", DbType:="NVarChar(25) NOT NULL", CanBeNull:=False)> _
    Public Property colorName() As String
        Get
            Return Me._colorName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._colorName, value) = False) Then
                Me._colorName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(7) NOT NULL: the database limits this string to seven characters, while the property
    ''' accepts and stores any text it is given.
    ''' </summary>
    <Column(Storage:="_colorHexa", DbType:="VarChar(7) NOT NULL", CanBeNull:=False)> _
    Public Property colorHexa() As String
        Get
            Return Me._colorHexa
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._colorHexa, value) = False) Then
                Me._colorHexa = value
            End If
        End Set
    End Property

    <Column(Storage:="_colorIcon", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property colorIcon() As String
        Get
            Return Me._colorIcon
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._colorIcon, value) = False) Then
                Me._colorIcon = value
            End If
        End Set
    End Property

    <Column(Storage:="_attributeID", DbType:="Int NOT NULL")> _
    Public Property attributeID() As Integer
        Get
            Return Me._attributeID
        End Get
        Set(ByVal value As Integer)
            If ((Me._attributeID = value) _
                = False) Then
                Me._attributeID = value
            End If
        End Set
    End Property

    <Column(Storage:="_attributeName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property attributeName() As String
        Get
            Return Me._attributeName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._attributeName, value) = False) Then
                Me._attributeName = value
            End If
        End Set
    End Property

    <Column(Storage:="_attributeIcon", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property attributeIcon() As String
        Get
            Return Me._attributeIcon
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._attributeIcon, value) = False) Then
                Me._attributeIcon = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' mediaTypeUrl and produtoMediaFileName are VarChar(300) with neither NOT NULL nor
    ''' CanBeNull:=False, so either may be Nothing after a read and needs a test before string
    ''' methods are called on it.
    ''' </summary>
    <Column(Storage:="_mediaTypeUrl", DbType:="VarChar(300)")> _
    Public Property mediaTypeUrl() As String
        Get
            Return Me._mediaTypeUrl
        End Get
        Set(ByVal value As String)
            ' String.Equals returns True when both arguments are Nothing, so assigning Nothing to
            ' a field that is already Nothing is skipped.
            If (String.Equals(Me._mediaTypeUrl, value) = False) Then
                Me._mediaTypeUrl = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoMediaFileName", DbType:="VarChar(300)")> _
    Public Property produtoMediaFileName() As String
        Get
            Return Me._produtoMediaFileName
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoMediaFileName, value) = False) Then
                Me._produtoMediaFileName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' clientePerfilID is Int NOT NULL here as in the other price views, so filtering rows by it
    ''' needs no Nothing handling.
    ''' </summary>
    <Column(Storage:="_clientePerfilID", DbType:="Int NOT NULL")> _
    Public Property clientePerfilID() As Integer
        Get
            Return Me._clientePerfilID
        End Get
        Set(ByVal value As Integer)
            If ((Me._clientePerfilID = value) _
                = False) Then
                Me._clientePerfilID = value
            End If
        End Set
    End Property

    <Column(Storage:="_precoSemDesconto", DbType:="Money")> _
    Public Property precoSemDesconto() As System.Nullable(Of Decimal)
        Get
            Return Me._precoSemDesconto
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            If (Me._precoSemDesconto.Equals(value) = False) Then
                Me._precoSemDesconto = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money NOT NULL again, as in nsvw_ProdutosPreco, so this price is a plain Decimal and never
    ''' Nothing in this class.
    ''' </summary>
    <Column(Storage:="_precoComDesconto", DbType:="Money NOT NULL")> _
    Public Property precoComDesconto() As Decimal
        Get
            Return Me._precoComDesconto
        End Get
        Set(ByVal value As Decimal)
            If ((Me._precoComDesconto = value) _
                = False) Then
                Me._precoComDesconto = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' produtoNewFromDate and produtoNewToDate are a pair of SmallDateTime NOT NULL columns; the
    ''' class does not compare them with each other or with the current time.
    ''' </summary>
    <Column(Storage:="_produtoNewFromDate", DbType:="SmallDateTime NOT NULL")> _
    Public Property produtoNewFromDate() As Date
        Get
            Return Me._produtoNewFromDate
        End Get
        Set(ByVal value As Date)
            ' Date equality uses ticks only: two values that differ only in Kind leave the field
            ' unchanged, while a one-minute difference stores the new value.
            If ((Me._produtoNewFromDate = value) _
                = False) Then
                Me._produtoNewFromDate = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoNewToDate", DbType:="SmallDateTime NOT NULL")> _
    Public Property produtoNewToDate() As Date
        Get
            Return Me._produtoNewToDate
        End Get
        Set(ByVal value As Date)
            If ((Me._produtoNewToDate = value) _
                = False) Then
                Me._produtoNewToDate = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoEdicaoLimitada", DbType:="Bit NOT NULL")> _
    Public Property produtoEdicaoLimitada() As Boolean
        Get
            Return Me._produtoEdicaoLimitada
        End Get
        Set(ByVal value As Boolean)
            If ((Me._produtoEdicaoLimitada = value) _
                = False) Then
                Me._produtoEdicaoLimitada = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(450) without NOT NULL allows Unicode text of up to 450 characters or NULL, so
    ''' produtoKeywords may be Nothing after a read.
    ''' </summary>
    <Column(Storage:="_produtoKeywords", DbType:="NVarChar(450)")> _
    Public Property produtoKeywords() As String
        Get
            Return Me._produtoKeywords
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._produtoKeywords, value) = False) Then
                Me._produtoKeywords = value
            End If
        End Set
    End Property
End Class


''' <summary>
''' Rows of dbo.nsvw_RegrasDescontoVista carry a payment rule with two Money amounts, a priority, a
''' start and end date and two integer limits; the class only holds them and chooses no rule by
''' priority or date.
''' </summary>
<Table(Name:="dbo.nsvw_RegrasDescontoVista")> _
Public Class nsvw_RegrasDescontoVista


    Private _regraPagtoID As Integer

    Private _pagtoID As Integer

    Private _pagtoNome As String

    ''' <summary>
    ''' Both Money NOT NULL columns map to plain Decimal fields, so regraParcMinima and
    ''' regraParcDesconto are never Nothing.
    ''' </summary>
    Private _regraParcMinima As Decimal

    Private _regraParcDesconto As Decimal

    Private _regraPagtoPrioridade As Integer

    ''' <summary>
    ''' regraPagtoDataIni and regraPagtoDataFim are both SmallDateTime NOT NULL, so each is a plain
    ''' Date with minute precision once loaded.
    ''' </summary>
    Private _regraPagtoDataIni As Date

    Private _regraPagtoDataFim As Date

    Private _pagtoMinimo As Integer

    Private _pagtoMaximo As Integer

    Public Sub New()
        MyBase.New()
    End Sub

    <Column(Storage:="_regraPagtoID", DbType:="Int NOT NULL")> _
    Public Property regraPagtoID() As Integer
        Get
            Return Me._regraPagtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._regraPagtoID = value) _
                = False) Then
                Me._regraPagtoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_pagtoID", DbType:="Int NOT NULL")> _
    Public Property pagtoID() As Integer
        Get
            Return Me._pagtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._pagtoID = value) _
                = False) Then
                Me._pagtoID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(50) NOT NULL; the String property enforces neither the length limit nor non-null.
    ''' </summary>
    <Column(Storage:="_pagtoNome", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property pagtoNome() As String
        Get
            Return Me._pagtoNome
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pagtoNome, value) = False) Then
                Me._pagtoNome = value
            End If
        End Set
    End Property

    <Column(Storage:="_regraParcMinima", DbType:="Money NOT NULL")> _
    Public Property regraParcMinima() As Decimal
        Get
            Return Me._regraParcMinima
        End Get
        Set(ByVal value As Decimal)
            ' Decimal guard: current 5.00 with value 5 compares equal and keeps 5.00; value 5.01
            ' differs and is stored.
            If ((Me._regraParcMinima = value) _
                = False) Then
                Me._regraParcMinima = value
            End If
        End Set
    End Property

    <Column(Storage:="_regraParcDesconto", DbType:="Money NOT NULL")> _
    Public Property regraParcDesconto() As Decimal
        Get
            Return Me._regraParcDesconto
        End Get
        Set(ByVal value As Decimal)
            If ((Me._regraParcDesconto = value) _
                = False) Then
                Me._regraParcDesconto = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Integer priority stored as read; ordering by it needs an Order By in the query, since the
    ''' class defines no comparer.
    ''' </summary>
    <Column(Storage:="_regraPagtoPrioridade", DbType:="Int NOT NULL")> _
    Public Property regraPagtoPrioridade() As Integer
        Get
            Return Me._regraPagtoPrioridade
        End Get
        Set(ByVal value As Integer)
            If ((Me._regraPagtoPrioridade = value) _
                = False) Then
                Me._regraPagtoPrioridade = value
            End If
        End Set
    End Property

    <Column(Storage:="_regraPagtoDataIni", DbType:="SmallDateTime NOT NULL")> _
    Public Property regraPagtoDataIni() As Date
        Get
            Return Me._regraPagtoDataIni
        End Get
        Set(ByVal value As Date)
            ' Date = with equal ticks skips the assignment even if Kind differs, so the stored
            ' Kind stays that of the first value set.
            If ((Me._regraPagtoDataIni = value) _
                = False) Then
                Me._regraPagtoDataIni = value
            End If
        End Set
    End Property


    <Column(Storage:="_regraPagtoDataFim", DbType:="SmallDateTime NOT NULL")> _
    Public Property regraPagtoDataFim() As Date
        Get
            Return Me._regraPagtoDataFim
        End Get
        Set(ByVal value As Date)
            If ((Me._regraPagtoDataFim = value) _
                = False) Then
                Me._regraPagtoDataFim = value
            End If
        End Set
    End Property

    <Column(Storage:="_pagtoMinimo", DbType:="Int NOT NULL")> _
    Public Property pagtoMinimo() As Integer
        Get
            Return Me._pagtoMinimo
        End Get
        Set(ByVal value As Integer)
            If ((Me._pagtoMinimo = value) _
                = False) Then
                Me._pagtoMinimo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' pagtoMinimo and pagtoMaximo are Int NOT NULL columns; the class does not check that the
    ''' minimum is at most the maximum.
    ''' </summary>
    <Column(Storage:="_pagtoMaximo", DbType:="Int NOT NULL")> _
    Public Property pagtoMaximo() As Integer
        Get
            Return Me._pagtoMaximo
        End Get
        Set(ByVal value As Integer)
            If ((Me._pagtoMaximo = value) _
                = False) Then
                Me._pagtoMaximo = value
            End If
        End Set
    End Property
End Class
