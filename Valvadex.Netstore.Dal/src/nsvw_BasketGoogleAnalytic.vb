' Maps each row of the view dbo.nsvw_BasketGoogleAnalytics onto one nsvw_BasketGoogleAnalytic
' object through LINQ to SQL attributes. LINQ to SQL writes each column straight into the private
' field named by its Storage argument, so the property setters run only when other code assigns
' them. No column is marked IsPrimaryKey, so LINQ to SQL has no identity for these rows and cannot
' submit inserts, updates or deletes through this class. Columns declared NOT NULL map to
' non-nullable .NET types, and nullable columns map to Nullable(Of T).
Imports System.Data.Linq.Mapping
Imports System.Data.Linq
 
<Table(Name:="dbo.nsvw_BasketGoogleAnalytics")> _
Public Class nsvw_BasketGoogleAnalytic
    
    ''' <summary>
    ''' Filled from a BigInt column, so it is a Long. A NULL there would make LINQ to SQL throw
    ''' while reading, because Long cannot hold Nothing.
    ''' </summary>
    Private _pedidoID As Long
    
    Private _produtoSKU As String
    
    Private _itemDescricao As String
    
    Private _itemQuantidade As Integer
    
    Private _itemPrecoFinal As System.Nullable(Of Decimal)
    
    Private _itemPrecoFinalDesconto As System.Nullable(Of Decimal)
    
    Private _departNome As String
    
    Private _adicionalValor As Decimal
    
    Private _descontoValor As Decimal
    
    Private _total As System.Nullable(Of Decimal)
    
    Private _clienteEndCidade As String
    
    Private _clienteEndUF As String
    
    ''' <summary>
    ''' MyBase.New only runs the Object constructor, so each field keeps its .NET default (0, or
    ''' Nothing for strings and Nullable fields) until it is filled.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_pedidoID", DbType:="BigInt NOT NULL")> _
    Public Property pedidoID() As Long
        Get
            Return Me._pedidoID
        End Get
        Set
            ' Each setter compares first and stores only a value that differs. Nothing else
            ' happens on a change, because the class raises no change events.
            If ((Me._pedidoID = value)  _
                        = false) Then
                Me._pedidoID = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoSKU", DbType:="VarChar(25) NOT NULL", CanBeNull:=false)> _
    Public Property produtoSKU() As String
        Get
            Return Me._produtoSKU
        End Get
        Set
            ' String.Equals is ordinal and case-sensitive. So "abc" replacing "ABC" is stored,
            ' while Nothing and an empty string count as different values.
            If ([String].Equals(Me._produtoSKU, value) = false) Then
                Me._produtoSKU = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' NVarChar(512) holds Unicode text, unlike the VarChar SKU column above. The length only
    ''' describes the column; the setter does not check it.
    ''' </summary>
    <Column(Storage:="_itemDescricao", DbType:="NVarChar(512) NOT NULL", CanBeNull:=false)> _
    Public Property itemDescricao() As String
        Get
            Return Me._itemDescricao
        End Get
        Set
            If ([String].Equals(Me._itemDescricao, value) = false) Then
                Me._itemDescricao = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_itemQuantidade", DbType:="Int NOT NULL")> _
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
    ''' A Money column that allows NULL maps to Nullable(Of Decimal). Money keeps four decimal
    ''' places, so 12.34567 is held by the column as 12.3457.
    ''' </summary>
    <Column(Storage:="_itemPrecoFinal", DbType:="Money")> _
    Public Property itemPrecoFinal() As System.Nullable(Of Decimal)
        Get
            Return Me._itemPrecoFinal
        End Get
        Set
            ' Nullable Equals treats two empty values as equal, so setting Nothing over Nothing is
            ' skipped. Nothing against 0 counts as a change.
            If (Me._itemPrecoFinal.Equals(value) = false) Then
                Me._itemPrecoFinal = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_itemPrecoFinalDesconto", DbType:="Money")> _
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
    
    <Column(Storage:="_departNome", DbType:="NVarChar(50)")> _
    Public Property departNome() As String
        Get
            Return Me._departNome
        End Get
        Set
            If ([String].Equals(Me._departNome, value) = false) Then
                Me._departNome = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Unlike the nullable price columns, adicionalValor and descontoValor are NOT NULL. They hold
    ''' 0 rather than Nothing on a new object.
    ''' </summary>
    <Column(Storage:="_adicionalValor", DbType:="Money NOT NULL")> _
    Public Property adicionalValor() As Decimal
        Get
            Return Me._adicionalValor
        End Get
        Set
            ' Decimal equality ignores trailing zeros. With 1.0 stored, setting 1.00 is seen as
            ' equal, so the field keeps the scale of 1.0.
            If ((Me._adicionalValor = value)  _
                        = false) Then
                Me._adicionalValor = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_descontoValor", DbType:="Money NOT NULL")> _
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
    
    <Column(Storage:="_total", DbType:="Money")> _
    Public Property total() As System.Nullable(Of Decimal)
        Get
            Return Me._total
        End Get
        Set
            If (Me._total.Equals(value) = false) Then
                Me._total = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CanBeNull:=false records the column as NOT NULL. The String type itself still lets Nothing
    ''' be assigned through this setter.
    ''' </summary>
    <Column(Storage:="_clienteEndCidade", DbType:="NVarChar(72) NOT NULL", CanBeNull:=false)> _
    Public Property clienteEndCidade() As String
        Get
            Return Me._clienteEndCidade
        End Get
        Set
            If ([String].Equals(Me._clienteEndCidade, value) = false) Then
                Me._clienteEndCidade = value
            End If
        End Set
    End Property
    
    <Column(Storage:="_clienteEndUF", DbType:="NVarChar(30) NOT NULL", CanBeNull:=false)> _
    Public Property clienteEndUF() As String
        Get
            Return Me._clienteEndUF
        End Get
        Set
            If ([String].Equals(Me._clienteEndUF, value) = false) Then
                Me._clienteEndUF = value
            End If
        End Set
    End Property
End Class
