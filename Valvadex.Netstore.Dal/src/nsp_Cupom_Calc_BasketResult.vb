''' <summary>
''' Carries one row of a LINQ to SQL stored-procedure result with the same five column names and
''' types as nsp_Cupom_CalcResult, but as a separate type, so an instance of one cannot be assigned
''' to a variable of the other. Storage in each ColumnAttribute makes materialization write the
''' private fields directly. Each setter compares with the current value first and assigns only when
''' they differ.
''' </summary>
Public Class nsp_Cupom_Calc_BasketResult

    Private _cupomOk As System.Nullable(Of Boolean)

    Private _cupomMsg As String

    Private _cupomValor As System.Nullable(Of Decimal)

    Private _cupomFreteGratis As System.Nullable(Of Boolean)

    Private _cupomFreteGratisBonus As System.Nullable(Of Decimal)

    Public Sub New()
        MyBase.New
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomOk", DbType:="Bit")>  _
    Public Property cupomOk() As System.Nullable(Of Boolean)
        Get
            Return Me._cupomOk
        End Get
        Set
            ' An empty Nullable passed to Equals boxes to Nothing and compares equal to an empty
            ' field, while a stored False against an incoming True counts as a difference and is
            ' written.
            If (Me._cupomOk.Equals(value) = false) Then
                Me._cupomOk = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomMsg", DbType:="NVarChar(3000)")>  _
    Public Property cupomMsg() As String
        Get
            Return Me._cupomMsg
        End Get
        Set
            ' The shared String.Equals accepts Nothing on either side and compares ordinally, so
            ' "ok" replacing "OK" is written.
            If (String.Equals(Me._cupomMsg, value) = false) Then
                Me._cupomMsg = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomValor", DbType:="Money")>  _
    Public Property cupomValor() As System.Nullable(Of Decimal)
        Get
            Return Me._cupomValor
        End Get
        Set
            If (Me._cupomValor.Equals(value) = false) Then
                Me._cupomValor = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomFreteGratis", DbType:="Bit")>  _
    Public Property cupomFreteGratis() As System.Nullable(Of Boolean)
        Get
            Return Me._cupomFreteGratis
        End Get
        Set
            If (Me._cupomFreteGratis.Equals(value) = false) Then
                Me._cupomFreteGratis = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomFreteGratisBonus", DbType:="Money")>  _
    Public Property cupomFreteGratisBonus() As System.Nullable(Of Decimal)
        Get
            Return Me._cupomFreteGratisBonus
        End Get
        Set
            If (Me._cupomFreteGratisBonus.Equals(value) = false) Then
                Me._cupomFreteGratisBonus = value
             End If
        End Set
    End Property
End Class
