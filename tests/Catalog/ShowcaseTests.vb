Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Valvadex.Netstore.BusinessLogic

Public Class ShowcaseTests

    ''' <summary>
    ''' 30 Bola (index 5), 31 Apito (3), 32 Chuteira (9), 33 Dardo (1), registered in id order; all priced
    ''' for profile 1 with 145 px pictures; profile 0 prices 30 and 31; 80 px pictures of 30 and 32, 200 px of 31.
    ''' </summary>
    Private Shared Sub Esportes()
        ' Clears the catalog with no extra tables, then seeds four products whose indices, prices
        ' and picture sizes differ so that each ordering and fallback below gives a distinct
        ' result.
        ClearCatalog()
        Dim nomes = {"Bola", "Apito", "Chuteira", "Dardo"}
        Dim indices = {5, 3, 9, 1}
        For i = 0 To 3
            Produto(30 + i, nomes(i), indice:=indices(i))
            Preco(30 + i, 1, 10D, 2D, 19D)
            Midia(30 + i, 3, nomes(i) & ".jpg")
        Next
        Preco(30, 0, 10D, 2D, 20D)
        Preco(31, 0, 10D, 2D, 20D)
        Midia(30, 2, "bola-80.jpg")
        Midia(32, 2, "chuteira-80.jpg")
        Midia(31, 4, "apito-200.jpg")
        Execute("UPDATE Tb_Produtos SET produtoMaisVendido = 1 WHERE produtoID = 30")
        Execute("UPDATE Tb_Produtos SET produtoDestaqueDia = 1 WHERE produtoID = 31")
    End Sub

    <Fact>
    Public Sub ShowcasesListFlaggedProductsAndTheShowcaseInTheAskedOrder()
        Esportes()

        Assert.Equal({30}, ProdutosLoja.GetMaisVendidosFromCache(True).Select(Function(p) p.produtoID))
        Assert.Equal({31}, ProdutosLoja.GetDestaquesDiaFromCache(True).Select(Function(p) p.produtoID))
        Dim vitrine = ProdutosLoja.GetItensVitrineFromCache(1, 2, 145, "produtoIndice DESC", 10)
        ' By index descending the order is 32 (9), 30 (5), 31 (3), 33 (1). The count of 2 keeps
        ' the first two.
        Assert.Equal({32, 30}, vitrine.Select(Function(p) p.produtoID))
        Assert.Equal(19D, vitrine(0).precoComDesconto)
        Assert.Equal({30, 31, 32, 33}, ProdutosLoja.GetItensVitrineRandomFromCache(1, 10, 145, 10, True).Select(Function(p) p.produtoID).OrderBy(Function(id) id))
    End Sub

    <Fact>
    Public Sub ShowcaseOrdersFallBackToProfileZeroAndDropSoldOutProducts()
        Esportes()
        ' Status 0 removes 32 even though it now carries the best-seller flag.
        Execute("UPDATE Tb_Produtos SET produtoMaisVendido = 1, produtoStatus = 0 WHERE produtoID = 32")
        Assert.Equal({30}, ProdutosLoja.GetMaisVendidosFromCache(True).Select(Function(p) p.produtoID))

        ' Without 32, index ascending is 33 (1), 31 (3), 30 (5). Names sort Apito, Bola, Dardo,
        ' and the registration date follows the id order 30, 31, 33.
        Dim orders As New Dictionary(Of String, Integer()) From {
            {"produtoIndice ASC", {33, 31, 30}}, {"produtoIndice DESC", {30, 31, 33}},
            {"produtoNome ASC", {31, 30, 33}}, {"produtoNome DESC", {33, 30, 31}},
            {"produtoDataCad ASC", {30, 31, 33}}, {"produtoDataCad DESC", {33, 31, 30}}}
        For Each order In orders
            Assert.Equal(order.Value, ProdutosLoja.GetItensVitrineFromCache(1, 10, 145, order.Key, 10).Select(Function(p) p.produtoID))
        Next
        ' Empties the shared cache manager before the random-order call, so that call gets no
        ' cached result.
        CacheFactory.GetCacheManager("Cache Manager").Flush()
        Assert.Equal({30, 31, 33}, ProdutosLoja.GetItensVitrineFromCache(1, 10, 145, "NEWID()", 10).Select(Function(p) p.produtoID).OrderBy(Function(id) id))
        Assert.Null(ProdutosLoja.GetItensVitrineFromCache(1, 10, 80, "preco ASC", 10))

        ' Profile 2 has no prices: profile 0's items at the asked picture size.
        Dim fallback = ProdutosLoja.GetItensVitrineFromCache(2, 10, 80, "produtoIndice ASC", 10)
        Assert.Equal({30}, fallback.Select(Function(p) p.produtoID))
        Assert.Equal("bola-80.jpg", fallback(0).produtoMediaFileName)
        ' 31 is the only product with a 200 px picture.
        Assert.Equal({31}, ProdutosLoja.GetItensVitrineRandomFromCache(2, 10, 200, 10, True).Select(Function(p) p.produtoID))

        Execute("UPDATE Tb_Produtos SET produtoEstoque = 0 WHERE produtoID = 33")
        ' With false as the last argument, 33 is dropped once its stock is 0.
        Assert.Equal({30, 31}, ProdutosLoja.GetItensVitrineRandomFromCache(1, 10, 145, 10, False).Select(Function(p) p.produtoID).OrderBy(Function(id) id))
        ' The count of 2 caps the list even when sold-out items are allowed.
        Assert.Equal(2, ProdutosLoja.GetItensVitrineRandomFromCache(1, 2, 145, 10, True).Count)
    End Sub

End Class
