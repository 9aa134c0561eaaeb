Imports Valvadex.Netstore.BusinessLogic

''' <summary>
''' Runs ProductDetail against a seeded shirt with variants, covering both what a product page shows
''' and what it filters out.
''' </summary>
Public Class ProductPageTests

    ''' <summary>
    ''' Seeds parent 10 with variants 11 and 12, all priced for profile 1 only. It adds two pictures
    ''' on the parent and two departments with breadcrumb orders 1 and 2. It also adds an
    ''' availability, a meta tag and two info tabs, one flagged not to show. The extra tables are
    ''' cleared so the visit counter starts empty.
    ''' </summary>
    Private Shared Sub CamisetaComVariacoes()
        ClearCatalog("Tb_Produtos_Consultas", "Tb_Produtos_Meta_Tags", "Tb_MetaTag_Types", "Tb_Produtos_Informacoes", "Tb_Produtos_Informacoes_Titulos", "Tb_Produtos_Disponibilidades")
        Produto(10, "Camiseta Azul")
        Produto(11, "Camiseta Azul P", parentId:=10)
        Produto(12, "Camiseta Azul M", parentId:=10)
        ' Each product's price is 20 × 2 = 40 before discount and 35 after.
        For Each id In {10, 11, 12}
            Preco(id, 1, 20D, 2D, 35D)
        Next
        Midia(10, 3, "camiseta.jpg")
        Midia(10, 6, "camiseta-grande.jpg")
        ' Product 10 is linked to both departments. The tests expect the item to report department
        ' 2, and to fall back to 1 once department 2 is inactive.
        Departamento(1, "Roupas", 1, 10)
        Departamento(2, "Camisetas", 2, 10)
        ' Availability 4 is attached with UPDATE because Produto always writes dispoID 0.
        Execute("INSERT INTO Tb_Produtos_Disponibilidades (dispoID, dispoTexto, voa_version) VALUES (4, 'Pronta entrega', 0)")
        Execute("UPDATE Tb_Produtos SET dispoID = 4 WHERE produtoID = 10")
        Execute("INSERT INTO Tb_MetaTag_Types (metaTagTypeID, metaTagTypeName, metaTagTypeAgentSignature, metaTagTypeSpecialMetas, metaTagTypeInsertIndex, metaTagTypeInsertNoIndex, metaTagTypeInsertFollow, metaTagTypeInsertNoFollow, metaTagTypeInsertNoArchive, metaTagTypeInsertNoOdp, metaTagTypeInsertNoYdir, metaTagTypeInsertNoSnippet, metaTagTypeAgentHeader, metaTagTypeWapHeaders, metaTagTypeWapAcceptContentType, metaTagTypeWapPageDocType, voa_version) " &
                "VALUES (1, 'Padrão', '', '', 1, 0, 1, 0, 0, 0, 0, 0, '', '', '', '', 0)")
        Execute("INSERT INTO Tb_Produtos_Meta_Tags (metaTagTypeID, produtoID, produtoMetaTitle, produtoMetaDescr, produtoMetaKeywords, voa_version) VALUES (1, 10, 'Camiseta azul de algodão', 'desc', 'camiseta', 0)")
        ' Tab 2 has produtoInfoTabExibir 0, so its content "nota" should not reach the page.
        Execute("INSERT INTO Tb_Produtos_Informacoes_Titulos (produtoInfoTabID, produtoInfoTabName, produtoInfoTabExibir, voa_version) VALUES (1, 'Medidas', 1, 0), (2, 'Interno', 0, 0)")
        Execute("INSERT INTO Tb_Produtos_Informacoes (produtoID, produtoInfoTabID, produtoInfoContent, voa_version) VALUES (10, 1, 'P: 50 cm', 0), (10, 2, 'nota', 0)")
    End Sub

    <Fact>
    Public Sub ProductPageReadsTheProductItsVariantsAndDetails()
        CamisetaComVariacoes()

        Dim item = ProductDetail.GetItemBySkuFromCache("SKU-10")
        Assert.Equal("Camiseta Azul", item.produtoNome)
        Assert.Equal("Pronta entrega", item.dispoTexto)
        Assert.Equal(2, item.departID)
        Assert.Equal("SKU-10", ProductDetail.GetItemById(10).produtoSKU)
        ' Two successful reads of product 10, one by SKU and one by id, leave the counter at 2, so
        ' each lookup records one visit.
        Assert.Equal(2L, CLng(Scalar("SELECT produtoConsultaCount FROM Tb_Produtos_Consultas WHERE produtoID = 10")))

        ' For profile 1 the parent comes first, followed by its variants.
        Dim variants = ProductDetail.GetSubItemsById(10, 1)
        Assert.Equal(10, variants.First().produtoID)
        Assert.Equal({10, 11, 12}, variants.Select(Function(v) v.produtoID).OrderBy(Function(id) id))
        ' 40 is the cost of 20 times the markup of 2.
        Assert.Equal(40D, variants.First().precoSemDesconto.Value)
        Assert.Equal(35D, ProductDetail.GetItemPrices(10, 1).Single().precoComDesconto)

        Assert.Equal("Camiseta azul de algodão", ProductDetail.GetItemMetasFromCache(10).Single().produtoMetaTitle)
        Assert.Equal("P: 50 cm", ProductDetail.GetItemInformacoesFromCache(10).Single(Function(i) i.produtoInfoTabName = "Medidas").produtoInfoContent)
        ' Categories come back in breadcrumb order: Roupas (1) before Camisetas (2).
        Assert.Equal({"Roupas", "Camisetas"}, ProductDetail.GetItemCategoriesFromCache(10).Select(Function(c) c.departNome))
        ' The list is sorted first so the assertion does not depend on the order pictures are
        ' returned.
        Assert.Equal({"/fotos/3/camiseta.jpg", "/fotos/6/camiseta-grande.jpg"}, ProductDetail.GetItemMediasFromCache(10).Select(Function(m) m.mediaTypeUrl & m.produtoMediaFileName).OrderBy(Function(s) s))
    End Sub

    <Fact>
    Public Sub ProductPageHidesInactiveProductsUnpricedProfilesAndHiddenTabs()
        CamisetaComVariacoes()
        ' Deactivates variant 12 and department 2 on top of the normal fixture.
        Execute("UPDATE Tb_Produtos SET produtoStatus = 0 WHERE produtoID = 12")
        Execute("UPDATE Tb_Departamentos SET departAtivo = 0 WHERE departID = 2")

        ' An inactive product is not found by SKU, and ProductDetail.ErrorMessage carries the
        ' reason.
        Assert.Null(ProductDetail.GetItemBySkuFromCache("SKU-12"))
        Assert.Equal("Produto não localizado", ProductDetail.ErrorMessage)
        Assert.Null(ProductDetail.GetItemById(99))
        ' Both failed lookups left no visit rows; this is checked before product 10 is read.
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Tb_Produtos_Consultas")))
        ' With department 2 inactive, the item reports department 1 instead.
        Assert.Equal(1, ProductDetail.GetItemById(10).departID)

        Assert.Equal({10, 11}, ProductDetail.GetSubItemsById(10, 1).Select(Function(v) v.produtoID))
        ' Profile 2 has no price rows, so it sees no variants and no prices.
        Assert.Empty(ProductDetail.GetSubItemsById(10, 2))
        Assert.Empty(ProductDetail.GetItemPrices(10, 2))
        ' Only the visible tab remains.
        Assert.Equal({"Medidas"}, ProductDetail.GetItemInformacoesFromCache(10).Select(Function(i) i.produtoInfoTabName))
        Assert.Equal({1}, ProductDetail.GetItemCategoriesFromCache(10).Select(Function(c) c.departID))
    End Sub

End Class
