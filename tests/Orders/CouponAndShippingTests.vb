Imports Valvadex.Netstore.BusinessLogic

Public Class CouponTests
    Inherits OrdersTestBase

    ''' <summary>A coupon valid from desde to ate days from today (value type 1 R$, 2 %, 3 % by discount group; group 2 gets grupo2 %).</summary>
    Private Shared Sub AddCoupon(ByVal codigo As String, ByVal tipoValor As Integer, ByVal valor As Decimal, Optional ByVal minCompra As Decimal = 0D,
                                 Optional ByVal desde As Integer = -1, Optional ByVal ate As Integer = 1, Optional ByVal email As String = Nothing,
                                 Optional ByVal freteGratis As Boolean = False, Optional ByVal tipo As Integer = 2, Optional ByVal grupo2 As Decimal = 0D,
                                 Optional ByVal descricao As String = Nothing)
        ' InsertRow fills the columns not named here. Every coupon gets free-shipping postcodes
        ' 13000000 to 13999999 and a bonus of 20.
        InsertRow("Tb_Cupons", "cupomCodigo", codigo, "cupomDescricao", descricao, "cupomTipo", tipo, "cupomEmail", email, "cupomTipoValor", tipoValor, "cupomValor", valor,
                  "cupomDescGrupo2", grupo2, "cupomMinCompra", minCompra, "cupomFreteGratis", freteGratis, "cupomFreteGratisCepIni", "13000000",
                  "cupomFreteGratisCepFim", "13999999", "cupomFreteGratisBonus", 20D, "cupomDataValidadeIni", Date.Now.AddDays(desde), "cupomDataValidadeFim", Date.Now.AddDays(ate))
    End Sub

    <Fact>
    Public Sub CouponDiscountsTheOrder()
        ClearOrderTables("Tb_Cupons")
        AddOrder(1)
        ' Two units at 50 give a subtotal of 100.
        AddItem(1, 10, 2, 50D)
        AddCoupon("DESC10", 1, 10D, descricao:="R$ 10 de desconto")

        ' The code matches regardless of case, so "desc10" finds DESC10.
        Dim result = Cupom.Calculate("desc10", 1)
        Assert.Equal({True, False}, {result.cupomOk.Value, result.cupomFreteGratis.Value})
        Assert.Equal("R$ 10 de desconto", result.cupomMsg)
        Assert.Equal(10D, result.cupomValor.Value)
        Assert.Equal(0, Cupom.UpdateOrder(1, 12D, 0D, "DESC10", result.cupomValor.Value))

        ' The total is 102: the 100 subtotal, minus the 10 discount, plus the 12 passed to
        ' UpdateOrder.
        Assert.Equal(102D, OrderManager.LoadTotal(1, 0).Value)
        Assert.Equal("DESC10", OrderManager.GetOrder(1).pedidoCupom)
    End Sub

    <Fact>
    Public Sub CouponRulesDatesValuesCustomerAndFreeShipping()
        ClearOrderTables("Tb_Cupons")
        AddCustomer(5)
        AddOrder(1, cep:="13010000")
        ' Order 2 belongs to customer 5 and is finalized.
        AddOrder(2, 5, finalizado:=True)
        AddItem(1, 10, 2, 50D)
        AddItem(2, 10, 2, 50D)
        AddCoupon("P15", 2, 15D)
        AddCoupon("G20", 3, 0D, grupo2:=20D)
        AddCoupon("VELHO", 1, 10D, desde:=-10, ate:=-1)
        AddCoupon("FUTURO", 1, 10D, desde:=1, ate:=10)
        AddCoupon("MIN150", 1, 10D, minCompra:=150D)
        AddCoupon("ANA", 1, 200D, email:="ana@loja.com.br")
        AddCoupon("FRETE", 1, 5D, freteGratis:=True)
        AddCoupon("UNICO", 1, 5D, tipo:=1)

        ' P15 is a percent coupon, and 15% of 100 is 15. G20 is a group coupon giving 20% of 100,
        ' which is 20.
        Assert.Equal(15D, Cupom.Calculate("P15", 1).cupomValor.Value)
        Assert.Equal(20D, Cupom.Calculate("G20", 1).cupomValor.Value)
        ' Each refusal says which check refused it; order 9 does not exist.
        Dim recusas As New List(Of String)
        ' VELHO ended yesterday and FUTURO starts tomorrow, so both fall outside the validity
        ' period. MIN150 needs a purchase of 150 against 100, ANA is tied to an email, and NENHUM
        ' was never inserted.
        For Each refused In {"VELHO", "FUTURO", "MIN150", "ANA", "NENHUM"}
            Dim recusa = Cupom.Calculate(refused, 1)
            Assert.False(recusa.cupomOk.Value)
            recusas.Add(recusa.cupomMsg)
        Next
        recusas.Add(Cupom.Calculate("P15", 9).cupomMsg)
        ' On order 2 the R$ 200 coupon is valued at 100, the order's subtotal, so the discount
        ' does not exceed it.
        Assert.Equal(100D, Cupom.Calculate("ANA", 2).cupomValor.Value)
        Dim frete = Cupom.Calculate("FRETE", 1)
        Assert.True(frete.cupomFreteGratis.Value)
        ' The bonus is the 20 stored by AddCoupon.
        Assert.Equal(20D, frete.cupomFreteGratisBonus.Value)
        ' The postcode is checked against the 13000000–13999999 range. 20000-000 falls outside and
        ' 13500-000 inside, while a blank postcode gives Nothing.
        Assert.False(Cupom.CalculateWithCep("FRETE", 1, "20000-000").cupomFreteGratis.Value)
        Assert.True(Cupom.CalculateWithCep("FRETE", 1, "13500-000").cupomFreteGratis.Value)
        Assert.Null(Cupom.CalculateWithCep("FRETE", 1, "  "))

        ' UNICO is of type 1; once stored on order 1, later checks refuse it as already used.
        Assert.Equal(0, Cupom.UpdateOrder(1, 0D, 0D, "UNICO", 5D))
        Assert.False(Cupom.Calculate("UNICO", 1).cupomOk.Value)
        recusas.Add(Cupom.CalculateWithCep("UNICO", 1, "13010000").cupomMsg)
        Assert.Equal({"Cupom fora do período de validade.", "Cupom fora do período de validade.", "Valor da compra abaixo do mínimo exigido pelo cupom.",
                      "Cupom reservado a outro cliente.", "Cupom inexistente.", "Pedido não encontrado.", "Cupom já utilizado."}, recusas)
        ' The expected error codes are -2 for order id 0, -3 for an empty code, -4 for a zero
        ' value, and -1 both for the finalized order 2 and for the missing order 9.
        Assert.Equal({-2, -3, -4, -1, -1}, {Cupom.UpdateOrder(0, 0D, 0D, "P15", 5D), Cupom.UpdateOrder(1, 0D, 0D, "", 5D), Cupom.UpdateOrder(1, 0D, 0D, "P15", 0D),
                                          Cupom.UpdateOrder(2, 0D, 0D, "P15", 5D), Cupom.UpdateOrder(9, 0D, 0D, "P15", 5D)})
    End Sub

End Class

Public Class ShippingTests
    Inherits OrdersTestBase

    ''' <summary>
    ''' Priority follows the id, and each carrier is active for either the store or telesales, never
    ''' both.
    ''' </summary>
    Private Shared Sub AddCarrier(ByVal id As Integer, ByVal nome As String, Optional ByVal pesoLimite As Integer = 0, Optional ByVal inicioAdicional As Integer = 0,
                                  Optional ByVal loja As Boolean = True, Optional ByVal prazoAdicional As Integer = 0)
        InsertRow("Tb_Frete_Transportadoras", "transID", id, "transNome", nome, "transPesoLimite", pesoLimite, "transPesoInicioAdicional", inicioAdicional,
                  "transAtivoLoja", loja, "transAtivoTelevendas", Not loja, "transPrazoAdicional", prazoAdicional, "transPrioridade", id)
    End Sub

    ''' <summary>Price of a carrier for postcodes 01000000 to 19999999 and a weight band (g); ad valorem in %.</summary>
    Private Shared Sub AddPrice(ByVal transID As Integer, ByVal pesoIni As Integer, ByVal pesoFim As Integer, ByVal preco As Decimal,
                                Optional ByVal adicional As Decimal = 0D, Optional ByVal adValorem As Decimal = 0D)
        ' Every price covers the same SP postcode range with a 5-day delivery time.
        InsertRow("Tb_Fretes_Precos_Prazos", "transID", transID, "freteCepIni", "01000000", "freteCepFim", "19999999", "freteUF", "SP", "fretePesoInicial", pesoIni,
                  "fretePesoFinal", pesoFim, "fretePrecoNormal", preco, "fretePrecoAdicional", adicional, "fretePrazoEntrega", 5, "freteAdValorem", adValorem)
    End Sub

    Private Shared Sub ClearShipping()
        ClearOrderTables("Tb_Frete_Transportadoras", "Tb_Fretes_Precos_Prazos", "Tb_Frete_Regioes", "Tb_Frete_Gratis_Regioes", "Tb_Produtos_Regioes_Entrega")
    End Sub

    <Fact>
    Public Sub ProductShippingIsPricedByWeightAndPostcode()
        ClearShipping()
        ' The product's 1500 g falls in the 1001–5000 band: 15 plus a 1% ad valorem on the 100
        ' price gives 16.
        AddProduct(10, 100D, peso:=1500)
        AddCarrier(1, "PAC")
        AddPrice(1, 0, 1000, 10D)
        AddPrice(1, 1001, 5000, 15D, adValorem:=1D)

        Dim frete = ShippingCalculator.GetShippingTaxByProductId(10, 1, "13010000")

        Assert.Equal({1, 5}, {frete.transportadora.Value, frete.prazo_entrega.Value})
        Assert.Equal(16D, frete.valor_frete.Value)
        ' 90000000 is outside every price range, so no shipping is returned.
        Assert.Null(ShippingCalculator.GetShippingTaxByProductId(10, 1, "90000000"))
    End Sub

    <Fact>
    Public Sub OrderShippingByCarrierLimitsChannelAndRegions()
        ClearShipping()
        AddOrder(1)
        ' Three units of 1000 g weigh 3000 g and cost 150.
        AddItem(1, 10, 3, 50D, peso:=1000, freteRegiaoID:=1)
        ' PAC charges its additional price above 2000 g and adds 2 days. Sedex stops at 2000 g,
        ' and Moto serves telesales only.
        AddCarrier(1, "PAC", inicioAdicional:=2000, prazoAdicional:=2)
        AddCarrier(2, "Sedex", pesoLimite:=2000)
        AddCarrier(3, "Moto", loja:=False)
        For Each transID In {1, 2, 3}
            AddPrice(transID, 0, 2000, 10D, adicional:=4D)
        Next
        AddPrice(3, 2001, 9000, 30D)

        ' Channel 1 leaves only PAC: 10 for the 0–2000 band plus the 4 additional gives 14, over 5
        ' + 2 = 7 days.
        Dim fretes = ShippingCalculator.GetShippingTaxByOrderId(1, 1, "13010000", 1)
        Assert.Equal({"PAC|14.0000|7|R$ 14,00 - até 7 dias úteis"}, fretes.Select(Function(f) f.dadosTrans & "|" & f.valor_frete.ToString() & "|" & f.prazo_entrega.ToString() & "|" & f.transPrecoPrazo))
        ' The unformatted variant joins the value and the days with ";" and accepts a hyphenated
        ' postcode.
        Assert.Equal("14.00;7", ShippingCalculator.GetShippingTaxByOrderIdNoFormat(1, 1, "13010-000", 1).Single().transPrecoPrazo)
        ' Channel 2 lists only the telesales carrier.
        Assert.Equal("Moto", ShippingCalculator.GetShippingTaxByOrderId(1, 1, "13010000", 2).Single().dadosTrans)
        Assert.Empty(ShippingCalculator.GetShippingTaxByOrderId(1, 1, "90000000", 1))
        Assert.Empty(ShippingCalculator.GetShippingTaxByOrderId(2, 1, "13010000", 1))

        ' Free shipping region 1 (minimum purchase 100) covers 13xxxxxx; a product delivered only in region 1 (01000000-05999999).
        InsertRow("Tb_Frete_Regioes", "freteRegiaoID", 1, "freteRegiaoMinCompra", 100D, "freteRegiaoDataIni", Date.Now.AddDays(-1), "freteRegiaoDataFim", Date.Now.AddDays(1), "freteRegiaoIcone", "gratis.gif")
        InsertRow("Tb_Frete_Gratis_Regioes", "freteRegiaoID", 1, "freteGratisCepIni", "13000000", "freteGratisCepFim", "13999999")
        ' The 150 subtotal meets the region's minimum of 100, and 13010000 lies in its range. The
        ' charge is therefore 0, while valor_frete_real keeps the 14.
        Dim gratis = ShippingCalculator.GetShippingTaxByOrderId(1, 1, "13010000", 1).Single()
        Assert.Equal({0D, 14D}, {gratis.valor_frete.Value, gratis.valor_frete_real.Value})
        Assert.Equal("Frete grátis", gratis.mensagem)
        ' The cart item, tied to region 1 by AddItem, carries that region's icon.
        Assert.Equal("gratis.gif", ShoppingCart.GetItems(1).Single().freteRegiaoIcone)
        InsertRow("Tb_Produtos_Regioes_Entrega", "produtoRegiaoID", 1, "produtoRegiaoCepIni", "01000000", "produtoRegiaoCepFim", "05999999")
        ' Limiting every item to the 01000000–05999999 delivery region removes all options for
        ' 13010000. 01310100 is priced at 14 with no free shipping, since it lies outside the
        ' 13xxxxxx range.
        Execute("UPDATE Tb_Pedidos_Itens SET produtoRegiaoID = 1")
        Assert.Empty(ShippingCalculator.GetShippingTaxByOrderId(1, 1, "13010000", 1))
        Assert.Equal(14D, ShippingCalculator.GetShippingTaxByOrderId(1, 1, "01310100", 1).Single().valor_frete.Value)
    End Sub

End Class
