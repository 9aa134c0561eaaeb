Imports Valvadex.Netstore.BusinessLogic

''' <summary>
''' Checks the shared classes that store payment-gateway returns. Bradesco writes its Sps returns
''' into Tb_Pedidos_Pagamentos and reads them back into shared properties, and RedecardManager does
''' the same with its RC_ columns. Bradesco names an order either by its temporary code ("T" plus
''' the id in 21 digits, as AddOrder sets it) or by the plain id. An unknown order or a missing
''' payment row gives -1 or False, and RedecardManager also sets ErrorMessage.
''' </summary>
Public Class BradescoTests
    Inherits OrdersTestBase

    ''' <summary>
    ''' Temporary code of order 1, built the same way AddOrder builds pedidoCodigoTemp.
    ''' </summary>
    Private Shared ReadOnly Temp1 As String = "T" & 1L.ToString("D21")

    ''' <summary>
    ''' Tests pass several columns joined with '|' so one query checks them all on order 1's payment
    ''' row.
    ''' </summary>
    Private Shared Function Payment(ByVal columns As String) As String
        Return CStr(Scalar("SELECT " & columns & " FROM Tb_Pedidos_Pagamentos WHERE pedidoID = 1"))
    End Function

    <Fact>
    Public Sub CardReturnIsStoredAndReadBack()
        ClearOrderTables()
        AddCustomer(5)
        AddOrder(1, 5)

        ' A 0 return means the card return was saved, here with 3 instalments and a total of
        ' 99.99.
        Assert.Equal(0, Bradesco.SpsSalvaRetornoCartoes(Temp1, "loja1", "COD9", "BradescoVisa", "ANA S", "ana@x.com", 3, 33.33D, 99.99D, 30, "assinatura", 1))

        ' The method is stored as the card type with a space inserted, and the decimal total reads
        ' back with four places.
        Assert.Equal("Bradesco Visa|BradescoVisa|3|99.9900|assinatura", Payment("pedidoPagtoSPSmetodoPagto + '|' + pedidoPagtoSPScctype + '|' + " &
                     "CAST(pedidoPagtoSPSnumparc AS varchar) + '|' + CAST(pedidoPagtoSPSvaltotal AS varchar) + '|' + pedidoPagtoSPSassinatura"))
        ' Looking up by temporary code fills PedidoId and the SpsRecover properties.
        Assert.Equal(0, Bradesco.SpsRecuperaDadosPedido(Temp1))
        Assert.Equal({"1", "5", "False", "False"}, {Bradesco.PedidoId.ToString(), Bradesco.SpsRecoverPedidoClienteID.ToString(),
                     Bradesco.SpsRecoverPedidoPagtoFinalizado.ToString(), Bradesco.SpsRecoverPedidoReciboCliente.ToString()})
        Assert.Equal(OrderManager.GetOrder(1).pedidoCodigo.ToString(), Bradesco.SpsRecoverPedidoCodigo)
        ' Sets the receipt flag for order 1 owned by customer 5 and writes the text to
        ' Tb_Pedidos_Detalhes.
        Assert.Equal(0, Bradesco.AtualizaRecibo(1, 5, True, "Pago no Bradesco"))
        ' The lookup also accepts the plain order id.
        Assert.Equal(0, Bradesco.SpsRecuperaDadosPedido("1"))
        Assert.True(Bradesco.SpsRecoverPedidoReciboCliente)
        Assert.Equal("Pago no Bradesco", Scalar("SELECT pedidoDetalheDescr FROM Tb_Pedidos_Detalhes WHERE pedidoID = 1"))
    End Sub

    <Fact>
    Public Sub FinancingAndTransferReturnsAndUnknownOrders()
        ClearOrderTables()
        AddCustomer(5)
        AddOrder(1, 5)
        AddOrder(2)
        ' Order 2 loses its payment row, so it exists but cannot take a return.
        Execute("DELETE FROM Tb_Pedidos_Pagamentos WHERE pedidoID = 2")

        ' Financing accepts the plain id and sets method and card type to the same fixed label.
        Assert.Equal(0, Bradesco.SpsSalvaRetornoFinanciamento("1", "loja1", "PF123", "BOL456", 500D, "assinatura"))
        Assert.Equal("Financiamento Bradesco|Financiamento Bradesco|PF123|BOL456", Payment("pedidoPagtoSPSmetodoPagto + '|' + pedidoPagtoSPScctype + '|' + " &
                     "pedidoPagtoSPSprotocoloFin + '|' + pedidoPagtoSPSboletoFin"))
        ' For transfers the type passed in fills both method and card type, and the transfer
        ' protocol goes to the column financing uses for its protocol.
        Assert.Equal(0, Bradesco.SpsSalvaRetornoTransferencia(Temp1, "loja1", "COD7", "Transferencia", 1, 500D, 500D, "assinatura", "PT789"))
        Assert.Equal("Transferencia|Transferencia|PT789|COD7", Payment("pedidoPagtoSPSmetodoPagto + '|' + pedidoPagtoSPScctype + '|' + " &
                     "pedidoPagtoSPSprotocoloFin + '|' + pedidoPagtoSPScod"))

        ' An unknown temporary code, the order without a payment row, an unknown id and an empty
        ' string are each refused by all three save methods.
        For Each numOrder In {"T" & 9L.ToString("D21"), "2", "9", ""}
            Assert.Equal(-1, Bradesco.SpsSalvaRetornoCartoes(numOrder, "loja1", "COD9", "BradescoVisa", "ANA S", "ana@x.com", 1, 1D, 1D, 30, "a", 1))
            Assert.Equal(-1, Bradesco.SpsSalvaRetornoFinanciamento(numOrder, "loja1", "PF", "BOL", 1D, "a"))
            Assert.Equal(-1, Bradesco.SpsSalvaRetornoTransferencia(numOrder, "loja1", "COD", "T", 1, 1D, 1D, "a", "PT"))
        Next
        Assert.Equal(-1, Bradesco.SpsRecuperaDadosPedido("T" & 9L.ToString("D21")))
        ' A failed lookup resets PedidoId to 0.
        Assert.Equal(0L, Bradesco.PedidoId)
        Assert.Equal(-1, Bradesco.SpsRecuperaDadosPedido("9"))
        ' Unlike the save methods, the lookup throws on an empty string.
        Assert.Throws(Of ArgumentException)(Function() Bradesco.SpsRecuperaDadosPedido(""))
        ' Receipt updates fail for an unknown order and for a customer who does not own order 1.
        Assert.Equal({-1, -1}, {Bradesco.AtualizaRecibo(9, 5, True, "x"), Bradesco.AtualizaRecibo(1, 6, True, "x")})
    End Sub

End Class

''' <summary>
''' Covers RedecardManager storing a return, updating the receipt and rejecting a payment for order
''' 1, and its refusals for orders it cannot find.
''' </summary>
Public Class RedecardTests
    Inherits OrdersTestBase

    <Fact>
    Public Sub ReturnIsStoredAndReadBack()
        ClearOrderTables()
        AddCustomer(5)
        AddOrder(1, 5)
        AddItem(1, 10, 1, 150D)

        ' Stores authorisation number, return code, message and masked card number on order 1's
        ' payment row.
        Assert.True(RedecardManager.UpdateRetornoRedecard(1, "123456", "987654321", "AUT1", "00", "Aprovada", "20260301", "411111******1111", "SQN1", "BRA",
                                                          "20301231", "S", "Endereço confere"))
        Assert.Equal("123456|00|Aprovada|411111******1111", Scalar("SELECT pedidoPagtoRC_NUMAUTOR + '|' + pedidoPagtoRC_CODRET + '|' + pedidoPagtoRC_MSGRET + " &
                     "'|' + pedidoPagtoRC_NRCARTAO FROM Tb_Pedidos_Pagamentos"))
        ' Payment form 4 and fields the return above does not set are written directly, so the
        ' read-back below has values to check.
        Execute("UPDATE Tb_Pedidos_Pagamentos SET pagtoID = 4, pedidoPagtoRC_TOTAL = '150.00', pedidoPagtoRC_PARCELAS = '03', pedidoPagtoRC_DISTRIBUIDOR = '123', " &
                "pedidoPagtoRC_TRANSORIG = '04'")
        Assert.Equal(0, RedecardManager.UpdateReciboRedecard(1, 5, True))

        ' SelectRetornoRedecard reports through ValorRetorno and fills the RetornoRedecard
        ' properties instead of returning a value.
        RedecardManager.SelectRetornoRedecard(1)
        Assert.Equal(0, RedecardManager.ValorRetorno)
        Assert.Equal({"20260301", "04", "03", "123", "150.00", "5", "4", "True", "False"},
                     {RedecardManager.RetornoRedecardDataTran, RedecardManager.RetornoRedecardTransOrig, RedecardManager.RetornoRedecardParcelas,
                      RedecardManager.RetornoRedecardDistribuidor, RedecardManager.RetornoRedecardTotal, RedecardManager.RetornoRedecardClienteId.ToString(),
                      RedecardManager.PagtoID.ToString(), RedecardManager.RetornoRedecardReciboCliente.ToString(), RedecardManager.RetornoRedecardPedidoFinalizado.ToString()})
        Assert.Equal(OrderManager.GetOrder(1).pedidoCodigo.ToString(), RedecardManager.RetornoRedecardPedidoCodigo)

        Assert.Equal(0, RedecardManager.UpdateRedecardCodigoRetorno(1, "Negada", "05"))
        ' Payment and lines are marked finalised so the next call can be seen to reopen them.
        Execute("UPDATE Tb_Pedidos_Pagamentos SET pedidoPagtoFinalizado = 1")
        Execute("UPDATE Tb_Pedidos_Itens SET itemPedidoFinalizado = 1")
        ' Rejection clears both finalised flags and marks the payment as online, keeping the
        ' stored code and message.
        Assert.Equal(0, RedecardManager.UpdateRedecardNegado(1))
        Assert.Equal("05|Negada", Scalar("SELECT pedidoPagtoRC_CODRET + '|' + pedidoPagtoRC_MSGRET FROM Tb_Pedidos_Pagamentos"))
        Assert.True(OrderManager.GetPayment(1).pedidoPagtoOnline.Value)
        Assert.False(OrderManager.CheckOrderStatusClosed(1))
        Assert.False(OrderManager.CheckOrderItemsStatusClosed(1))
    End Sub

    <Fact>
    Public Sub UnknownOrEmptyOrdersAreRefused()
        ClearOrderTables()
        AddCustomer(5)
        AddOrder(1, 5)
        AddOrder(2)
        Execute("DELETE FROM Tb_Pedidos_Pagamentos WHERE pedidoID = 2")

        ' Order 9 does not exist, 0 is no order and order 2 has no payment row; each method
        ' refuses all three.
        For Each orderId In {9L, 0L, 2L}
            Assert.False(RedecardManager.UpdateRetornoRedecard(orderId, "1", "2", "3", "00", "m", "20260301", "4", "5", "BRA", "20301231", "S", "m"))
            Assert.Equal("Pagamento do pedido não localizado.", RedecardManager.ErrorMessage)
            Assert.Equal(-1, RedecardManager.UpdateRedecardCodigoRetorno(orderId, "m", "05"))
            Assert.Equal(-1, RedecardManager.UpdateRedecardNegado(orderId))
            Assert.Equal(-1, RedecardManager.UpdateReciboRedecard(orderId, 5, True))
        Next
        RedecardManager.SelectRetornoRedecard(9)
        Assert.Equal(-1, RedecardManager.ValorRetorno)
        RedecardManager.SelectRetornoRedecard(0)
        Assert.Equal(-1, RedecardManager.ValorRetorno)
        ' Order 1 exists, yet this call with return code "12345" fails and sets the save-error
        ' message.
        Assert.Equal(-1, RedecardManager.UpdateRedecardCodigoRetorno(1, "m", "12345"))
        Assert.Equal("Erro ao salvar dados de retorno da Redecard.", RedecardManager.ErrorMessage)
    End Sub

End Class
