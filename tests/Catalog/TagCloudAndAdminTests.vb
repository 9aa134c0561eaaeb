Imports Valvadex.Netstore.BusinessLogic

Public Class TagCloudAndAdminTests

    <Fact>
    Public Sub CustomersTagAProductAndTheCloudCountsThem()
        ' Clears the tag and customer-tag tables so the counts below start from zero.
        ClearCatalog("Tb_Produtos_TagCloud", "Tb_Produtos_TagCloud_Clientes")
        Produto(50, "Vaso")

        ' The third argument ties the tag to a customer, and countUsers counts those links: two
        ' customers give decoração 2.
        Assert.True(ProdutosTagCloud.InsertItem("decoração", 50, 501))
        Assert.True(ProdutosTagCloud.InsertItem("decoração", 50, 502))
        ' Without a customer the tag still gets a count of 1.
        Assert.True(ProdutosTagCloud.InsertItem("sala", 50))
        Dim cloud = ProdutosTagCloud.GetTagsByProductID(50)
        Assert.Equal({"decoração:2", "sala:1"}, cloud.Select(Function(t) t.tagName & ":" & t.countUsers).OrderBy(Function(s) s))

        Dim tagId = cloud.Single(Function(t) t.tagName = "decoração").tagID
        ' Renaming keeps the tag's customer links, so decor still counts 2.
        Assert.True(ProdutosTagCloud.UpdateItem(tagId, "decor"))
        Assert.Equal("decor", ProdutosTagCloud.GetItemByID(tagId).Single().tagName)
        Assert.Equal({"decor:2", "sala:1"}, ProdutosTagCloud.GetTagsByProductID(50).Select(Function(t) t.tagName & ":" & t.countUsers).OrderBy(Function(s) s))
        ' Two tag rows exist for product 50: decoração (now decor) and sala.
        Assert.Equal(2, ProdutosTagCloud.GetListByProductID(50).Count)
        Assert.True(ProdutosTagCloud.DeleteItem(tagId))
        ' After the delete, PendingCheck returns the one tag left on the product.
        Assert.Equal(1, ProdutosTagCloud.PendingCheck(50))
    End Sub

    <Fact>
    Public Sub ACustomerTagsOnceAndUnapprovedTagsStayOutOfTheCloud()
        ClearCatalog("Tb_Produtos_TagCloud", "Tb_Produtos_TagCloud_Clientes")
        Produto(50, "Vaso")

        Assert.True(ProdutosTagCloud.InsertItem("sala", 50, 501))
        ' The same customer cannot tag the same product twice, and ErrorMessage holds the reason.
        Assert.False(ProdutosTagCloud.InsertItem("sala", 50, 501))
        Assert.Equal("Tag já informada pelo cliente.", ProdutosTagCloud.ErrorMessage)
        Assert.True(ProdutosTagCloud.InsertItem("jardim", 50))
        ' A second jardim with customer id 0 is refused, as the first jardim without a customer
        ' already exists.
        Assert.False(ProdutosTagCloud.InsertItem("jardim", 50, 0))
        Execute("UPDATE Tb_Produtos_TagCloud SET tagAproved = 0 WHERE tagName = 'jardim'")

        ' The unapproved jardim is left out of the cloud.
        Assert.Equal({"sala"}, ProdutosTagCloud.GetTagsByProductID(50).Select(Function(t) t.tagName))
        ' PendingCheck counts both tags, the unapproved one too.
        Assert.Equal(2, ProdutosTagCloud.PendingCheck(50))
        Assert.Equal(0, ProdutosTagCloud.PendingCheck(51))
        ' Updating id 999 returns False, while deleting it returns True and reading it returns an
        ' empty list.
        Assert.False(ProdutosTagCloud.UpdateItem(999, "x"))
        Assert.True(ProdutosTagCloud.DeleteItem(999))
        Assert.Empty(ProdutosTagCloud.GetItemByID(999))
    End Sub

    <Fact>
    Public Sub AdminWritesImagesAndInformationTabsThatTheProductPageShows()
        ' Clears the information, tab title and meta-tag tables so the counts below start from
        ' zero.
        ClearCatalog("Tb_Produtos_Informacoes", "Tb_Produtos_Informacoes_Titulos", "Tb_Produtos_Meta_Tags")
        Produto(60, "Luminária")
        Execute("INSERT INTO Tb_Produtos_Informacoes_Titulos (produtoInfoTabID, produtoInfoTabName, produtoInfoTabExibir, voa_version) VALUES (1, 'Garantia', 1, 0), (2, 'Medidas', 1, 0)")

        Assert.True(ProdutosImagens.InsertItem(3, "luminaria.jpg", 60))
        Dim media = ProdutosImagens.GetListByProductID(60).Single()
        ' The media type name comes from the type id 3 passed to InsertItem.
        Assert.Equal("Foto 3", media.mediaTypeName)
        Assert.True(ProdutosImagens.UpdateItem(media.produtoMediaID, 4, "luminaria-g.jpg", 60))
        ' After the update, the product page builds the path from the type's URL, which now
        ' carries 4, and the new file name.
        Assert.Equal("/fotos/4/luminaria-g.jpg", ProductDetail.GetItemMediasFromCache(60).Select(Function(m) m.mediaTypeUrl & m.produtoMediaFileName).Single())
        Assert.True(ProdutosImagens.DeleteItem(media.produtoMediaID))
        Assert.Equal(0, ProdutosImagens.PendingCheck(60))
        ' With false, empty slots are filled. The second call with true then puts lum2.jpg in all
        ' six slots, types 1 to 6.
        Assert.True(ProdutosImagens.InsertItemsPhotoMatriz("lum.jpg", 60, False))
        Assert.True(ProdutosImagens.InsertItemsPhotoMatriz("lum2.jpg", 60, True))
        Assert.Equal({"1lum2.jpg", "2lum2.jpg", "3lum2.jpg", "4lum2.jpg", "5lum2.jpg", "6lum2.jpg"}, ProdutosImagens.GetListByProductID(60).Select(Function(m) m.mediaTypeID & m.produtoMediaFileName).OrderBy(Function(s) s))

        Assert.True(ProdutosInformacoes.InsertItem(60, 1, "1 ano"))
        Dim info = ProdutosInformacoes.GetListByProductID(60).Single()
        Assert.True(ProdutosInformacoes.UpdateItem(info.produtoInfoID, 60, 2, "30 cm"))
        ' Moving the row to tab 2 makes the product page show the Medidas title with the new
        ' content.
        Assert.Equal("Medidas:30 cm", ProductDetail.GetItemInformacoesFromCache(60).Select(Function(i) i.produtoInfoTabName & ":" & i.produtoInfoContent).Single())
        Assert.Equal(1, ProdutosInformacoes.PendingCheck(60))
        Assert.True(ProdutosInformacoes.DeleteItem(info.produtoInfoID))
        Assert.Equal(0, ProdutosInformacoes.PendingCheck(60))

        Assert.Equal(0, ProdutosMetaTags.PendingCheck(60))
        Execute("INSERT INTO Tb_Produtos_Meta_Tags (metaTagTypeID, produtoID, produtoMetaTitle, produtoMetaDescr, produtoMetaKeywords, voa_version) VALUES (1, 60, 'Luminária', 'de mesa', 'luz', 0), (2, 60, 'Lamp', 'desk', 'light', 0)")
        ' Two meta-tag rows give a count of 2.
        Assert.Equal(2, ProdutosMetaTags.PendingCheck(60))
        Execute("INSERT INTO Tb_Produtos_Meta_Tags (metaTagTypeID, produtoID, produtoMetaTitle, produtoMetaDescr, produtoMetaKeywords, voa_version) VALUES (3, 60, 'Lámpara', '', 'luz', 0)")
        ' With a third row, of type 3, PendingCheck returns -1 and not 3.
        Assert.Equal(-1, ProdutosMetaTags.PendingCheck(60))
    End Sub

    <Fact>
    Public Sub ImageAdminRulesFillOnlyEmptySlotsAndRefuseMissingRows()
        ClearCatalog()
        Produto(60, "Luminária")
        Midia(60, 2, "antiga.jpg")

        ' With false, the existing type 2 picture stays and the other five slots get nova.jpg.
        ' PendingCheck then counts 6.
        Assert.True(ProdutosImagens.InsertItemsPhotoMatriz("nova.jpg", 60, False))
        Assert.Equal("antiga.jpg", Scalar("SELECT produtoMediaFileName FROM Tb_Produtos_Media WHERE mediaTypeID = 2"))
        Assert.Equal(6, ProdutosImagens.PendingCheck(60))
        Execute("DELETE FROM Tb_Produtos_Media WHERE mediaTypeID = 4")
        ' With type 4 gone, the overwrite returns False, and the count below shows no row was
        ' written.
        Assert.False(ProdutosImagens.InsertItemsPhotoMatriz("outra.jpg", 60, True))
        Assert.Equal(0, CInt(Scalar("SELECT COUNT(*) FROM Tb_Produtos_Media WHERE produtoMediaFileName = 'outra.jpg'")))
        Assert.False(ProdutosImagens.DeleteItem(999))
        Assert.False(ProdutosImagens.UpdateItem(999, 1, "x.jpg", 60))
        Assert.False(ProdutosInformacoes.UpdateItem(999, 60, 1, "x"))
        ' For information rows, updating a missing id returns False while deleting one returns
        ' True.
        Assert.True(ProdutosInformacoes.DeleteItem(999))
    End Sub

End Class
