' Maps each row of the database object dbo.nsvw_ProdutosDetalhes onto one flat LINQ to SQL object.
' The object holds the product's own columns alongside availability (dispo), region,
' freight-region and department columns. A DataContext query creates each instance through the
' parameterless constructor and fills the private fields named by each Column attribute's Storage.
' Callers then read the values through the property getters. No member is marked IsPrimaryKey, so
' LINQ to SQL can query this class but refuses inserts, updates and deletes for it. Instances
' share no state and need no call order.
Imports System
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_ProdutosDetalhes")> _
Partial Public Class nsvw_ProdutosDetalhe

    ''' <summary>
    ''' LINQ to SQL writes this backing field directly when it loads a row. Until a row or a setter
    ''' fills them, every field here holds its type default: 0, False, Nothing or Date.MinValue.
    ''' </summary>
    Private _produtoID As Integer

    ''' <summary>
    ''' Nullable, so a NULL parent column loads as Nothing. A plain Integer here would make LINQ to
    ''' SQL throw on that row.
    ''' </summary>
    Private _produtoParentID As System.Nullable(Of Integer)

    ''' <summary>
    ''' VarChar(25) is non-Unicode and limited to 25 characters in the column. Nothing in this class
    ''' truncates or checks length in memory.
    ''' </summary>
    Private _produtoSKU As String

    Private _produtoPartNumber As String

    Private _produtoTipo As Integer

    ''' <summary>
    ''' NVarChar is Unicode, unlike the VarChar SKU and part number, so accented names keep every
    ''' character.
    ''' </summary>
    Private _produtoNome As String

    ''' <summary>
    ''' Has neither NOT NULL nor CanBeNull:=false, so Nothing is a normal value here and readers
    ''' must handle it.
    ''' </summary>
    Private _produtoDescricao As String

    Private _produtoTemplate As String

    Private _produtoTemplatePictureSize As Integer

    Private _produtoTextoInterno As String

    ''' <summary>
    ''' The weight field and the dimension fields below map Int columns, so they hold whole numbers
    ''' only. The class converts no units.
    ''' </summary>
    Private _produtoPeso As Integer

    Private _produtoAltura As Integer

    Private _produtoLargura As Integer

    ''' <summary>
    ''' Bit columns map to Boolean: a stored 1 becomes True and 0 becomes False.
    ''' </summary>
    Private _produtoEstoqueManager As Boolean

    Private _produtoEstoque As Integer

    Private _produtoEstoqueMinimo As Integer

    Private _produtoEstoqueExibir As Boolean

    Private _produtoMaxCompra As Integer

    Private _produtoPontosTroca As Integer

    Private _produtoAllowReviews As Boolean

    Private _produtoCanBuyAlone As Boolean

    Private _produtoBuyButtonType As Integer

    Private _produtoRegiaoID As Integer

    Private _regraPagtoID As Integer

    Private _freteRegiaoID As Integer

    Private _dispoID As Integer

    Private _colorID As Integer

    Private _attributeID As Integer

    ''' <summary>
    ''' Dates start at Date.MinValue until loaded. That value lies before 1900-01-01, the earliest
    ''' value a SmallDateTime column can hold.
    ''' </summary>
    Private _produtoNewFromDate As Date

    Private _produtoNewToDate As Date

    Private _produtoComprimento As Integer

    Private _dispoTexto As String

    Private _dispoObs As String

    Private _produtoRegiaoDescr As String

    Private _produtoRegiaoAviso As String

    Private _freteRegiaoDescricao As String

    ''' <summary>
    ''' Mirrors a Money column, which keeps four decimal places and fits within Decimal's range.
    ''' </summary>
    Private _freteRegiaoMinCompra As Decimal

    Private _freteRegiaoDataIni As Date

    Private _freteRegiaoDataFim As Date

    Private _freteRegiaoIcone As String

    ''' <summary>
    ''' Nullable like produtoParentID, so a row with no department loads Nothing here instead of
    ''' failing. departNome and departNavigateUrl are nullable strings as well.
    ''' </summary>
    Private _departID As System.Nullable(Of Integer)

    Private _departNome As String

    Private _departNavigateUrl As String

    Private _produtoEdicaoLimitada As Boolean

    ''' <summary>
    ''' LINQ to SQL needs this public parameterless constructor to create one instance per row
    ''' before filling its storage fields.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Storage points LINQ to SQL at the private field, so loading a row bypasses the setter below.
    ''' DbType only describes the column to LINQ to SQL and runs no check in memory.
    ''' </summary>
    <Column(Storage:="_produtoID", DbType:="Int NOT NULL")>  _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set
            ' The setter skips the assignment when the new value equals the stored one. No change
            ' event is raised, so the visible result is the same as a plain assignment. Every
            ' setter in this class follows this pattern.
            If ((Me._produtoID = value)  _
                        = false) Then
                Me._produtoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoParentID", DbType:="Int")>  _
    Public Property produtoParentID() As System.Nullable(Of Integer)
        Get
            Return Me._produtoParentID
        End Get
        Set
            ' Nullable(Of Integer).Equals works even when the field is Nothing, because Nullable
            ' is a structure. Nothing against Nothing is equal and the write is skipped. Nothing
            ' against 7 is unequal, so 7 is stored.
            If (Me._produtoParentID.Equals(value) = false) Then
                Me._produtoParentID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' CanBeNull:=false together with NOT NULL tells LINQ to SQL the column is required. The
    ''' property itself still accepts Nothing when code sets it.
    ''' </summary>
    <Column(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=false)>  _
    Public Property produtoSKU() As String
        Get
            Return Me._produtoSKU
        End Get
        Set
            ' The shared String.Equals compares ordinally and accepts Nothing on either side.
            ' "abc" and "ABC" differ, so the new casing is stored. Nothing and Nothing match.
            ' Nothing and "" differ, so setting "" over Nothing stores the empty string.
            If (String.Equals(Me._produtoSKU, value) = false) Then
                Me._produtoSKU = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoPartNumber", DbType:="VarChar(25) NOT NULL", CanBeNull:=false)>  _
    Public Property produtoPartNumber() As String
        Get
            Return Me._produtoPartNumber
        End Get
        Set
            If (String.Equals(Me._produtoPartNumber, value) = false) Then
                Me._produtoPartNumber = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' An Int NOT NULL column maps to a non-nullable Integer. If a NULL ever arrives in such a
    ''' column, LINQ to SQL throws rather than substituting 0.
    ''' </summary>
    <Column(Storage:="_produtoTipo", DbType:="Int NOT NULL")>  _
    Public Property produtoTipo() As Integer
        Get
            Return Me._produtoTipo
        End Get
        Set
            If ((Me._produtoTipo = value)  _
                        = false) Then
                Me._produtoTipo = value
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

    ''' <summary>
    ''' A required VarChar(25) like the SKU. An empty string satisfies CanBeNull:=false; only
    ''' Nothing does not.
    ''' </summary>
    <Column(Storage:="_produtoTemplate", DbType:="VarChar(25) NOT NULL", CanBeNull:=false)>  _
    Public Property produtoTemplate() As String
        Get
            Return Me._produtoTemplate
        End Get
        Set
            If (String.Equals(Me._produtoTemplate, value) = false) Then
                Me._produtoTemplate = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoTemplatePictureSize", DbType:="Int NOT NULL")>  _
    Public Property produtoTemplatePictureSize() As Integer
        Get
            Return Me._produtoTemplatePictureSize
        End Get
        Set
            If ((Me._produtoTemplatePictureSize = value)  _
                        = false) Then
                Me._produtoTemplatePictureSize = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' An optional Unicode column of up to 100 characters, so it may load as Nothing.
    ''' </summary>
    <Column(Storage:="_produtoTextoInterno", DbType:="NVarChar(100)")>  _
    Public Property produtoTextoInterno() As String
        Get
            Return Me._produtoTextoInterno
        End Get
        Set
            If (String.Equals(Me._produtoTextoInterno, value) = false) Then
                Me._produtoTextoInterno = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoPeso", DbType:="Int NOT NULL")>  _
    Public Property produtoPeso() As Integer
        Get
            Return Me._produtoPeso
        End Get
        Set
            If ((Me._produtoPeso = value)  _
                        = false) Then
                Me._produtoPeso = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoAltura", DbType:="Int NOT NULL")>  _
    Public Property produtoAltura() As Integer
        Get
            Return Me._produtoAltura
        End Get
        Set
            If ((Me._produtoAltura = value)  _
                        = false) Then
                Me._produtoAltura = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoLargura", DbType:="Int NOT NULL")>  _
    Public Property produtoLargura() As Integer
        Get
            Return Me._produtoLargura
        End Get
        Set
            If ((Me._produtoLargura = value)  _
                        = false) Then
                Me._produtoLargura = value
            End If
        End Set
    End Property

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

    ''' <summary>
    ''' Nothing in this class relates produtoEstoque to produtoEstoqueMinimo or produtoMaxCompra.
    ''' Each value is stored exactly as read, including negatives.
    ''' </summary>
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

    <Column(Storage:="_produtoEstoqueExibir", DbType:="Bit NOT NULL")>  _
    Public Property produtoEstoqueExibir() As Boolean
        Get
            Return Me._produtoEstoqueExibir
        End Get
        Set
            If ((Me._produtoEstoqueExibir = value)  _
                        = false) Then
                Me._produtoEstoqueExibir = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoMaxCompra", DbType:="Int NOT NULL")>  _
    Public Property produtoMaxCompra() As Integer
        Get
            Return Me._produtoMaxCompra
        End Get
        Set
            If ((Me._produtoMaxCompra = value)  _
                        = false) Then
                Me._produtoMaxCompra = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoPontosTroca", DbType:="Int NOT NULL")>  _
    Public Property produtoPontosTroca() As Integer
        Get
            Return Me._produtoPontosTroca
        End Get
        Set
            If ((Me._produtoPontosTroca = value)  _
                        = false) Then
                Me._produtoPontosTroca = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoAllowReviews", DbType:="Bit NOT NULL")>  _
    Public Property produtoAllowReviews() As Boolean
        Get
            Return Me._produtoAllowReviews
        End Get
        Set
            If ((Me._produtoAllowReviews = value)  _
                        = false) Then
                Me._produtoAllowReviews = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoCanBuyAlone", DbType:="Bit NOT NULL")>  _
    Public Property produtoCanBuyAlone() As Boolean
        Get
            Return Me._produtoCanBuyAlone
        End Get
        Set
            If ((Me._produtoCanBuyAlone = value)  _
                        = false) Then
                Me._produtoCanBuyAlone = value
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

    <Column(Storage:="_produtoRegiaoID", DbType:="Int NOT NULL")>  _
    Public Property produtoRegiaoID() As Integer
        Get
            Return Me._produtoRegiaoID
        End Get
        Set
            If ((Me._produtoRegiaoID = value)  _
                        = false) Then
                Me._produtoRegiaoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_regraPagtoID", DbType:="Int NOT NULL")>  _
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

    <Column(Storage:="_freteRegiaoID", DbType:="Int NOT NULL")>  _
    Public Property freteRegiaoID() As Integer
        Get
            Return Me._freteRegiaoID
        End Get
        Set
            If ((Me._freteRegiaoID = value)  _
                        = false) Then
                Me._freteRegiaoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_dispoID", DbType:="Int NOT NULL")>  _
    Public Property dispoID() As Integer
        Get
            Return Me._dispoID
        End Get
        Set
            If ((Me._dispoID = value)  _
                        = false) Then
                Me._dispoID = value
            End If
        End Set
    End Property

    <Column(Storage:="_colorID", DbType:="Int NOT NULL")>  _
    Public Property colorID() As Integer
        Get
            Return Me._colorID
        End Get
        Set
            If ((Me._colorID = value)  _
                        = false) Then
                Me._colorID = value
            End If
        End Set
    End Property

    <Column(Storage:="_attributeID", DbType:="Int NOT NULL")>  _
    Public Property attributeID() As Integer
        Get
            Return Me._attributeID
        End Get
        Set
            If ((Me._attributeID = value)  _
                        = false) Then
                Me._attributeID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime keeps minute precision from 1900-01-01 through 2079-06-06, so loaded values
    ''' always have zero seconds.
    ''' </summary>
    <Column(Storage:="_produtoNewFromDate", DbType:="SmallDateTime NOT NULL")>  _
    Public Property produtoNewFromDate() As Date
        Get
            Return Me._produtoNewFromDate
        End Get
        Set
            ' Date equality compares ticks and ignores Kind. A Utc value and a Local value with
            ' the same ticks count as equal, so the write is skipped and the old Kind stays.
            If ((Me._produtoNewFromDate = value)  _
                        = false) Then
                Me._produtoNewFromDate = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoNewToDate", DbType:="SmallDateTime NOT NULL")>  _
    Public Property produtoNewToDate() As Date
        Get
            Return Me._produtoNewToDate
        End Get
        Set
            If ((Me._produtoNewToDate = value)  _
                        = false) Then
                Me._produtoNewToDate = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoComprimento", DbType:="Int NOT NULL")>  _
    Public Property produtoComprimento() As Integer
        Get
            Return Me._produtoComprimento
        End Get
        Set
            If ((Me._produtoComprimento = value)  _
                        = false) Then
                Me._produtoComprimento = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Required availability text, capped at 50 Unicode characters. The matching dispoObs below is
    ''' optional and may be Nothing.
    ''' </summary>
    <Column(Storage:="_dispoTexto", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property dispoTexto() As String
        Get
            Return Me._dispoTexto
        End Get
        Set
            If (String.Equals(Me._dispoTexto, value) = false) Then
                Me._dispoTexto = value
            End If
        End Set
    End Property

    <Column(Storage:="_dispoObs", DbType:="NVarChar(1024)")>  _
    Public Property dispoObs() As String
        Get
            Return Me._dispoObs
        End Get
        Set
            If (String.Equals(Me._dispoObs, value) = false) Then
                Me._dispoObs = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Required region description. The produtoRegiaoAviso that follows is optional and may load as
    ''' Nothing.
    ''' </summary>
    <Column(Storage:="_produtoRegiaoDescr", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
    Public Property produtoRegiaoDescr() As String
        Get
            Return Me._produtoRegiaoDescr
        End Get
        Set
            If (String.Equals(Me._produtoRegiaoDescr, value) = false) Then
                Me._produtoRegiaoDescr = value
            End If
        End Set
    End Property

    <Column(Storage:="_produtoRegiaoAviso", DbType:="NVarChar(1024)")>  _
    Public Property produtoRegiaoAviso() As String
        Get
            Return Me._produtoRegiaoAviso
        End Get
        Set
            If (String.Equals(Me._produtoRegiaoAviso, value) = false) Then
                Me._produtoRegiaoAviso = value
            End If
        End Set
    End Property

    <Column(Storage:="_freteRegiaoDescricao", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false)>  _
    Public Property freteRegiaoDescricao() As String
        Get
            Return Me._freteRegiaoDescricao
        End Get
        Set
            If (String.Equals(Me._freteRegiaoDescricao, value) = false) Then
                Me._freteRegiaoDescricao = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Decimal holds the Money value without the rounding error a Double would add.
    ''' </summary>
    <Column(Storage:="_freteRegiaoMinCompra", DbType:="Money NOT NULL")>  _
    Public Property freteRegiaoMinCompra() As Decimal
        Get
            Return Me._freteRegiaoMinCompra
        End Get
        Set
            ' Decimal equality ignores scale, so 10.5 and 10.50 compare equal. Setting 10.50 over
            ' 10.5 therefore keeps the stored 10.5 with its original scale.
            If ((Me._freteRegiaoMinCompra = value)  _
                        = false) Then
                Me._freteRegiaoMinCompra = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' This class does not check that freteRegiaoDataIni falls on or before freteRegiaoDataFim.
    ''' Both dates are stored as loaded.
    ''' </summary>
    <Column(Storage:="_freteRegiaoDataIni", DbType:="SmallDateTime NOT NULL")>  _
    Public Property freteRegiaoDataIni() As Date
        Get
            Return Me._freteRegiaoDataIni
        End Get
        Set
            If ((Me._freteRegiaoDataIni = value)  _
                        = false) Then
                Me._freteRegiaoDataIni = value
            End If
        End Set
    End Property

    <Column(Storage:="_freteRegiaoDataFim", DbType:="SmallDateTime NOT NULL")>  _
    Public Property freteRegiaoDataFim() As Date
        Get
            Return Me._freteRegiaoDataFim
        End Get
        Set
            If ((Me._freteRegiaoDataFim = value)  _
                        = false) Then
                Me._freteRegiaoDataFim = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A required non-Unicode string of up to 50 characters. Unlike the other freight text, it is
    ''' VarChar rather than NVarChar.
    ''' </summary>
    <Column(Storage:="_freteRegiaoIcone", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
    Public Property freteRegiaoIcone() As String
        Get
            Return Me._freteRegiaoIcone
        End Get
        Set
            If (String.Equals(Me._freteRegiaoIcone, value) = false) Then
                Me._freteRegiaoIcone = value
            End If
        End Set
    End Property

    <Column(Storage:="_departID", DbType:="Int")>  _
    Public Property departID() As System.Nullable(Of Integer)
        Get
            Return Me._departID
        End Get
        Set
            ' Uses the same Nullable comparison as produtoParentID, so Nothing-to-Nothing writes
            ' are skipped.
            If (Me._departID.Equals(value) = false) Then
                Me._departID = value
            End If
        End Set
    End Property

    <Column(Storage:="_departNome", DbType:="NVarChar(50)")>  _
    Public Property departNome() As String
        Get
            Return Me._departNome
        End Get
        Set
            If (String.Equals(Me._departNome, value) = false) Then
                Me._departNome = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Optional VarChar(255). Being non-Unicode, it differs from the NVarChar departNome above.
    ''' </summary>
    <Column(Storage:="_departNavigateUrl", DbType:="VarChar(255)")>  _
    Public Property departNavigateUrl() As String
        Get
            Return Me._departNavigateUrl
        End Get
        Set
            If (String.Equals(Me._departNavigateUrl, value) = false) Then
                Me._departNavigateUrl = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The last Bit NOT NULL column. Like the other Booleans, it reads as False until a row
    ''' supplies a value.
    ''' </summary>
    <Column(Storage:="_produtoEdicaoLimitada", DbType:="Bit NOT NULL")>  _
    Public Property produtoEdicaoLimitada() As Boolean
        Get
            Return Me._produtoEdicaoLimitada
        End Get
        Set
            If ((Me._produtoEdicaoLimitada = value)  _
                        = false) Then
                Me._produtoEdicaoLimitada = value
            End If
        End Set
    End Property
End Class
