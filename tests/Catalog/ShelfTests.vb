Imports Valvadex.Netstore.BusinessLogic

Public Class ShelfTests

    ''' <summary>Department 5 holds 40..44 (prices 50, 40, 70, 60, 10), 40 has variations 45 and 46; tag "verão" on 41 and 43.</summary>
    Private Shared Sub Roupas()
        ' Clears the tag, search log and shelf tables, so the inserts below and the search log
        ' check start from empty tables.
        ClearCatalog("Tb_Produtos_TagCloud", "Tb_Busca_Controle", "Tb_Prateleiras")
        Dim produtos = {"Camiseta Azul Lisa", "Camiseta Vermelha", "Camiseta Azul Listrada", "Bermuda Azul", "Meia"}
        Dim precos = {50D, 40D, 70D, 60D, 10D}
        For i = 0 To 4
            ' Only Bermuda Azul (43) gets keywords, which lets the tests tell keyword matches from
            ' tag matches.
            Produto(40 + i, produtos(i), keywords:=If(i = 3, "verão praia", ""))
            Preco(40 + i, 1, precos(i), 1D, precos(i))
            Midia(40 + i, 3, "r" & i & ".jpg")
        Next
        ' Variations point at product 40 and are not department members, so they show up only as
        ' counts on row 40.
        Produto(45, "Camiseta Azul Lisa P", parentId:=40, estoque:=3)
        Produto(46, "Camiseta Azul Lisa M", parentId:=40, estoque:=4)
        Departamento(5, "Roupas", 1, 40, 41, 42, 43, 44)
        ' Tag 3 is not approved, so a search by the name promo finds nothing.
        Execute("INSERT INTO Tb_Produtos_TagCloud (tagID, tagName, produtoID, tagAproved, tagDate, tagHits, voa_version) VALUES (1, 'verão', 43, 1, GETDATE(), 1, 0), (2, 'verão', 41, 1, GETDATE(), 1, 0), (3, 'promo', 44, 0, GETDATE(), 1, 0)")
    End Sub

    <Fact>
    Public Sub ShelfPagesSearchesAndTagListings()
        Roupas()

        ' By discounted price descending the order is 42 (70), 43 (60), 40 (50), 41 (40), 44 (10).
        ' The expected 40 and 41 are the third and fourth, which is page 2 at two rows per page.
        Assert.Equal({40, 41}, ProdutosPrateleira.GetListFromCache(1, 5, 145, 2, 2, 10, "precoComDesconto DESC").Select(Function(p) p.produtoID))
        ' TotalRecords counts the whole department (5) and not just the two rows on the page.
        Assert.Equal(5, ProdutosPrateleira.TotalRecords)
        ' NewId() gives a random order, so the ids are sorted before the comparison.
        Assert.Equal({40, 41, 42, 43, 44}, ProdutosPrateleira.GetListFromCache(1, 5, 145, 0, 10, 10, "NewId()").Select(Function(p) p.produtoID).OrderBy(Function(id) id))

        ' With And, a name must hold both words: only Camiseta Azul Lisa and Camiseta Azul
        ' Listrada do.
        Assert.Equal({40, 42}, ProdutosPrateleira.GetSearchListFromCache(1, 5, "camiseta azul", 145, 0, 10, 10, "produtoNome ASC", ProdutosPrateleira.Operand.And).Select(Function(p) p.produtoID))
        Assert.Equal(2, ProdutosPrateleira.TotalRecords)
        ' With Or, Bermuda Azul (43) and Camiseta Vermelha (41) also match, and the name order
        ' puts Bermuda first.
        Assert.Equal({43, 40, 42, 41}, ProdutosPrateleira.GetSearchListFromCache(1, 5, "camiseta azul", 145, 0, 10, 10, "produtoNome ASC", ProdutosPrateleira.Operand.Or).Select(Function(p) p.produtoID))

        Assert.Equal({43, 41}, ProdutosPrateleira.GetSearchListByTagNameFromCache(1, "verão", 145, 0, 10, 10, "produtoNome ASC").Select(Function(p) p.produtoID))
        ' A tag name with no match gives Nothing and not an empty list.
        Assert.Null(ProdutosPrateleira.GetSearchListByTagNameFromCache(1, "verõo", 145, 0, 10, 10, "produtoNome ASC"))
        ' A text search for verão finds 43 through its keywords but not 41, which carries the word
        ' only as a tag.
        Assert.Equal({43}, ProdutosPrateleira.GetSearchListFromCache(1, 5, "verão", 145, 0, 10, 10, "produtoNome ASC", ProdutosPrateleira.Operand.And).Select(Function(p) p.produtoID))
        Assert.Null(ProdutosPrateleira.GetSearchListFromCache(1, 5, "verõo", 145, 0, 10, 10, "produtoNome ASC", ProdutosPrateleira.Operand.And))
        Assert.Equal({41}, ProdutosPrateleira.GetSearchListByTagIDFromCache(1, 2, 145, 0, 10, 10, "produtoNome ASC").Select(Function(p) p.produtoID))

        ProdutosPrateleira.SaveSearch("camiseta azul", 2, 501)
        ' The found count passed to SaveSearch is stored against the phrase and the customer.
        Assert.Equal(2, CInt(Scalar("SELECT buscaEncontrados FROM Tb_Busca_Controle WHERE buscaFrase = @p0 AND clienteID = 501", "camiseta azul")))

        Execute("INSERT INTO Tb_Prateleiras (prateleiraNome, prateleiraQtdProdutos, prateleiraQtdColunas, prateleiraTamFoto, prateleiraOrderBy, prateleiraExibirEsgotados, prateleiraCacheMinutes, prateleiraIcon, prateleiraUserControl, voa_version) VALUES ('Grade', 12, 3, 145, 'produtoNome ASC', 1, 10, '', 'grade.ascx', 0)")
        Assert.Equal("produtoNome ASC", PrateleirasManager.GetListFromCache(True).Single().prateleiraOrderBy)
    End Sub

    <Fact>
    Public Sub ShelfRowsCountVariationsAndEmptyResultsGiveNothing()
        Roupas()

        Dim shelf = ProdutosPrateleira.GetListFromCache(1, 5, 145, 0, 10, 10, "produtoID ASC")
        Assert.Equal({40, 41, 42, 43, 44}, shelf.Select(Function(p) p.produtoID))
        ' Row 40 counts its two variations, and their stock adds up to 3 + 4 = 7.
        Assert.Equal(2, shelf(0).qtdVariacoes)
        Assert.Equal(7L, shelf(0).estoqueVariacoes)
        Assert.Equal(0, shelf(1).qtdVariacoes)

        Assert.Equal({43}, ProdutosPrateleira.GetSearchListFromCache(1, 5, "praia", 145, 0, 10, 10, "produtoNome ASC", ProdutosPrateleira.Operand.And).Select(Function(p) p.produtoID))
        ' Only Meia contains both the text a and the text meia.
        Assert.Equal({44}, ProdutosPrateleira.GetSearchListFromCache(1, 5, "a meia", 145, 0, 10, 10, "produtoNome ASC", ProdutosPrateleira.Operand.And).Select(Function(p) p.produtoID))
        Assert.Null(ProdutosPrateleira.GetSearchListFromCache(1, 5, "sapato", 145, 0, 10, 10, "produtoNome ASC", ProdutosPrateleira.Operand.Or))
        ' A search with no match gives Nothing and also resets TotalRecords to 0.
        Assert.Equal(0, ProdutosPrateleira.TotalRecords)
        ' An empty phrase returns the whole department.
        Assert.Equal({40, 41, 42, 43, 44}, ProdutosPrateleira.GetSearchListFromCache(1, 5, "", 145, 0, 10, 10, "produtoID ASC", ProdutosPrateleira.Operand.And).Select(Function(p) p.produtoID))
        ' Every product name contains the letter a, so the Or search keeps all five.
        Assert.Equal({40, 41, 42, 43, 44}, ProdutosPrateleira.GetSearchListFromCache(1, 5, "a b", 145, 0, 10, 10, "produtoID ASC", ProdutosPrateleira.Operand.Or).Select(Function(p) p.produtoID))

        ' Profile 2 has no prices, so the list is Nothing.
        Assert.Null(ProdutosPrateleira.GetListFromCache(2, 5, 145, 0, 10, 10, "produtoID ASC"))
        ' No pictures exist at size 100, so the list is Nothing.
        Assert.Null(ProdutosPrateleira.GetListFromCache(1, 5, 100, 0, 10, 10, "produtoID ASC"))
        Assert.Null(ProdutosPrateleira.GetSearchListByTagNameFromCache(1, "promo", 145, 0, 10, 10, "produtoNome ASC"))
    End Sub

End Class
