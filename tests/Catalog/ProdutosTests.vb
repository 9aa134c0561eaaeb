Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Valvadex.Netstore.BusinessLogic

Public Class ProdutosTests

    Private Shared Sub CanecaComFormasDePagamento()
        ' Fixture for the payment and review tests: it clears the review, customer and payment
        ' tables and then seeds product 20, its profile 1 price, its pictures and two customers,
        ' so each test begins from the same rows.
        ClearCatalog("Tb_Produtos_Comentarios", "Tb_Clientes", "Tb_Formas_Pagto", "Tb_Regras_Parcelamento")
        Produto(20, "Caneca")
        ' The tooltip test reads 30 as the price without discount, which is 10 times 3 from these
        ' arguments, and 25 as the discounted price passed last.
        Preco(20, 1, 10D, 3D, 25D)
        Midia(20, 1, "caneca-mini.jpg")
        ' The tooltip expects this picture, mediaType 3, and not the mediaType 1 picture above.
        Midia(20, 3, "caneca.jpg")
        ' The third argument is read back as the review's customer city.
        Cliente(501, "Ana", "Santos", "SP")
        Cliente(502, "Bia", "Recife", "PE")
        ' Each array holds id, name, minimum price, sort order and active flag. Cheque is inactive
        ' and Financiamento needs a minimum of 500, so these two rows test the filters.
        For Each f In {New Object() {1, "Boleto", 0, 2, 1}, New Object() {2, "Cartão", 0, 1, 1}, New Object() {3, "Cheque", 0, 3, 0}, New Object() {4, "Financiamento", 500, 4, 1}}
            Execute("INSERT INTO Tb_Formas_Pagto (pagtoID, pagtoAlias, pagtoNome, pagtoLogo, pagtoMinimo, pagtoMaximo, pagtoAtivo, pagtoInstrucoesGerais, pagtoInstrucoesRecibo, pagtoInstrucoesEmail, pagtoOrdenacao, ativo, voa_version) " &
                    "VALUES (@p0, @p1, @p1, '', @p2, 5000, 1, '', '', '', @p3, @p4, 0)", f)
            ' Every form gets a rule under group 7. Only Cartão (id 2) gets 3 interest-free and 12
            ' interest-bearing instalments, and only Boleto (id 1) gets a 5 percent discount.
            Execute("INSERT INTO Tb_Regras_Parcelamento (regraPagtoID, pagtoID, regraParcSemJuros, regraParcComJuros, regraParcTaxaJuros, regraParcMinima, regraParcDesconto, voa_version) VALUES (7, @p0, @p1, @p2, 1.99, 10, @p3, 0)",
                    f(0), If(f(0).Equals(2), 3, 1), If(f(0).Equals(2), 12, 0), If(f(0).Equals(1), 5, 0))
        Next
    End Sub

    <Fact>
    Public Sub ReviewsTooltipPaymentOptionsSkuAndStockOfAProduct()
        CanecaComFormasDePagamento()

        ' The comment carries HTML so that the read-back can show the tags are stripped.
        Assert.True(ProdutosAvaliacoes.InsertItem(20, 501, "<b>Ótima</b> caneca", 4.5D))
        Assert.True(ProdutosAvaliacoes.InsertItem(20, 502, "Boa", 3.5D))
        ' New reviews are stored unpublished; the second test gets an empty list before this
        ' update, so the ratings query needs the flag.
        Execute("UPDATE Tb_Produtos_Comentarios SET published = 1")
        Dim reviews = ProdutosAvaliacoes.GetRatingsByProductID(20)
        Assert.Equal({"Ana", "Bia"}, reviews.Select(Function(r) r.clienteNome).OrderBy(Function(n) n))
        Assert.DoesNotContain("<b>", reviews.First(Function(r) r.clienteID = 501).Comments)
        Assert.Equal("Santos", reviews.First(Function(r) r.clienteID = 501).clienteEndCidade)

        Dim tip = ProdutoDetalhes.GetProductDetailToolTipFromCache(20, 1)
        Assert.Equal(30D, tip.precoSemDesconto.Value)
        Assert.Equal(25D, tip.precoComDesconto)
        Assert.Equal("caneca.jpg", tip.produtoMediaFileName)

        ' 12990 becomes 129.90, which is below Financiamento's 500 minimum, and Cheque is
        ' inactive. Only Cartão (order 1) and Boleto (order 2) remain.
        Dim options = ProductPaymentRules.GetProductPaymentRules(7, 12990)
        Assert.Equal({2, 1}, options.Select(Function(o) o.pagtoID))
        Assert.Equal(3, options(0).regraParcSemJuros)
        Assert.Equal(129.9D, options(0).precoTotal.Value)
        ' Boleto's 5 percent discount: 129.9 × 0.95 = 123.405.
        Assert.Equal(123.405D, options(1).precoTotal.Value)

        Assert.Equal("SKU-20", Produtos.GetProductSkuById(20))
        Assert.True(Produtos.CheckProductStock(20))
    End Sub

    <Fact>
    Public Sub OneReviewPerCustomerAndTheRulesOfTooltipPaymentAndStock()
        CanecaComFormasDePagamento()

        Assert.True(ProdutosAvaliacoes.InsertItem(20, 501, "Gostei", 4D))
        ' The second review from the same customer is refused, and the row count below shows
        ' nothing was written.
        Assert.False(ProdutosAvaliacoes.InsertItem(20, 501, "Mudei de ideia", 1D))
        Assert.Equal("Você já deu sua opinião sobre este produto.", ProdutosAvaliacoes.ErrorMessage)
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Tb_Produtos_Comentarios")))
        Assert.Empty(ProdutosAvaliacoes.GetRatingsByProductID(20))

        ' Product 20 has a price only for profile 1, so the tooltip for profile 2 is Nothing.
        Assert.Null(ProdutoDetalhes.GetProductDetailToolTipFromCache(20, 2))

        ' At 600.00 Financiamento's 500 minimum is met, so it joins in third place by its sort
        ' order of 4.
        Assert.Equal({2, 1, 4}, ProductPaymentRules.GetProductPaymentRules(7, 60000).Select(Function(o) o.pagtoID))
        ' Rule group 8 has no rows, so the result is an empty list and not Nothing.
        Assert.Empty(ProductPaymentRules.GetProductPaymentRules(8, 12990))

        ' Id 0 gives an empty string, while an unknown id such as 99 gives Nothing.
        Assert.Equal(String.Empty, Produtos.GetProductSkuById(0))
        Assert.Null(Produtos.GetProductSkuById(99))
        Assert.False(Produtos.CheckProductStock(0))
        Assert.False(Produtos.CheckProductStock(99))
        ' Each case breaks one stock condition: no stock, stock of 3 under a minimum of 5, or the
        ' stock manager switched off. The first update resets the healthy values, so only that one
        ' condition fails, and the case text labels a failing assertion.
        For Each stock In {"produtoEstoque = 0", "produtoEstoque = 3, produtoEstoqueMinimo = 5", "produtoEstoqueManager = 0"}
            Execute("UPDATE Tb_Produtos SET produtoEstoque = 10, produtoEstoqueMinimo = 1, produtoEstoqueManager = 1")
            Execute("UPDATE Tb_Produtos SET " & stock)
            Assert.False(Produtos.CheckProductStock(20), stock)
        Next
    End Sub

    <Fact>
    Public Sub CrossSellingListsProductsBoughtInTheSameOrdersMostSharedFirst()
        ' Fixture data: order 1 holds 21, 22 and 23, order 2 holds 21 and 23, and order 3 holds 24
        ' and 25, which has no link to 21.
        ClearCatalog("Tb_Pedidos_Itens")
        For id = 21 To 25
            Produto(id, "Produto " & id)
            Preco(id, 1, 10D, 2D, 18D)
            Midia(id, 3, "p" & id & ".jpg")
        Next
        For Each item In {"1:21", "1:22", "1:23", "2:21", "2:23", "3:24", "3:25"}
            PedidoItem(CLng(item.Split(":"c)(0)), CInt(item.Split(":"c)(1)))
        Next

        Dim also = ProdutosCrossSelling.GetProductCrossSellingFromCache(21, 1, 5)
        ' An unknown product under an unpriced profile gives Nothing and not an empty list.
        Assert.Null(ProdutosCrossSelling.GetProductCrossSellingFromCache(2, 11, 5))

        ' 23 shares two orders with 21 and 22 shares one, so 23 comes first. 24 and 25 share none
        ' and are left out.
        Assert.Equal({23, 22}, also.Select(Function(p) p.produtoID))
        Assert.Equal("p23.jpg", also(0).produtoMediaFileName)
        Assert.Equal(18D, also(0).precoComDesconto)
    End Sub

    <Fact>
    Public Sub CrossSellingSkipsCancelledItemsUnpricedProductsAndHonoursTheCount()
        ClearCatalog("Tb_Pedidos_Itens")
        For id = 21 To 24
            Produto(id, "Produto " & id)
            Preco(id, 1, 10D, 2D, 18D)
            Midia(id, 3, "p" & id & ".jpg")
            ' Order 1 links 21 to each of 22, 23 and 24.
            PedidoItem(1, id)
        Next
        PedidoItem(2, 21)
        ' This item is cancelled. If it counted, 24 would share two orders with 21 and come before
        ' 23.
        PedidoItem(2, 24, cancelado:=True)
        ' With its price removed, 22 drops out of the cross-selling list even though it shares
        ' order 1.
        Execute("DELETE FROM Tb_Produtos_Precos WHERE produtoID = 22")

        ' 23 and 24 each share one live order with 21.
        Assert.Equal({23, 24}, ProdutosCrossSelling.GetProductCrossSellingFromCache(21, 1, 5).Select(Function(p) p.produtoID))
        ' The last argument caps the count at one item.
        Assert.Equal({23}, ProdutosCrossSelling.GetProductCrossSellingFromCache(21, 1, 1).Select(Function(p) p.produtoID))
        Assert.Null(ProdutosCrossSelling.GetProductCrossSellingFromCache(21, 2, 5))
        Assert.Null(ProdutosCrossSelling.GetProductCrossSellingFromCache(99, 1, 5))
    End Sub

End Class
