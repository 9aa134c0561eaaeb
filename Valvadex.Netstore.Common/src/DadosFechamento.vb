''' <summary>
''' Holds values in auto-implemented properties with no logic or validation, so each numeric
''' property stays zero, UpdateRecibo stays False and each string stays Nothing until a caller sets
''' it.
''' </summary>
Public Class DadosFechamento
    Property PedidoId As Int64
    Property DadosAcesso As String
    Property PagamentoId As Integer
    Property PagtoDepositoBanco As Integer
    Property AdValorem As Double
    Property UpdateRecibo As Boolean
    Property PedidoPagtoParcelas As Integer
    Property PedidoPagtoParcelaValor As Decimal
    Property PedidoPagtoTaxaJuros As Decimal
    Property PedidoPagtoDesconto As Decimal
    Property PedidoPagtoPercentualDesconto As Decimal
    Property PedidoIPAddress As String
End Class
