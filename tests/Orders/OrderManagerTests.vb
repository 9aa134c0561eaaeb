Imports Valvadex.Netstore.BusinessLogic
Imports Valvadex.Netstore.Common

''' <summary>
''' Exercises the shared OrderManager against the database, one scenario per test. Each test empties
''' the order tables through the base class and inserts the rows it needs with AddCustomer, AddOrder
''' and AddItem. It then calls OrderManager and checks both the return values and the rows written.
''' A failure shows up as a False, Nothing or status result with the reason in the shared
''' ErrorMessage, or as a thrown exception. The private Fechamento helper builds the checkout data
''' that the last two tests send.
''' </summary>
Public Class OrderManagerTests
    Inherits OrdersTestBase

    <Fact>
    Public Sub OrderIsReadBackWithItsTotals()
        ' Tb_Embalagens is not in the base class's list, so it is cleared here before packaging 3
        ' is inserted.
        ClearOrderTables("Tb_Embalagens")
        AddCustomer(5)
        AddOrder(1, 5)
        ' Two units at 50, each weighing the default 1000 g, marked as a gift in packaging 3; with
        ' the next line the subtotal is 2 × 50 + 1 × 20 = 120.
        AddItem(1, 10, 2, 50D, gift:=True, embalagemID:=3)
        AddItem(1, 11, 1, 20D, peso:=500)
        ' Packaging 3 is charged per unit, so the two gift units cost 2 × 4.5 = 9.
        InsertRow("Tb_Embalagens", "embalagemID", 3, "embalagemValor", 4.5D, "embalagemPorUnidade", True, "embalagemAtivo", True)

        ' Two additions go to the same order, yet the read-back finds a single row of 15, so the
        ' second call replaces the first rather than adding a row.
        OrderManager.InsertAdicional(1, True, 1, 0D, 20D, "Frete")
        OrderManager.InsertAdicional(1, True, 1, 0D, 15D, "Frete")
        OrderManager.InsertDesconto(1, True, 1, 5D, 6D, "Cupom")

        Assert.Equal(15D, OrderManager.GetOrderAdditions(1).Single().adicionalValor)
        Assert.Equal("Cupom", OrderManager.GetOrderDiscounts(1).Single().descontoDescr)
        Assert.Equal(9D, OrderManager.GetOrderTotalEmbalagem(1))
        ' Total is subtotal 120 + addition 15 − discount 6 = 129, without the packaging 9; the
        ' second argument is the customer the order must belong to.
        Assert.Equal(129D, OrderManager.LoadTotal(1, 5).Value)
        Dim order = OrderManager.GetOrder(1)
        Dim full = OrderManager.GetFullOrderByGuid(order.pedidoCodigo)
        Assert.Equal({120D, 15D, 6D, 129D}, {full.subtotal, full.adicionalValor, full.descontoValor, full.total.Value})
        ' Weight total is 2 × 1000 + 1 × 500 = 2500 grams.
        Assert.Equal({"ana@loja.com.br", "2500"}, {full.clienteEmail, full.itemPesoTotal.ToString()})
        Assert.False(OrderManager.GetPayment(1).pedidoPagtoFinalizado.Value)

        ' Order 2 was never created, and its packaging total comes back as zero instead of
        ' failing.
        Assert.Equal(0D, OrderManager.GetOrderTotalEmbalagem(2))
        ' Customer 6 does not own order 1, so no total is returned.
        Assert.Null(OrderManager.LoadTotal(1, 6))
        Assert.Null(OrderManager.GetFullOrderByGuid(Guid.NewGuid()))
        Assert.Equal("Pedido não localizado.", OrderManager.ErrorMessage)
        ' Unlike the lookups above, reading the payment of a missing order throws.
        Assert.Throws(Of Exception)(Function() OrderManager.GetPayment(2))
    End Sub

    <Fact>
    Public Sub DeliveryAndCustomerChangeOnlyWhileTheOrderIsOpen()
        ' The delivery-address table is not in the base list, so it is cleared here.
        ClearOrderTables("Tb_Clientes_Enderecos_Entrega")
        AddCustomer(5)
        AddOrder(1)
        AddItem(1, 10, 1, 10D)
        InsertRow("Tb_Clientes_Enderecos_Entrega", "clienteEnderecoEntregaID", 9, "clienteID", 5, "clienteEndEntregaLogradouro", "Av. Paulista", "clienteEndEntregaCEP", "01310100")

        ' Copies street and CEP from delivery address 9 and stores carrier 2 and delivery time 4
        ' on the order, as the joined read-back shows.
        Assert.True(OrderManager.UpdateOrderDeliveryAddress(1, 9, 2, 4))
        Assert.Equal("Av. Paulista|01310100|2|4", Scalar("SELECT endEntregaRua + '|' + endEntregaCEP + '|' + CAST(transID AS varchar) + '|' + CAST(pedidoEntregaPrazo AS varchar) FROM Tb_Pedidos"))
        Assert.False(OrderManager.UpdateOrderDeliveryAddress(1, 99, 2, 4))
        Assert.Equal("Endereço de entrega não localizado.", OrderManager.ErrorMessage)
        Assert.True(OrderManager.UpdateOrderClienteID(1, 5))
        ' The default address comes from the customer row set up by AddCustomer, and the carrier
        ' is reset to 0.
        Assert.True(OrderManager.UpdateOrderDefaultDeliveryAddress(1, 5))
        Assert.Equal("Rua das Flores|13010000|0", Scalar("SELECT endEntregaRua + '|' + endEntregaCEP + '|' + CAST(transID AS varchar) FROM Tb_Pedidos"))
        Assert.False(OrderManager.UpdateOrderDefaultDeliveryAddress(1, 6))
        Assert.Equal("Dados do cliente não localizado.", OrderManager.ErrorMessage)
        ' AddOrder leaves the payment row unfinalised, so the closed checks here are False.
        Assert.False(OrderManager.CheckOrderStatusClosed(1))
        Assert.False(OrderManager.CheckOrderStatusClosed(1, 5))
        Assert.False(OrderManager.CheckOrderItemsStatusClosed(1))
        ' Besides returning False, a customer who does not own the order sets the not-found
        ' message.
        Assert.False(OrderManager.CheckOrderStatusClosed(1, 6))
        Assert.Equal("Pedido do cliente não encontrado.", OrderManager.ErrorMessage)

        Execute("UPDATE Tb_Pedidos_Pagamentos SET pedidoPagtoFinalizado = 1")
        Execute("UPDATE Tb_Pedidos_Itens SET itemPedidoFinalizado = 1")
        ' With the payment and every line finalised, all three checks turn True.
        Assert.True(OrderManager.CheckOrderStatusClosed(1))
        Assert.True(OrderManager.CheckOrderStatusClosed(1, 5))
        Assert.True(OrderManager.CheckOrderItemsStatusClosed(1))
        ' AddItem does not set itemPedidoFinalizado, and the new line makes the item check False
        ' again, so that check looks at each line.
        AddItem(1, 11, 1, 10D)
        Assert.False(OrderManager.CheckOrderItemsStatusClosed(1))
        ' The array is built before the loop runs, so all three updates execute first and each
        ' pass checks the message left by the last of them; all are refused while the payment is
        ' finalised.
        For Each refused In {OrderManager.UpdateOrderClienteID(1, 6), OrderManager.UpdateOrderDefaultDeliveryAddress(1, 5), OrderManager.UpdateOrderDeliveryAddress(1, 9, 3, 1)}
            Assert.False(refused)
            Assert.Equal("Pedido já foi finalizado.", OrderManager.ErrorMessage)
        Next
        ' The refused customer change left customer 5 on the order.
        Assert.Equal(5, CInt(Scalar("SELECT clienteID FROM Tb_Pedidos")))
    End Sub

    <Fact>
    Public Sub PaymentRulesInForceForTheTotal()
        ClearOrderTables("Tb_Regras_Pagamento", "Tb_Regras_Parcelamento", "Tb_Formas_Pagto")
        ' Forms 1 and 2 are active and sorted by their id; form 3 is inactive.
        For Each pagto In {New With {.id = 1, .ativo = True}, New With {.id = 2, .ativo = True}, New With {.id = 3, .ativo = False}}
            InsertRow("Tb_Formas_Pagto", "pagtoID", pagto.id, "pagtoNome", "Pagto " & pagto.id, "pagtoMaximo", 12, "pagtoOrdenacao", pagto.id, "ativo", pagto.ativo)
        Next
        ' Rule 1 runs until 30 days ahead and rule 2 ended a day ago; both cover totals up to
        ' 1000.
        For Each regra In {New With {.id = 1, .fim = 30}, New With {.id = 2, .fim = -1}}
            InsertRow("Tb_Regras_Pagamento", "regraPagtoID", regra.id, "regraPagtoFaixaFim", 1000D, "regraPagtoDataIni", Date.Now.AddDays(-30), "regraPagtoDataFim", Date.Now.AddDays(regra.fim))
        Next
        ' Under rule 1, form 1 has 3 interest-free and 6 interest-bearing instalments, form 2 a
        ' discount of 5 and inactive form 3 a discount of 10; rule 2 repeats form 1.
        Execute("INSERT INTO Tb_Regras_Parcelamento (regraPagtoID, pagtoID, regraParcSemJuros, regraParcComJuros, regraParcTaxaJuros, regraParcMinima, " &
                "regraParcDesconto, voa_version) VALUES (1, 1, 3, 6, 1.99, 20, 0, 0), (1, 2, 1, 0, 0, 0, 5, 0), (1, 3, 1, 0, 0, 0, 10, 0), (2, 1, 3, 6, 1.99, 20, 0, 0)")

        Dim parcelas = OrderManager.LoadRegrasParcelamento(1, 300D).ToList()
        ' Form 3 is left out because it is inactive.
        Assert.Equal({1, 2}, parcelas.Select(Function(r) r.pagtoID.Value))
        Assert.Equal({"Pagto 1", "Pagto 2"}, parcelas.Select(Function(r) r.pagtoNome))
        Assert.Equal({3, 6}, {parcelas(0).regraParcSemJuros.Value, parcelas(0).regraParcComJuros.Value})
        Assert.Equal(300D, parcelas(0).precoTotal.Value)
        ' Among the active forms only form 2 has a non-zero discount, so it is the single
        ' cash-discount rule.
        Dim vista = OrderManager.LoadRegrasDescontoVista(1, 300D).Single()
        Assert.Equal({2D, 5D, 12D}, {vista.pagtoID, vista.regraParcDesconto, vista.pagtoMaximo})
        Assert.Equal("Pagto 2", vista.pagtoNome)

        ' 1500 is above the range end of 1000, and rule 2 is past its end date, so each of these
        ' finds nothing.
        Assert.Empty(OrderManager.LoadRegrasParcelamento(1, 1500D))
        Assert.Empty(OrderManager.LoadRegrasParcelamento(2, 300D))
        Assert.Empty(OrderManager.LoadRegrasDescontoVista(2, 300D))
    End Sub

    <Fact>
    Public Sub DepositNumberAndCardAreKeptOnThePayment()
        ClearOrderTables("Tb_Config")
        ' Tb_Config holds the last deposit number handed out, starting at 500.
        InsertRow("Tb_Config", "configNumDeposito", 500)
        AddOrder(1)
        AddOrder(2, finalizado:=True)

        ' The first request takes 501; asking again for the same order returns the same number
        ' without moving the counter, so order 2 gets 502 and the missing order 3 gets 0.
        Assert.Equal(501, OrderManager.GeraDepositoIdentificado(1))
        Assert.Equal(501, OrderManager.GeraDepositoIdentificado(1))
        Assert.Equal(502, OrderManager.GeraDepositoIdentificado(2))
        Assert.Equal(0, OrderManager.GeraDepositoIdentificado(3))

        ' Same card data for any order id, with payment form 4 and 3 instalments as the read-back
        ' shows.
        Dim save = Function(id As Long) OrderManager.SaveCreditCardInfo(id, 4, 3, 100D, 1.99D, "ANA S", "Visa", "12/2030", "4111111111111111", "123", "Banco X", "11144477735", "10.0.0.1")
        Assert.True(save(1))
        Dim pagto = OrderManager.GetPayment(1)
        Assert.Equal({"4", "3", "4111111111111111", "ANA S", "10.0.0.1"}, {pagto.pagtoID.ToString(), pagto.pedidoPagtoParcelas.ToString(), pagto.pedidoPagtoOfflineCCN, pagto.pedidoPagtoOfflineCCH, pagto.pedidoIPaddress})
        ' Order 2's payment is finalised, and saving card data for it fails with the generic save
        ' error.
        Assert.False(save(2))
        Assert.Equal("Erro interno no procedimento ao salvar dados do pedido.", OrderManager.ErrorMessage)
    End Sub

    <Fact>
    Public Sub CheckoutClosesTheOrder()
        ClearOrderTables()
        AddCustomer(5)
        AddOrder(1, 5)
        AddItem(1, 10, 2, 50D)

        ' Order 1 has 2 × 50 = 100 in lines and customer 5; the checkout with a receipt closes it.
        Assert.Equal(OrderManager.StatusPedido.FechadoComSucesso, OrderManager.Fechamento(Fechamento(1, recibo:=True)))

        Assert.True(OrderManager.CheckOrderStatusClosed(1, 5))
        Assert.True(OrderManager.CheckOrderItemsStatusClosed(1))
        ' The stored total is 100 − discount 5 + AdValorem 1.5 = 96.5, the single instalment value
        ' sent.
        Assert.Equal(96.5D, OrderManager.LoadTotal(1, 5).Value)
        Dim full = OrderManager.GetFullOrderByGuid(OrderManager.GetOrder(1).pedidoCodigo)
        Assert.Equal({"2", "237", "10.0.0.1", "True"}, {full.pagtoID.ToString(), full.pedidoPagtoDepositoBanco.ToString(), full.pedidoIPaddress, full.pedidoReciboCliente.ToString()})
        Assert.Equal("acesso", Scalar("SELECT dadosAcesso FROM Tb_Pedidos_Dados_Acesso WHERE pedidoID = 1"))
    End Sub

    <Fact>
    Public Sub CheckoutRefusesWhatItCannotClose()
        ClearOrderTables()
        AddCustomer(5)
        AddOrder(1, 5, finalizado:=True)
        AddOrder(2, 5)
        AddOrder(3)
        AddItem(1, 10, 1, 10D)
        AddItem(3, 10, 1, 10D)

        ' Order 1 is already finalised, order 9 does not exist and order 2 has no lines.
        Assert.Equal(OrderManager.StatusPedido.Finalizado, OrderManager.Fechamento(Fechamento(1)))
        Assert.Equal(OrderManager.StatusPedido.CodigoInvalido, OrderManager.Fechamento(Fechamento(9)))
        Assert.Equal(OrderManager.StatusPedido.ErroAtualizacao, OrderManager.Fechamento(Fechamento(2)))
        ' Order 3 has lines but no customer, so the receipt update fails, and the check after it
        ' shows the order stayed open.
        Assert.Equal(OrderManager.StatusPedido.ErroAtualizacaoRecibo, OrderManager.Fechamento(Fechamento(3, recibo:=True)))
        Assert.False(OrderManager.CheckOrderStatusClosed(3))
        ' The same order closes once no receipt is asked for.
        Assert.Equal(OrderManager.StatusPedido.FechadoComSucesso, OrderManager.Fechamento(Fechamento(3)))
    End Sub

    ''' <summary>
    ''' Only the order id and the receipt flag vary; the amounts match a 100 order closed at 96.5.
    ''' </summary>
    Private Shared Function Fechamento(ByVal pedidoID As Long, Optional ByVal recibo As Boolean = False) As DadosFechamento
        Return New DadosFechamento With {.PedidoId = pedidoID, .DadosAcesso = "acesso", .PagamentoId = 2, .PagtoDepositoBanco = 237, .AdValorem = 1.5,
            .UpdateRecibo = recibo, .PedidoPagtoParcelas = 1, .PedidoPagtoParcelaValor = 96.5D, .PedidoPagtoTaxaJuros = 0D, .PedidoPagtoDesconto = 5D,
            .PedidoPagtoPercentualDesconto = 5D, .PedidoIPAddress = "10.0.0.1"}
    End Function

End Class
