Imports Microsoft.Practices.EnterpriseLibrary.Caching

''' <summary>
''' Test data of the catalog tests: products (id, SKU "SKU-id", active, stock 10) with prices, pictures,
''' departments, customers and order items. Other fields are set by the tests with UPDATE.
''' </summary>
Public Module CatalogData

    ''' <summary>Empties the product tables (and the extra ones named), adds media types 1..6 and flushes the cache.</summary>
    Public Sub ClearCatalog(ByVal ParamArray extraTables() As String)
        ' The fixed tables come first and any extra names are appended. Tb_Clientes and
        ' Tb_Pedidos_Itens are not in the fixed list, so a test that uses Cliente or PedidoItem
        ' must pass them here to start from empty tables.
        For Each table In {"Tb_Produtos", "Tb_Produtos_Precos", "Tb_Produtos_Media", "Tb_Media_Types", "Tb_Produtos_Departamentos", "Tb_Departamentos", "Tb_Frete_Regioes"}.Concat(extraTables)
            Execute("DELETE FROM " & table)
        Next
        ' Each media type n gets the URL prefix "/fotos/n/". Type 3 therefore yields "/fotos/3/",
        ' which a reader joins with a file name to get "/fotos/3/camiseta.jpg".
        For size = 1 To 6
            Execute("INSERT INTO Tb_Media_Types (mediaTypeID, mediaTypeName, mediaContentType, mediaTypeExtension, mediaTypeUrl, voa_version) VALUES (@p0, @p1, 'image/jpeg', '.jpg', @p2, 0)",
                    size, "Foto " & size, "/fotos/" & size & "/")
        Next
        ' The flush comes after the deletes, so later FromCache reads load the rows this test
        ' seeds rather than rows cached by an earlier test.
        CacheFactory.GetCacheManager("Cache Manager").Flush()
    End Sub

    ''' <summary>
    ''' Inserts an active product (produtoStatus 1) with dispoID 0. Tests attach an availability
    ''' later with UPDATE. The SKU "SKU-id" is bound to both produtoSKU and produtoPartNumber. A
    ''' parentId of 0 becomes NULL through NULLIF, so only variants get a parent. The SEO URL is the
    ''' lowercased name with spaces turned into hyphens, so "Camiseta Azul P" becomes
    ''' "camiseta-azul-p". The name also fills the description. Both dates are a fixed day plus id
    ''' days, so higher ids get later dates.
    ''' </summary>
    Public Sub Produto(ByVal id As Integer, ByVal nome As String, Optional ByVal parentId As Integer = 0, Optional ByVal estoque As Integer = 10, Optional ByVal indice As Integer = 0, Optional ByVal keywords As String = "")
        Execute("INSERT INTO Tb_Produtos (produtoID, produtoParentID, produtoSKU, produtoPartNumber, produtoGuid, produtoTipo, produtoNome, produtoKeywords, produtoDescricao, produtoTemplate, produtoTemplatePictureSize, produtoUrlSeo, produtoFileName, produtoUrlExterna, produtoUrlExternaTarget, " &
                "produtoPeso, produtoAltura, produtoLargura, produtoComprimento, produtoEstoqueManager, produtoEstoque, produtoEstoqueMinimo, produtoEstoqueNotificar, produtoEstoqueExibir, produtoMaxCompra, produtoMinCompra, produtoPontosTroca, produtoGrupoDesconto, produtoIndice, produtoStatus, " &
                "produtoAllowGiftPackage, produtoGiftPackageID, produtoAllowGiftMsg, produtoAllowReviews, produtoCanBuyAlone, produtoBuyButtonType, produtoDiasGarantia, produtoAnoFabricacao, produtoBrinde, fornecedorID, produtoRegiaoID, regraPagtoID, freteRegiaoID, dispoID, colorID, attributeID, " &
                "produtoNewFromDate, produtoNewToDate, produtoEdicaoLimitada, produtoMaisVendido, produtoDestaqueDia, produtoDataCad, produtoDataAlt, produtoSaveControl, voa_version) " &
                "VALUES (@p0, NULLIF(@p1, 0), @p2, @p2, NEWID(), 1, @p3, @p4, @p3, 'padrao', 145, @p5, '', '', '_self', 500, 10, 10, 10, 1, @p6, 1, 0, 1, 10, 1, 0, 0, @p7, 1, " &
                "0, 0, 0, 1, 1, 1, 0, 2024, 0, 0, 0, 1, 0, 0, 0, 0, '2020-01-01', '2020-01-02', 0, 0, 0, @p8, @p8, 0, 0)",
                id, parentId, "SKU-" & id, nome, keywords, nome.ToLowerInvariant().Replace(" ", "-"), estoque, indice, New Date(2024, 1, 1).AddDays(id))
    End Sub

    ''' <summary>A price row: precoSemDesconto is computed as custo * markup.</summary>
    Public Sub Preco(ByVal produtoId As Integer, ByVal perfil As Integer, ByVal custo As Decimal, ByVal markup As Decimal, ByVal comDesconto As Decimal)
        ' The arguments fill @p0 to @p4 in order. precoSemDesconto is not written here. With
        ' Preco(10, 1, 20, 2, 35) the tests expect 40 (20 × 2) undiscounted and 35 discounted.
        ' Currency 1, rate 1 and IPI 0 are fixed.
        Execute("INSERT INTO Tb_Produtos_Precos (produtoID, clientePerfilID, precoGrupoID, moedaID, moedaValor, produtoIPI, precoCusto, precoMarkup1, precoComDesconto, createDate, voa_version) VALUES (@p0, @p1, 0, 1, 1, 0, @p2, @p3, @p4, GETDATE(), 0)",
                produtoId, perfil, custo, markup, comDesconto)
    End Sub

    ''' <summary>
    ''' Only the file name is stored. The URL prefix comes from the Tb_Media_Types row for
    ''' mediaTypeId, so ids outside the 1..6 seeded by ClearCatalog have no matching type.
    ''' </summary>
    Public Sub Midia(ByVal produtoId As Integer, ByVal mediaTypeId As Integer, ByVal arquivo As String)
        Execute("INSERT INTO Tb_Produtos_Media (produtoID, mediaTypeID, produtoMediaFileName, produtoMediaAccountID, produtoMediaAccountKey, produtoMediaAccountSite, voa_version) VALUES (@p0, @p1, @p2, '', '', '', 0)",
                produtoId, mediaTypeId, arquivo)
    End Sub

    ''' <summary>A department (active, breadcrumb order as given) with the products linked to it.</summary>
    Public Sub Departamento(ByVal id As Integer, ByVal nome As String, ByVal breadCrumbOrder As Integer, ByVal ParamArray produtoIds() As Integer)
        ' @p3 fills both departOrdenacao and departBreadCrumbOrder. The navigate URL is "/" plus
        ' the lowercased name, so "Roupas" becomes "/roupas".
        Execute("INSERT INTO Tb_Departamentos (departID, departNome, departShortDescription, departLegend, departMetaTitle, departMetaDescription, departMetaKeywords, departNavigateUrl, departNavigateUrlTarget, departMenuExpanded, departOrdenacao, departLoadChildWebservice, " &
                "departLeftNavBarOnlyChild, departLeftNavBarShowTotal, departBreadCrumbShow, departBreadCrumbOrder, departShowPosition, prateleiraID, departAtivo, departShowInAdm, voa_version) VALUES (@p0, @p1, '', '', '', '', '', @p2, '_self', 0, @p3, 0, 0, 0, 1, @p3, 0, 0, 1, 1, 0)",
                id, nome, "/" & nome.ToLowerInvariant(), breadCrumbOrder)
        ' One link row is inserted per id, in the order given. With no ids the department has no
        ' products, and a repeated id inserts the same link twice.
        For Each produtoId In produtoIds
            Execute("INSERT INTO Tb_Produtos_Departamentos (produtoID, departID, voa_version) VALUES (@p0, @p1, 0)", produtoId, id)
        Next
    End Sub

    ''' <summary>
    ''' The email is built from the id on a fixed domain. The customer is approved, unblocked and on
    ''' profile 1, the same profile the price rows in the tests use.
    ''' </summary>
    Public Sub Cliente(ByVal id As Integer, ByVal nome As String, ByVal cidade As String, ByVal uf As String)
        Execute("INSERT INTO Tb_Clientes (clienteID, userID, clienteEmail, clientePswd, clienteTipoPessoa, clienteNome, clienteSexo, clienteEndTipo, clienteEndRua, clienteEndNumero, clienteEndCidade, clienteEndUF, clienteEndCep, clienteEndCepValido, clienteFoneRes, " &
                "clienteDataCad, clienteDataAcesso, clienteBloqueado, clienteAnuncioID, profissaoID, clientePerfilID, clienteParceiroID, clienteOrigemCad, clienteAgLembrar, clienteAgLembrarDias, clienteEnviarNews, clienteEnviarSms, clienteTipoTributacao, clienteAprovado, voa_version) " &
                "VALUES (@p0, NEWID(), @p1, '', 'F', @p2, 'F', 'R', '', '', @p3, @p4, '', 0, '', GETDATE(), GETDATE(), 0, 0, 0, 1, 0, 0, 0, 0, 0, 0, 0, 1, 0)",
                id, "c" & id & "@loja.com.br", nome, cidade, uf)
    End Sub

    ''' <summary>
    ''' The item has quantity 1, sale price 10 and is marked finalized. Only the cancelled flag
    ''' varies, and the SKU and description are left empty.
    ''' </summary>
    Public Sub PedidoItem(ByVal pedidoId As Long, ByVal produtoId As Integer, Optional ByVal cancelado As Boolean = False)
        Execute("INSERT INTO Tb_Pedidos_Itens (pedidoID, produtoID, produtoSKU, itemDescricao, itemTipo, itemFileNameOrUrl, itemQuantidade, itemPrecoVenda, itemDesconto, itemPeso, itemDataPedido, itemPedidoFinalizado, itemBaixadoEstoque, itemPedidoCancelado, " &
                "itemAlturaEmb, itemLarguraEmb, itemComprimentoEmb, itemEstoqueAtual, itemGrupoDesconto, itemGift, itemGiftMsg, embalagemID, itemCanBuyAlone, itemDownloaded, itemDownloadDate, itemDownloadCounter, itemPrazoAssinatura, itemAssinaturaInicio, itemAssinaturaFim, " &
                "itemIPI, itemMarkup, regraPagtoID, freteRegiaoID, produtoRegiaoID, descontoTipo, voa_version) " &
                "VALUES (@p0, @p1, '', '', 1, '', 1, 10, 0, 100, GETDATE(), 1, 0, @p2, 1, 1, 1, 0, 0, 0, '', 0, 1, 0, GETDATE(), 0, 0, GETDATE(), GETDATE(), 0, 1, 0, 0, 0, 0, 0)",
                pedidoId, produtoId, cancelado)
    End Sub

End Module
