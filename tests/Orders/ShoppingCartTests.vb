Imports Valvadex.Netstore.BusinessLogic

''' <summary>
''' Exercises ShoppingCart against products built by AddProduct, priced for profile 1 at the given
''' amount unless a promotional price is set. InsertItem and UpdateItemQuantity fit the quantity
''' within the product's stock, maximum and minimum. CheckStockAndPrice re-prices and trims an
''' existing cart before checkout. The GetItems methods render the cart as form fields or an
''' analytics script. Failures return False or a negative code, or throw, with the reason in
''' ShoppingCart.ErrorMessage.
''' </summary>
Public Class ShoppingCartTests
    Inherits OrdersTestBase

    <Fact>
    Public Sub CartHoldsTheLinesAndTheirTotals()
        ClearOrderTables()
        AddOrder(1)
        AddProduct(10, 25D)
        AddProduct(11, 40D, promocao:=30D)

        ' Arguments are order, product, quantity and customer profile.
        Assert.True(ShoppingCart.InsertItem(1, 10, 2, 1))
        Assert.True(ShoppingCart.InsertItem(1, 11, 1, 1))

        Dim items = ShoppingCart.GetItems(1).OrderBy(Function(i) i.produtoID).ToList()
        ' Line totals are 2 × 25 = 50, and 30 for product 11 because its promotional price
        ' replaces 40.
        Assert.Equal({50D, 30D}, items.Select(Function(i) i.itemPrecoFinalDesconto.Value))
        Assert.Equal({10, 10}, items.Select(Function(i) i.produtoMaxCompra))
        Assert.Equal(3, ShoppingCart.GetTotalItems(1))
        ' 3 units across both lines, and 80 = 50 + 30.
        Assert.Equal(80D, ShoppingCart.GetBasketTotal(1))
    End Sub

    <Fact>
    Public Sub InsertKeepsToPurchaseLimitsStockAndPrices()
        ClearOrderTables()
        AddOrder(1)
        AddProduct(20, 10D, estoque:=3, maxCompra:=5, minCompra:=2)
        AddProduct(21, 10D, minCompra:=4)
        AddProduct(22, 10D, estoque:=0)
        AddProduct(23, 10D)
        Execute("UPDATE Tb_Produtos SET produtoStatus = 0 WHERE produtoID = 23")

        ' Asking for 10 of product 20 gives 3: the maximum of 5 is lowered to the stock of 3.
        Assert.True(ShoppingCart.InsertItem(1, 20, 10, 1))
        ' Asking for 1 of product 21 is raised to its minimum of 4.
        Assert.True(ShoppingCart.InsertItem(1, 21, 1, 1))
        Assert.Equal({3, 4}, ShoppingCart.GetItems(1).OrderBy(Function(i) i.produtoID).Select(Function(i) i.itemQuantidade))

        Assert.False(ShoppingCart.InsertItem(1, 20, 1, 1))
        Assert.Equal("Produto já existe no carrinho de compras.", ShoppingCart.ErrorMessage)
        Assert.False(ShoppingCart.InsertItem(1, 22, 1, 1))
        Assert.Equal("Preço de venda zerado ou estoque do produto esgotado.", ShoppingCart.ErrorMessage)
        ' Product 23 is inactive and product 21 has no price for profile 2; both are reported as
        ' unavailable.
        For Each refused In {New With {.produto = 23, .perfil = 1}, New With {.produto = 21, .perfil = 2}}
            Assert.False(ShoppingCart.InsertItem(2, refused.produto, 1, refused.perfil))
            Assert.Equal("Produto não localizado ou indisponível para venda no momento.", ShoppingCart.ErrorMessage)
        Next
        Assert.Equal(0, ShoppingCart.GetTotalItems(2))
    End Sub

    <Fact>
    Public Sub LinesAreChangedGiftWrappedAndRemoved()
        ClearOrderTables()
        AddOrder(1)
        AddProduct(30, 10D, estoque:=4, maxCompra:=6, minCompra:=3)
        AddProduct(31, 20D)
        AddItem(1, 30, 3, 10D)
        AddItem(1, 31, 1, 20D)
        Dim maxPerOrder, minPerOrder As Integer

        ' Product 30 allows at most min(stock 4, max 6) = 4 and at least 3, and the call hands
        ' these limits back through its ByRef arguments.
        Assert.True(ShoppingCart.UpdateItemQuantity(1, 30, 6, maxPerOrder, minPerOrder))
        Assert.Equal({4, 3}, {maxPerOrder, minPerOrder})
        ' A request for 2 is below the minimum, so 3 is stored.
        Assert.True(ShoppingCart.UpdateItemQuantity(1, 30, 2, maxPerOrder, minPerOrder))
        Assert.Equal(3, CInt(Scalar("SELECT itemQuantidade FROM Tb_Pedidos_Itens WHERE produtoID = 30")))
        Assert.False(ShoppingCart.UpdateItemQuantity(1, 99, 1, maxPerOrder, minPerOrder))
        Assert.Equal("Produto ID não localizado.", ShoppingCart.ErrorMessage)

        ' Setting the packaging succeeds even before the line is flagged as a gift.
        Assert.True(ShoppingCart.UpdateItemGiftPackage(1, 31, 5, "Antes"))
        ' Arguments here are product, flag and order, in a different order from the other methods.
        Assert.True(ShoppingCart.UpdateItemGift(31, True, 1))
        Assert.True(ShoppingCart.UpdateItemGiftPackage(1, 31, 5, "Parabéns!"))
        Dim gift = ShoppingCart.GetGiftItems(1).Single()
        Assert.Equal({"31", "5", "Parabéns!"}, {gift.produtoID.ToString(), gift.embalagemID.ToString(), gift.itemGiftMsg})
        Assert.True(gift.produtoAllowGiftMsg)

        ' A quantity of 0 removes the line, leaving product 31's single unit.
        Assert.True(ShoppingCart.UpdateItemQuantity(1, 30, 0, maxPerOrder, minPerOrder))
        Assert.Equal(1, ShoppingCart.GetTotalItems(1))
        Assert.True(ShoppingCart.RemoveItem(31, 1))
        ' Removing a line that is already gone still returns True.
        Assert.True(ShoppingCart.RemoveItem(31, 1))
        AddItem(1, 30, 2, 10D)
        AddItem(1, 31, 2, 20D)
        Assert.True(ShoppingCart.RemoveAllItems(1))
        Assert.Empty(ShoppingCart.GetItems(1))
        Assert.Equal(0D, ShoppingCart.GetBasketTotal(1))
    End Sub

    <Fact>
    Public Sub CheckoutCheckBringsPricesAndStockUpToDate()
        ClearOrderTables()
        AddOrder(1)
        AddOrder(2, finalizado:=True)
        AddProduct(40, 10D, estoque:=2)
        AddProduct(41, 10D, promocao:=7D)
        AddProduct(42, 10D)
        ' The line asks for 5 of product 40 at an old price of 8, but only 2 are in stock at 10.
        AddItem(1, 40, 5, 8D)
        AddItem(1, 41, 1, 8D)
        AddItem(1, 42, 1, 8D)
        Execute("UPDATE Tb_Produtos SET produtoStatus = 0 WHERE produtoID = 42")

        ' The check cuts product 40 to 2 units (2 × 10 = 20), moves product 41 to its promotional
        ' price 7 and drops inactive product 42.
        Assert.Equal(0, ShoppingCart.CheckStockAndPrice(1, 1))

        Dim items = ShoppingCart.GetItems(1).OrderBy(Function(i) i.produtoID).ToList()
        Assert.Equal({40, 41}, items.Select(Function(i) i.produtoID))
        Assert.Equal({20D, 7D}, items.Select(Function(i) i.itemPrecoFinalDesconto.Value))
        Assert.Equal(-1, ShoppingCart.CheckStockAndPrice(2, 1))
        Assert.Equal("O pedido já foi finalizado.", ShoppingCart.ErrorMessage)
        ' Order 0 gives -10, a different code from the -1 for a finalised order.
        Assert.Equal(-10, ShoppingCart.CheckStockAndPrice(0, 1))
    End Sub

    <Fact>
    Public Sub PaymentFormsAndAnalyticsScriptListTheCart()
        ClearOrderTables()
        AddCustomer(5)
        AddOrder(1, 5)
        AddOrder(2)
        AddItem(1, 50, 2, 617.25D)
        Dim culture = Thread.CurrentThread.CurrentCulture
        ' pt-BR writes decimals with a comma, so the checks below show that the output keeps a
        ' point regardless of culture.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("pt-BR")
        Try
            Dim pagSeguro = ShoppingCart.GetItemsPagSeguro(1)
            Assert.Contains("name=""item_id_1"" value=""SKU50""", pagSeguro)
            Assert.Contains("name=""item_quant_1"" value=""2""", pagSeguro)
            ' This field carries the amount in cents, 617.25 becoming 61725, while the other form
            ' keeps the point.
            Assert.Contains("name=""item_valor_1"" value=""61725""", pagSeguro)
            Assert.Contains("name=""produto_valor_1"" value=""617.25""", ShoppingCart.GetItemsPagamentoDigital(1))
            Assert.StartsWith("pageTrack._addTrans(""1"", ""Loja \u0027A\u0027"", ""1234.50"", ""0.00"", ""0.00"", ""Campinas"", ""SP"", ""BRASIL"");" & vbCrLf &
                              "pageTrack._addItem(""1"", ""SKU50"", ""Produto 50"", """", ""617.25"", ""2"");", ShoppingCart.GetItemsGoogleAnalytics(1, "Loja 'A'"))

            ' A quote in the description is HTML-encoded in both forms.
            Execute("UPDATE Tb_Pedidos_Itens SET itemDescricao = 'TV 32""'")
            Assert.Contains("name=""item_descr_1"" value=""TV 32&quot;""", ShoppingCart.GetItemsPagSeguro(1))
            Assert.Contains("name=""produto_descricao_1"" value=""TV 32&quot;""", ShoppingCart.GetItemsPagamentoDigital(1))
            ' Order 2 has no lines, so both form builders throw, while the analytics script still
            ' returns zero amounts.
            Assert.Throws(Of ApplicationException)(Function() ShoppingCart.GetItemsPagSeguro(2))
            Assert.Throws(Of ApplicationException)(Function() ShoppingCart.GetItemsPagamentoDigital(2))
            Assert.Equal("Carrinho de compras vazio!", ShoppingCart.ErrorMessage)
            Assert.Contains("""0.00"", ""0.00"", ""0.00"", """", """"", ShoppingCart.GetItemsGoogleAnalytics(2, "Loja"))
        Finally
            Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub

End Class
