''' <summary>
''' Represents one row of a LINQ to SQL stored-procedure result. The row holds two identifiers, a
''' name, two Money amounts, a priority, a start and end SmallDateTime, and two integer bounds. All
''' ten columns are NOT NULL and map to non-nullable .NET types, so a NULL returned in any of them
''' cannot be held in its field. LINQ to SQL writes through the Storage fields, and the setters do a
''' plain compare-then-assign.
''' </summary>
Public Class nsp_GetRegrasDescontoVistaResult

    Private _regraPagtoID As Integer

    Private _pagtoID As Integer

    Private _pagtoNome As String

    Private _regraParcMinima As Decimal

    Private _regraParcDesconto As Decimal

    Private _regraPagtoPrioridade As Integer

    ''' <summary>
    ''' Values read from a SmallDateTime column carry no seconds, because that type rounds to the
    ''' minute, but a Date set in code may still carry them.
    ''' </summary>
    Private _regraPagtoDataIni As Date

    Private _regraPagtoDataFim As Date

    Private _pagtoMinimo As Integer

    Private _pagtoMaximo As Integer

    Public Sub New()
        MyBase.New
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoID", DbType:="Int NOT NULL")>  _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoID", DbType:="Int NOT NULL")>  _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoNome", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)>  _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcMinima", DbType:="Money NOT NULL")>  _
    Public Property regraParcMinima() As Decimal
        Get
            Return Me._regraParcMinima
        End Get
        Set
            ' Money compares by numeric value, so 0.10 and 0.1000 are equal and the assignment is
            ' skipped.
            If ((Me._regraParcMinima = value)  _
                        = false) Then
                Me._regraParcMinima = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraParcDesconto", DbType:="Money NOT NULL")>  _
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
    ''' Only the integer is stored, and the class neither sorts nor selects rows by it.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoPrioridade", DbType:="Int NOT NULL")>  _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoDataIni", DbType:="SmallDateTime NOT NULL")>  _
    Public Property regraPagtoDataIni() As Date
        Get
            Return Me._regraPagtoDataIni
        End Get
        Set
            ' Date equality compares ticks only, so a value that differs just in DateTimeKind is
            ' treated as equal and not written.
            If ((Me._regraPagtoDataIni = value)  _
                        = false) Then
                Me._regraPagtoDataIni = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_regraPagtoDataFim", DbType:="SmallDateTime NOT NULL")>  _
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

    ''' <summary>
    ''' pagtoMinimo and pagtoMaximo are independent integers, and nothing in the class relates one
    ''' to the other.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoMinimo", DbType:="Int NOT NULL")>  _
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoMaximo", DbType:="Int NOT NULL")>  _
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
