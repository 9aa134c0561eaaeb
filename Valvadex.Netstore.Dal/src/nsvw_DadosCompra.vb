' Carries one result row of dbo.nsvw_DadosCompra as a LINQ to SQL object. Each public property is
' tied by a Column attribute to the result column with its name and to the private field given as
' its Storage. When a query runs, LINQ to SQL builds the object through the parameterless
' constructor and writes column values straight into those fields, so the setters run only when
' other code assigns. Each row carries a single set of item* values beside the other columns. With
' no column marked as primary key, LINQ to SQL can read these rows but cannot insert, update or
' delete them.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' No ColumnAttribute below sets a Name, so LINQ to SQL expects each result column of
''' dbo.nsvw_DadosCompra to be named exactly like its property; renaming a property without adding a
''' Name breaks the mapping.
''' </summary>
<Table(Name:="dbo.nsvw_DadosCompra")> _
Public Class nsvw_DadosCompra
    ''' <summary>
    ''' Values loaded from the database land in these fields through the Storage arguments and never
    ''' pass through a setter, so any check or conversion added to a setter will not see queried
    ''' data.
    ''' </summary>
    Private _pedidoID As Long
    
    ''' <summary>
    ''' Nullable because the Money column allows NULL: a row with no total yields Nothing rather
    ''' than 0D, so callers must test HasValue before doing arithmetic with it.
    ''' </summary>
    Private _total As System.Nullable(Of Decimal)
    
    ''' <summary>
    ''' A Char cannot be Nothing, so an instance built directly, and not through a query, holds
    ''' ChrW(0) here until assigned.
    ''' </summary>
    Private _endEntregaTipo As Char
    
    Private _endEntregaNome As String
    
    Private _endEntregaRazaoSocial As String
    
    Private _endEntregaCpfCnpj As String
    
    Private _endEntregaRgIe As String
    
    Private _endEntregaRua As String
    
    Private _endEntregaNumero As String
    
    Private _endEntregaCompl As String
    
    Private _endEntregaBairro As String
    
    Private _endEntregaCidade As String
    
    Private _endEntregaUF As String
    
    Private _endEntregaPais As String
    
    Private _endEntregaCEP As String
    
    Private _endEntregaReferencia As String
    
    Private _endEntregaTelefone As String
    
    ''' <summary>
    ''' Filled from a SmallDateTime column, which the database keeps only to the minute, so the
    ''' seconds of a queried value are always zero.
    ''' </summary>
    Private _pedidoData As System.DateTime
    
    Private _clienteNome As String
    
    Private _clienteNomeFantasia As String
    
    Private _clienteContato As String
    
    Private _clienteCpfCnpj As String
    
    Private _clienteRgIE As String
    
    Private _clienteEndTipo As Char
    
    Private _clienteEndRua As String
    
    Private _clienteEndNumero As String
    
    Private _clienteEndCompl As String
    
    Private _clienteEndBairro As String
    
    Private _clienteEndCidade As String
    
    Private _clienteEndUF As String
    
    Private _clienteEndPais As String
    
    Private _clienteEndCEP As String
    
    Private _itemDescricao As String
    
    ''' <summary>
    ''' Integer fields for Int NOT NULL columns always receive a value from a query; on an instance
    ''' built directly they start at 0.
    ''' </summary>
    Private _itemTipo As Integer
    
    Private _itemQuantidade As Integer
    
    ''' <summary>
    ''' The two price fields are nullable like _total, so a NULL price stays distinct from a price
    ''' of zero.
    ''' </summary>
    Private _itemPrecoFinal As System.Nullable(Of Decimal)
    
    Private _itemPrecoFinalDesconto As System.Nullable(Of Decimal)
    
    Private _pagtoID As Integer
    
    Private _pedidoNumeroBoleto As Integer
    
    ''' <summary>
    ''' Declared as a plain String, but its column is NOT NULL, so only instances built outside a
    ''' query can leave it Nothing.
    ''' </summary>
    Private _pedidoCodigoTemp As String
    
    ''' <summary>
    ''' LINQ to SQL needs a public parameterless constructor to create objects while reading result
    ''' rows; removing it or making it non-public stops queries on this type from materializing.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' BigInt maps to Long. Without IsPrimaryKey, LINQ to SQL keeps no identity cache for this
    ''' type, so two rows with the same pedidoID become two separate objects instead of one shared
    ''' instance.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoID", DbType:="BigInt NOT NULL")> _
    Public Property pedidoID() As Long
        Get
            Return Me._pedidoID
        End Get
        Set
            ' Value types are compared with =, so assigning the current value is a no-op; the
            ' class raises no change events, so skipping the write has no other visible effect.
            If ((Me._pedidoID = value)  _
                        = false) Then
                Me._pedidoID = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' SQL Server money keeps four decimal places, so a queried total never has more than four
    ''' fractional digits, e.g. 12.3456; a Decimal set in code may have more.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_total", DbType:="Money")> _
    Public Property total() As System.Nullable(Of Decimal)
        Get
            Return Me._total
        End Get
        Set
            ' Nullable.Equals counts two Nothing values as equal and Nothing against any value as
            ' unequal, so changing Nothing to 0D does assign.
            If (Me._total.Equals(value) = false) Then
                Me._total = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Char(1) NOT NULL maps to Char; CanBeNull is not needed here because a value type cannot hold
    ''' Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaTipo", DbType:="Char(1) NOT NULL")> _
    Public Property endEntregaTipo() As Char
        Get
            Return Me._endEntregaTipo
        End Get
        Set
            If ((Me._endEntregaTipo = value)  _
                        = false) Then
                Me._endEntregaTipo = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CanBeNull:=false records that the column never holds NULL, but the setter still accepts
    ''' Nothing; only the database enforces the rule.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaNome", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)> _
    Public Property endEntregaNome() As String
        Get
            Return Me._endEntregaNome
        End Get
        Set
            ' The shared String.Equals compares ordinally and case-sensitively and accepts Nothing
            ' on either side, so "Rua" and "rua" count as different while Nothing against Nothing
            ' skips the write.
            If (String.Equals(Me._endEntregaNome, value) = false) Then
                Me._endEntregaNome = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This column has no NOT NULL, so unlike endEntregaNome the property can be Nothing after a
    ''' query.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaRazaoSocial", DbType:="NVarChar(100)")> _
    Public Property endEntregaRazaoSocial() As String
        Get
            Return Me._endEntregaRazaoSocial
        End Get
        Set
            If (String.Equals(Me._endEntregaRazaoSocial, value) = false) Then
                Me._endEntregaRazaoSocial = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' DbType lengths describe the database column only; neither the attribute nor the setter
    ''' checks them, so a 40-character string assigned here stays 40 characters in memory.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaCpfCnpj", DbType:="VarChar(30)")> _
    Public Property endEntregaCpfCnpj() As String
        Get
            Return Me._endEntregaCpfCnpj
        End Get
        Set
            If (String.Equals(Me._endEntregaCpfCnpj, value) = false) Then
                Me._endEntregaCpfCnpj = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaRgIe", DbType:="VarChar(30)")> _
    Public Property endEntregaRgIe() As String
        Get
            Return Me._endEntregaRgIe
        End Get
        Set
            If (String.Equals(Me._endEntregaRgIe, value) = false) Then
                Me._endEntregaRgIe = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaRua", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)> _
    Public Property endEntregaRua() As String
        Get
            Return Me._endEntregaRua
        End Get
        Set
            If (String.Equals(Me._endEntregaRua, value) = false) Then
                Me._endEntregaRua = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Stored as NVarChar(11) text, so the value is compared as a string: "10" and "010" are
    ''' different values.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaNumero", DbType:="NVarChar(11) NOT NULL", CanBeNull:=false)> _
    Public Property endEntregaNumero() As String
        Get
            Return Me._endEntregaNumero
        End Get
        Set
            If (String.Equals(Me._endEntregaNumero, value) = false) Then
                Me._endEntregaNumero = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaCompl", DbType:="NVarChar(110)")> _
    Public Property endEntregaCompl() As String
        Get
            Return Me._endEntregaCompl
        End Get
        Set
            If (String.Equals(Me._endEntregaCompl, value) = false) Then
                Me._endEntregaCompl = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaBairro", DbType:="NVarChar(72)")> _
    Public Property endEntregaBairro() As String
        Get
            Return Me._endEntregaBairro
        End Get
        Set
            If (String.Equals(Me._endEntregaBairro, value) = false) Then
                Me._endEntregaBairro = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaCidade", DbType:="NVarChar(72) NOT NULL", CanBeNull:=false)> _
    Public Property endEntregaCidade() As String
        Get
            Return Me._endEntregaCidade
        End Get
        Set
            If (String.Equals(Me._endEntregaCidade, value) = false) Then
                Me._endEntregaCidade = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' NOT NULL text like the other required address columns above; it is kept as a string up to 30
    ''' characters and is not restricted to any fixed code list by this class.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaUF", DbType:="NVarChar(30) NOT NULL", CanBeNull:=false)> _
    Public Property endEntregaUF() As String
        Get
            Return Me._endEntregaUF
        End Get
        Set
            If (String.Equals(Me._endEntregaUF, value) = false) Then
                Me._endEntregaUF = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaPais", DbType:="NVarChar(72) NOT NULL", CanBeNull:=false)> _
    Public Property endEntregaPais() As String
        Get
            Return Me._endEntregaPais
        End Get
        Set
            If (String.Equals(Me._endEntregaPais, value) = false) Then
                Me._endEntregaPais = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' VarChar(15) NOT NULL text, so any formatting characters stored in the column come back
    ''' unchanged and must be handled by the caller.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaCEP", DbType:="VarChar(15) NOT NULL", CanBeNull:=false)> _
    Public Property endEntregaCEP() As String
        Get
            Return Me._endEntregaCEP
        End Get
        Set
            If (String.Equals(Me._endEntregaCEP, value) = false) Then
                Me._endEntregaCEP = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaReferencia", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)> _
    Public Property endEntregaReferencia() As String
        Get
            Return Me._endEntregaReferencia
        End Get
        Set
            If (String.Equals(Me._endEntregaReferencia, value) = false) Then
                Me._endEntregaReferencia = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_endEntregaTelefone", DbType:="VarChar(25)")> _
    Public Property endEntregaTelefone() As String
        Get
            Return Me._endEntregaTelefone
        End Get
        Set
            If (String.Equals(Me._endEntregaTelefone, value) = false) Then
                Me._endEntregaTelefone = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Maps the SmallDateTime NOT NULL column; the property type is a non-nullable DateTime because
    ''' the column never yields NULL.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoData", DbType:="SmallDateTime NOT NULL")> _
    Public Property pedidoData() As System.DateTime
        Get
            Return Me._pedidoData
        End Get
        Set
            ' DateTime equality compares ticks only and ignores Kind, so a Local and a Utc value
            ' with the same ticks count as equal and the write is skipped.
            If ((Me._pedidoData = value)  _
                        = false) Then
                Me._pedidoData = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' NOT NULL, so every queried row supplies a value here, while the neighbouring
    ''' clienteNomeFantasia and clienteContato columns may be NULL and arrive as Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteNome", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteNomeFantasia", DbType:="NVarChar(100)")> _
    Public Property clienteNomeFantasia() As String
        Get
            Return Me._clienteNomeFantasia
        End Get
        Set
            If (String.Equals(Me._clienteNomeFantasia, value) = false) Then
                Me._clienteNomeFantasia = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteContato", DbType:="NVarChar(100)")> _
    Public Property clienteContato() As String
        Get
            Return Me._clienteContato
        End Get
        Set
            If (String.Equals(Me._clienteContato, value) = false) Then
                Me._clienteContato = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteCpfCnpj", DbType:="VarChar(30)")> _
    Public Property clienteCpfCnpj() As String
        Get
            Return Me._clienteCpfCnpj
        End Get
        Set
            If (String.Equals(Me._clienteCpfCnpj, value) = false) Then
                Me._clienteCpfCnpj = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteRgIE", DbType:="VarChar(30)")> _
    Public Property clienteRgIE() As String
        Get
            Return Me._clienteRgIE
        End Get
        Set
            If (String.Equals(Me._clienteRgIE, value) = false) Then
                Me._clienteRgIE = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Same Char(1) NOT NULL shape as endEntregaTipo; both fields are read independently and
    ''' nothing in this class ties the two values together.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndTipo", DbType:="Char(1) NOT NULL")> _
    Public Property clienteEndTipo() As Char
        Get
            Return Me._clienteEndTipo
        End Get
        Set
            If ((Me._clienteEndTipo = value)  _
                        = false) Then
                Me._clienteEndTipo = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' This column is NVarChar(110), while endEntregaRua is NVarChar(100); the lengths differ even
    ''' though the columns have the same shape.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndRua", DbType:="NVarChar(110) NOT NULL", CanBeNull:=false)> _
    Public Property clienteEndRua() As String
        Get
            Return Me._clienteEndRua
        End Get
        Set
            If (String.Equals(Me._clienteEndRua, value) = false) Then
                Me._clienteEndRua = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' VarChar(11), non-Unicode, while endEntregaNumero is NVarChar(11); the two are independent
    ''' columns.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndNumero", DbType:="VarChar(11) NOT NULL", CanBeNull:=false)> _
    Public Property clienteEndNumero() As String
        Get
            Return Me._clienteEndNumero
        End Get
        Set
            If (String.Equals(Me._clienteEndNumero, value) = false) Then
                Me._clienteEndNumero = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndCompl", DbType:="NVarChar(100)")> _
    Public Property clienteEndCompl() As String
        Get
            Return Me._clienteEndCompl
        End Get
        Set
            If (String.Equals(Me._clienteEndCompl, value) = false) Then
                Me._clienteEndCompl = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndBairro", DbType:="NVarChar(72)")> _
    Public Property clienteEndBairro() As String
        Get
            Return Me._clienteEndBairro
        End Get
        Set
            If (String.Equals(Me._clienteEndBairro, value) = false) Then
                Me._clienteEndBairro = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndCidade", DbType:="NVarChar(72) NOT NULL", CanBeNull:=false)> _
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndUF", DbType:="NVarChar(30) NOT NULL", CanBeNull:=false)> _
    Public Property clienteEndUF() As String
        Get
            Return Me._clienteEndUF
        End Get
        Set
            If (String.Equals(Me._clienteEndUF, value) = false) Then
                Me._clienteEndUF = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Char(3) is fixed-length and nullable, unlike the NVarChar(72) NOT NULL endEntregaPais; the
    ''' database pads a shorter stored value with trailing spaces, so a two-letter value is read
    ''' back as three characters.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndPais", DbType:="Char(3)")> _
    Public Property clienteEndPais() As String
        Get
            Return Me._clienteEndPais
        End Get
        Set
            If (String.Equals(Me._clienteEndPais, value) = false) Then
                Me._clienteEndPais = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndCEP", DbType:="VarChar(15) NOT NULL", CanBeNull:=false)> _
    Public Property clienteEndCEP() As String
        Get
            Return Me._clienteEndCEP
        End Get
        Set
            If (String.Equals(Me._clienteEndCEP, value) = false) Then
                Me._clienteEndCEP = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Item description column of up to 512 characters, NOT NULL, so a queried row never leaves it
    ''' Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemDescricao", DbType:="NVarChar(512) NOT NULL", CanBeNull:=false)> _
    Public Property itemDescricao() As String
        Get
            Return Me._itemDescricao
        End Get
        Set
            If (String.Equals(Me._itemDescricao, value) = false) Then
                Me._itemDescricao = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' itemTipo and itemQuantidade are Int NOT NULL; a value of 0 means the column held 0, because
    ''' NULL cannot occur for them.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemTipo", DbType:="Int NOT NULL")> _
    Public Property itemTipo() As Integer
        Get
            Return Me._itemTipo
        End Get
        Set
            If ((Me._itemTipo = value)  _
                        = false) Then
                Me._itemTipo = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemQuantidade", DbType:="Int NOT NULL")> _
    Public Property itemQuantidade() As Integer
        Get
            Return Me._itemQuantidade
        End Get
        Set
            If ((Me._itemQuantidade = value)  _
                        = false) Then
                Me._itemQuantidade = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Nullable Money, so either price may be Nothing independently of the other.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemPrecoFinal", DbType:="Money")> _
    Public Property itemPrecoFinal() As System.Nullable(Of Decimal)
        Get
            Return Me._itemPrecoFinal
        End Get
        Set
            ' Uses Nullable.Equals, so an unchanged Nothing or an equal amount skips the write.
            If (Me._itemPrecoFinal.Equals(value) = false) Then
                Me._itemPrecoFinal = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemPrecoFinalDesconto", DbType:="Money")> _
    Public Property itemPrecoFinalDesconto() As System.Nullable(Of Decimal)
        Get
            Return Me._itemPrecoFinalDesconto
        End Get
        Set
            If (Me._itemPrecoFinalDesconto.Equals(value) = false) Then
                Me._itemPrecoFinalDesconto = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Int NOT NULL columns map to plain Integer, so this value and pedidoNumeroBoleto below are
    ''' never Nothing.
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoNumeroBoleto", DbType:="Int NOT NULL")> _
    Public Property pedidoNumeroBoleto() As Integer
        Get
            Return Me._pedidoNumeroBoleto
        End Get
        Set
            If ((Me._pedidoNumeroBoleto = value)  _
                        = false) Then
                Me._pedidoNumeroBoleto = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' VarChar(50) NOT NULL text, compared ordinally in the setter like the other strings.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoCodigoTemp", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)> _
    Public Property pedidoCodigoTemp() As String
        Get
            Return Me._pedidoCodigoTemp
        End Get
        Set
            If (String.Equals(Me._pedidoCodigoTemp, value) = false) Then
                Me._pedidoCodigoTemp = value
            End If
        End Set
    End Property
End Class
