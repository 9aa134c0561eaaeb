Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Valvadex.Netstore.BusinessLogic
Imports Valvadex.Netstore.Dal

Public Class StoreContentTests

    ''' <summary>
    ''' Every cached list here sits in this named cache manager, and tests flush it first so lists
    ''' cached by other tests are not served.
    ''' </summary>
    Private Shared ReadOnly Property Cache As ICacheManager
        Get
            Return CacheFactory.GetCacheManager("Cache Manager")
        End Get
    End Property

    ''' <summary>
    ''' All banners go into container 1.
    ''' </summary>
    Private Shared Sub AddBanner(ByVal name As String, ByVal enabled As Boolean)
        InsertRow("Tb_Banners_Files", "bannerContainerID", 1, "bannerFileName", name, "bannerEnabled", enabled)
    End Sub

    <Fact>
    Public Sub BannersAndTheirContainersAreListed()
        Execute("DELETE FROM Tb_Banners_Containers")
        Execute("DELETE FROM Tb_Banners_Files")
        InsertRow("Tb_Banners_Containers", "bannerContainerID", 1, "bannerContainerNome", "Topo", "bannerContainerAtivo", True)
        AddBanner("a.jpg", True)
        AddBanner("b.jpg", False)

        Assert.Equal("Topo", BannersManager.GetContainersList().Single().bannerContainerNome)
        ' The uncached list includes disabled banners; it is sorted because its order is not
        ' asserted.
        Assert.Equal({"a.jpg", "b.jpg"}, BannersManager.GetBannersList().Select(Function(b) b.bannerFileName).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub CachedBannersAreTheEnabledOnesUntilCleared()
        Cache.Flush()
        Execute("DELETE FROM Tb_Banners_Files")
        AddBanner("a.jpg", True)
        AddBanner("b.jpg", False)
        ' With False the cached list is served: only enabled banners, and a banner added later
        ' stays invisible until a call with True reloads it.
        Assert.Equal("a.jpg", BannersManager.GetBannersListFromCache(False).Single().bannerFileName)

        AddBanner("c.jpg", True)
        Assert.Equal(1, BannersManager.GetBannersListFromCache(False).Count)
        Assert.Equal({"a.jpg", "c.jpg"}, BannersManager.GetBannersListFromCache(True).Select(Function(b) b.bannerFileName).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub EveryLookupListReturnsItsTableOrView()
        Cache.Flush()
        ' Walks every property of both helpers. Each property's type is generic, and its first
        ' type argument is a mapped entity whose TableAttribute name is the table or view it
        ' reads.
        For Each p In GetType(CacheDataLinqHelper).GetProperties().Concat(GetType(DataLinqHelper).GetProperties())
            Dim entity As Type = p.PropertyType.GetGenericArguments()(0)
            Dim source As String = entity.GetCustomAttributes(GetType(TableAttribute), False).Cast(Of TableAttribute)().Single().Name
            If entity.Name.StartsWith("Tb_") Then
                Execute("DELETE FROM " & source)
                ' For a mapped name such as dbo.Tb_Avisos, dropping the first four characters
                ' leaves Tb_Avisos for InsertRow; two rows are added so a list that returned at
                ' most one row would fail.
                InsertRow(source.Substring(4))
                InsertRow(source.Substring(4))
            End If
            ' Entities not named Tb_ are left untouched and only their counts are compared. The
            ' value must implement ICollection for the cast to work.
            Assert.Equal(CInt(Scalar("SELECT COUNT(*) FROM " & source)), CType(p.GetValue(Nothing), ICollection).Count)
        Next
    End Sub

    <Fact>
    Public Sub CachedListKeepsServingUntilReloaded()
        Cache.Flush()
        Execute("DELETE FROM Tb_Departamentos")
        InsertRow("Tb_Departamentos", "departNome", "Livros")
        ' CategoriesList is cached under the full type name of Tb_Departamento, which is why
        ' removing that key below makes it reload.
        Assert.Equal(1, CacheDataLinqHelper.CategoriesList.Count)

        InsertRow("Tb_Departamentos", "departNome", "Música")
        Assert.Equal(1, CacheDataLinqHelper.CategoriesList.Count)
        ' DataLinqHelper reads the table directly and sees the new row at once.
        Assert.Equal(2, DataLinqHelper.DepartamentosList.Count)
        Cache.Remove(GetType(Tb_Departamento).FullName)
        Assert.Equal(2, CacheDataLinqHelper.CategoriesList.Count)
    End Sub

    Private Shared Sub AddCategory(ByVal id As Integer, ByVal parent As Integer?, ByVal name As String, ByVal active As Boolean, ByVal order As Integer)
        ' Every category uses shelf 1.
        InsertRow("Tb_Departamentos", "departID", id, "departParentID", parent, "departNome", name, "departAtivo", active, "departOrdenacao", order, "prateleiraID", 1)
    End Sub

    <Fact>
    Public Sub CategoryMenusShowTheActiveTreeWithProductTotals()
        Cache.Flush()
        For Each table In {"Tb_Departamentos", "Tb_Produtos_Departamentos", "Tb_Produtos", "Tb_Prateleiras"}
            Execute("DELETE FROM " & table)
        Next
        InsertRow("Tb_Prateleiras", "prateleiraID", 1, "prateleiraNome", "Padrão")
        ' Música (order 1) comes before Livros (order 2); Poesia and Antigos are inactive.
        AddCategory(1, Nothing, "Livros", True, 2)
        AddCategory(2, Nothing, "Música", True, 1)
        AddCategory(3, 1, "Romance", True, 1)
        AddCategory(4, 1, "Poesia", False, 2)
        AddCategory(5, Nothing, "Antigos", False, 3)
        For Each product In {10, 11, 12}
            ' Product 12 gets a false status, so Romance has two active products.
            InsertRow("Tb_Produtos", "produtoID", product, "produtoStatus", product <> 12)
            InsertRow("Tb_Produtos_Departamentos", "produtoID", product, "departID", 3)
        Next

        Dim firstLevel = CategoriasMenu.GetFullFirstLevelListFromCache(True)
        ' First level lists active top categories by departOrdenacao. Livros shows (0) because its
        ' products sit in Romance, so totals are not summed from children, and its child count of
        ' 1 leaves out inactive Poesia.
        Assert.Equal({"Música (0)", "Livros (0)"}, firstLevel.Select(Function(c) c.departNomeTotal))
        Assert.Equal({0, 1}, firstLevel.Select(Function(c) c.ChildrenCount))
        Assert.Equal({2, 1}, CategoriasMenu.GetListFromCache().Select(Function(c) c.departID))
        Dim child = CategoriasMenu.GetChildListFromCache(1).Single()
        ' Romance (2) counts the active products 10 and 11 only, and the shelf name is joined in.
        Assert.Equal({"Romance (2)", "Padrão"}, {child.departNomeTotal, child.prateleiraNome})
        ' The full list holds all five categories, yet Livros still counts one child, so
        ' ChildrenCount counts active children only.
        Dim all = CategoriasMenu.GetFullListFromCache(True)
        Assert.Equal(5, all.Count)
        Assert.Equal(1, all.Single(Function(c) c.departID = 1).ChildrenCount)
        ' ProductsCategoriesList has one row per product and category link, all of them in Romance
        ' here.
        Assert.Equal({"Romance"}, CacheDataLinqHelper.ProductsCategoriesList.Select(Function(c) c.departNome).Distinct())
    End Sub

    <Fact>
    Public Sub CategoryMenusServeTheirOwnCacheUntilCleared()
        Cache.Flush()
        Execute("DELETE FROM Tb_Departamentos")
        AddCategory(1, Nothing, "Livros", True, 1)
        Assert.Equal(1, CategoriasMenu.GetListFromCache().Count)
        Assert.Equal(1, CategoriasMenu.GetFullFirstLevelListFromCache(False).Count)
        Assert.Equal(1, CategoriasMenu.GetFullListFromCache(False).Count)
        Assert.Empty(CategoriasMenu.GetChildListFromCache(1))

        AddCategory(2, Nothing, "Música", True, 2)
        AddCategory(3, 1, "Romance", True, 1)
        ' Each menu method keeps its own cache: reloading the first level with True changes
        ' neither the plain list nor the full list, and the child list cached empty for Livros
        ' stays empty even after the full reload.
        Assert.Equal(1, CategoriasMenu.GetFullFirstLevelListFromCache(False).Count)
        Assert.Equal(2, CategoriasMenu.GetFullFirstLevelListFromCache(True).Count)
        Assert.Equal(1, CategoriasMenu.GetListFromCache().Count)
        Assert.Equal(1, CategoriasMenu.GetFullListFromCache(False).Count)
        Assert.Equal(3, CategoriasMenu.GetFullListFromCache(True).Count)
        Assert.Empty(CategoriasMenu.GetChildListFromCache(1))
    End Sub

    <Fact>
    Public Sub CmsPagesAndCountriesAreRead()
        Cache.Flush()
        Execute("DELETE FROM Tb_Cms_Paginas")
        Execute("DELETE FROM Tb_Countries")
        InsertRow("Tb_Cms_Paginas", "cmsID", 1, "cmsNome", "Quem somos", "cmsConteudo", "<p>A loja</p>", "cmsPublicar", True)
        InsertRow("Tb_Countries", "countryCode", "BRA", "countryNamePt", "Brasil", "countryNameEn", "Brazil")
        InsertRow("Tb_Countries", "countryCode", "DEU", "countryNamePt", "Alemanha", "countryNameEn", "Germany")
        InsertRow("Tb_Countries", "countryCode", "ZAF", "countryNamePt", "África do Sul", "countryNameEn", "South Africa")

        Assert.Equal("Quem somos", CmsManager.GetContent(1).cmsNome)
        ' GetPageContent returns only the content text.
        Assert.Equal("<p>A loja</p>", CmsManager.GetPageContent(1))
        ' SQL Server's Latin collation, not character codes: África before Alemanha
        Assert.Equal({"ZAF", "DEU", "BRA"}, CountriesManager.GetListFromCache(False).Select(Function(c) c.countryCode))
    End Sub

    <Fact>
    Public Sub CmsAndCountriesServeTheCacheMissingPagesAndMenus()
        Cache.Flush()
        Execute("DELETE FROM Tb_Cms_Paginas")
        Execute("DELETE FROM Tb_Cms_Grupos")
        Execute("DELETE FROM Tb_Countries")
        InsertRow("Tb_Cms_Paginas", "cmsID", 1, "cmsGrupoID", 1, "cmsConteudo", "antigo", "cmsPublicar", True, "cmsIndice", 2)
        Assert.Equal("antigo", CmsManager.GetContent(1).cmsConteudo)
        Execute("UPDATE Tb_Cms_Paginas SET cmsConteudo = @p0", "novo")
        ' GetContent serves the cached page, while GetPageContent reads the new content from the
        ' database; a missing id gives Nothing from both.
        Assert.Equal("antigo", CmsManager.GetContent(1).cmsConteudo)
        Assert.Equal("novo", CmsManager.GetPageContent(1))
        Assert.Null(CmsManager.GetContent(9))
        Assert.Null(CmsManager.GetPageContent(9))

        ' groups: 1 shown, 2 shown and restricted, 3 hidden; pages: unpublished (2), restricted (3), in each group (4, 5)
        InsertRow("Tb_Cms_Grupos", "cmsGrupoID", 1, "cmsGrupoIndice", 2, "cmsGrupoExibir", True)
        InsertRow("Tb_Cms_Grupos", "cmsGrupoID", 2, "cmsGrupoIndice", 1, "cmsGrupoExibir", True, "cmsGrupoAcessoRestrito", True)
        InsertRow("Tb_Cms_Grupos", "cmsGrupoID", 3, "cmsGrupoIndice", 3)
        InsertRow("Tb_Cms_Paginas", "cmsID", 2, "cmsGrupoID", 1)
        InsertRow("Tb_Cms_Paginas", "cmsID", 3, "cmsGrupoID", 1, "cmsPublicar", True, "cmsAcessoRestrito", True, "cmsIndice", 1)
        InsertRow("Tb_Cms_Paginas", "cmsID", 4, "cmsGrupoID", 2, "cmsPublicar", True)
        InsertRow("Tb_Cms_Paginas", "cmsID", 5, "cmsGrupoID", 3, "cmsPublicar", True)
        ' Only page 1 is published, unrestricted and in a shown, unrestricted group. Page 2 is
        ' unpublished, 3 is restricted, 4 is in a restricted group and 5 is in a hidden group.
        Assert.Equal({1}, CacheDataLinqHelper.CmsPublicMenuList.Select(Function(p) p.cmsID))
        ' The private menu holds the restricted page and the page in the restricted group, listed
        ' by group index: group 2 (index 1) before group 1 (index 2).
        Assert.Equal({4, 3}, CacheDataLinqHelper.CmsPrivateMenuList.Select(Function(p) p.cmsID))

        InsertRow("Tb_Countries", "countryCode", "BRA", "countryNamePt", "Brasil", "countryNameEn", "Brazil")
        Assert.Equal(1, CountriesManager.GetListFromCache(False).Count)
        InsertRow("Tb_Countries", "countryCode", "CHL", "countryNamePt", "Chile", "countryNameEn", "Chile")
        ' Countries stay cached until a call with True.
        Assert.Equal(1, CountriesManager.GetListFromCache(False).Count)
        Assert.Equal(2, CountriesManager.GetListFromCache(True).Count)
    End Sub

    ''' <summary>
    ''' Replaces one question. Its answers are deleted before the question, so no answer is left
    ''' pointing at a removed question. Answer ids are question × 10 + position, and the index
    ''' counts down: for question 1, "Sim" is 10 with index 2 and "Não" is 11 with index 1.
    ''' </summary>
    Private Shared Sub AddPoll(ByVal question As Integer, ByVal active As Boolean, ByVal ParamArray answers() As String)
        Execute("DELETE FROM Tb_Enquete_Respostas WHERE enquetePerguntaID = @p0", question)
        Execute("DELETE FROM Tb_Enquete_Perguntas WHERE enquetePerguntaID = @p0", question)
        InsertRow("Tb_Enquete_Perguntas", "enquetePerguntaID", question, "enquetePerguntaTexto", "Pergunta " & question, "enquetePerguntaAtiva", active)
        For i As Integer = 0 To answers.Length - 1
            InsertRow("Tb_Enquete_Respostas", "enqueteRespostaID", question * 10 + i, "enquetePerguntaID", question, "enqueteRespostaTexto", answers(i), "enqueteRespostaIndice", answers.Length - i)
        Next
    End Sub

    <Fact>
    Public Sub PollShowsTheActiveQuestionAndCountsVotes()
        Cache.Flush()
        Execute("DELETE FROM Tb_Enquete_Perguntas")
        AddPoll(1, True, "Sim", "Não")
        AddPoll(2, False, "Talvez")

        ' Only question 1 is active, and its answers are expected in index order, so "Não" comes
        ' before "Sim".
        Dim survey = EnqueteManager.GetRandomSurveyFromCache(True)
        Assert.Equal({"Não", "Sim"}, survey.Select(Function(r) r.enqueteRespostaTexto))
        Assert.Equal({"Pergunta 1"}, survey.Select(Function(r) r.enquetePerguntaTexto).Distinct())
        ' Each vote adds one to answer 10's counter, so two votes give 2; an unknown answer id
        ' returns False.
        Assert.True(EnqueteManager.SaveVote(10))
        Assert.True(EnqueteManager.SaveVote(10))
        Assert.Equal(2, CInt(Scalar("SELECT enqueteRespostaVotos FROM Tb_Enquete_Respostas WHERE enqueteRespostaID = 10")))
        Assert.False(EnqueteManager.SaveVote(99))
    End Sub

    <Fact>
    Public Sub PollIsCachedAndPicksOneActiveQuestionWithAnswers()
        Cache.Flush()
        Execute("DELETE FROM Tb_Enquete_Perguntas")
        AddPoll(1, True, "Sim", "Não")
        AddPoll(2, False, "Talvez", "Nunca", "Sempre")
        AddPoll(3, True)
        ' Two answers means question 1 was picked: question 2 is inactive and question 3 has no
        ' answers.
        Assert.Equal(2, EnqueteManager.GetRandomSurveyFromCache(False).Count)

        Execute("UPDATE Tb_Enquete_Perguntas SET enquetePerguntaAtiva = @p0 WHERE enquetePerguntaID = 1", False)
        Assert.Equal(2, EnqueteManager.GetRandomSurveyFromCache(False).Count)
        ' The cached survey ignores the deactivation; the reload finds only question 3 active, and
        ' with no answers the result is empty.
        Assert.Empty(EnqueteManager.GetRandomSurveyFromCache(True))

        Execute("UPDATE Tb_Enquete_Perguntas SET enquetePerguntaAtiva = @p0", True)
        ' Every question is now active. The loop expects a non-empty survey on each of five draws,
        ' so question 3, which has no answers, is expected never to be picked, while question 2
        ' brings its three answers.
        For i As Integer = 1 To 5
            Dim survey = EnqueteManager.GetRandomSurveyFromCache(True)
            Dim question As Integer = survey.Select(Function(r) r.enquetePerguntaID).Distinct().Single()
            Assert.Equal(If(question = 1, 2, 3), survey.Count)
        Next
    End Sub

    <Fact>
    Public Sub StoreSettingsGiveTheLastOrderAndTheShelfOfEachCategory()
        Execute("DELETE FROM Tb_Pedidos")
        Execute("DELETE FROM Tb_Departamentos")
        Execute("DELETE FROM Tb_Prateleiras")
        ' An empty table gives 0 as a Long, and the result is the highest id, not the last one
        ' inserted: 9 after inserting 9 and then 5.
        Assert.Equal(0L, StoreConfig.GetLastOrderID())
        InsertRow("Tb_Pedidos", "pedidoID", 9L)
        InsertRow("Tb_Pedidos", "pedidoID", 5L)
        Assert.Equal(9L, StoreConfig.GetLastOrderID())

        InsertRow("Tb_Prateleiras", "prateleiraID", 3, "prateleiraQtdProdutos", 12, "prateleiraQtdColunas", 4, "prateleiraOrderBy", "preco", "prateleiraUserControl", "Vitrine.ascx")
        InsertRow("Tb_Departamentos", "departID", 7, "prateleiraID", 3)
        ' Department 8 points at a shelf that does not exist and is left out of the settings list.
        InsertRow("Tb_Departamentos", "departID", 8, "prateleiraID", 99)
        Dim shelf = StoreConfig.GetConfigPrateleirasList().Single()
        Assert.Equal({7, 3, 12, 4}, {shelf.departID, shelf.prateleiraID, shelf.prateleiraQtdProdutos, shelf.prateleiraQtdColunas})
        Assert.Equal({"preco", "Vitrine.ascx"}, {shelf.prateleiraOrderBy, shelf.prateleiraUserControl})
    End Sub

    <Fact>
    Public Sub VisualSettingsAreUpdatedByGroupNameAndId()
        Execute("DELETE FROM Tb_Config_Visual_Items")
        ' Each entry is "group:name". It is split below into cfgVisualID and the item name, with
        ' ids 1 to 12 in this order and every value starting as "-".
        Dim items = {"3:RankCount", "3:ShowValues", "3:Scale", "3:Visible", "3:CssClass", "3:Outro", "4:RankCount",
                     "6:ShowBackToTop", "6:PagerSettings.Position", "6:ItemSettings.ImagePosition", "6:RowPerPage", "6:ItemSettings.MaxLength"}
        For i As Integer = 0 To items.Length - 1
            InsertRow("Tb_Config_Visual_Items", "cfgVisualItemID", i + 1, "cfgVisualID", CInt(items(i).Split(":"c)(0)), "cfgVisualItemName", items(i).Split(":"c)(1), "cfgVisualItemValue", "-")
        Next
        Assert.Equal(12, VisualConfig.GetVisualItemsConfigList().Count)

        Assert.True(VisualConfig.UpdateConfigTagCloud(3, "20", "5", True, False, "nuvem"))
        Assert.True(VisualConfig.UpdateConfigNotices(True, "Top", "Left", 15, 200))
        Assert.True(VisualConfig.UpdateConfigVisualItem(6, "mais"))
        Assert.True(VisualConfig.UpdateConfigVisualItem(4, "RankCount", "30"))
        ' Values in id order: items 1 to 5 get rank 20, show-values True, scale 5, visible False
        ' and class nuvem; item 6 gets "mais" by id; item 7 gets 30 by group 4 and name; items 8
        ' to 12 get the notice settings, where the Boolean is stored as "1" instead of "True".
        Assert.Equal("20|True|5|False|nuvem|mais|30|1|Top|Left|15|200", ColumnValues("Tb_Config_Visual_Items", "cfgVisualItemValue", "cfgVisualItemID"))

        Assert.False(VisualConfig.UpdateConfigVisualItem(99, "x"))
        Assert.Equal("O registro para alteração não foi localizado.", VisualConfig.ErrorMessage)
        ' An unknown id, or a name that group 4 lacks, returns False; a tag-cloud update for group
        ' 5, which has no items, returns True but changes nothing, as the unchanged string shows.
        Assert.False(VisualConfig.UpdateConfigVisualItem(4, "Scale", "x"))
        Assert.True(VisualConfig.UpdateConfigTagCloud(5, "1", "1", False, False, ""))
        Assert.Equal("20|True|5|False|nuvem|mais|30|1|Top|Left|15|200", ColumnValues("Tb_Config_Visual_Items", "cfgVisualItemValue", "cfgVisualItemID"))
    End Sub

    Private Shared Sub AddPaymentMethod(ByVal id As Integer, ByVal name As String, ByVal ativo As Boolean, ByVal pagtoAtivo As Integer)
        ' ativo and pagtoAtivo are separate columns, and the lists below filter on different ones.
        InsertRow("Tb_Formas_Pagto", "pagtoID", id, "pagtoNome", name, "ativo", ativo, "pagtoAtivo", pagtoAtivo)
    End Sub

    <Fact>
    Public Sub PaymentMethodsAreListedAndUpdated()
        Execute("DELETE FROM Tb_Formas_Pagto")
        Execute("DELETE FROM Tb_Formas_Pagto_Config")
        AddPaymentMethod(1, "Cartão", True, 0)
        AddPaymentMethod(2, "Boleto", True, 1)
        AddPaymentMethod(3, "Cheque", False, 1)
        InsertRow("Tb_Formas_Pagto_Config", "pagtoID", 2, "formaPagtoFieldName", "Banco", "formaPagtoFieldValue", "237")

        ' The name list keeps both methods whose ativo is True, whatever their pagtoAtivo, and
        ' leaves out Cheque. Its items are read late-bound through Object.
        Assert.Equal({"Boleto", "Cartão"}, FormasPagtoManager.GetNameIdList().Cast(Of Object)().Select(Function(m) CStr(m.pagtoNome)))
        Assert.True(FormasPagtoManager.UpdatePagtoById(1, 1, "cartao.png", 10, 5000, "e-mail", "geral", "recibo"))
        Assert.Equal("1|cartao.png|10|5000|e-mail|geral|recibo", ColumnValues("Tb_Formas_Pagto WHERE pagtoID = 1",
            "pagtoAtivo || '|' || pagtoLogo || '|' || pagtoMinimo || '|' || pagtoMaximo || '|' || pagtoInstrucoesEmail || '|' || pagtoInstrucoesGerais || '|' || pagtoInstrucoesRecibo", "pagtoID"))
        ' Config items are found by method id and field name.
        Assert.True(FormasPagtoManager.UpdatePagtoConfigItem(2, "Banco", "341"))
        Assert.Equal("341", ColumnValues("Tb_Formas_Pagto_Config", "formaPagtoFieldValue", "formaPagtoCfgID"))
    End Sub

    <Fact>
    Public Sub PaymentMethodCachesHoldTheEnabledOnesUntilCleared()
        Cache.Flush()
        Execute("DELETE FROM Tb_Formas_Pagto")
        Execute("DELETE FROM Tb_Formas_Pagto_Config")
        AddPaymentMethod(1, "Cartão", True, 0)
        AddPaymentMethod(2, "Boleto", True, 1)
        AddPaymentMethod(3, "Cheque", False, 1)
        InsertRow("Tb_Formas_Pagto_Config", "pagtoID", 3, "formaPagtoFieldName", "Banco", "formaPagtoFieldValue", "237")
        ' The cached list needs ativo True and pagtoAtivo 1, so only Boleto qualifies. The config
        ' list is not filtered by the method's flags: its one row belongs to inactive Cheque.
        Assert.Equal("Boleto", FormasPagtoManager.GetListFromCache(False).Single().pagtoNome)
        Assert.Equal(1, FormasPagtoManager.GetConfigListFromCache(False).Count)

        Assert.True(FormasPagtoManager.UpdatePagtoById(1, 1, "", 0, 0, "", "", ""))
        InsertRow("Tb_Formas_Pagto_Config", "pagtoID", 2, "formaPagtoFieldName", "Agencia", "formaPagtoFieldValue", "1")
        ' Activating Cartão and adding a config row leave both caches unchanged until they are
        ' reloaded with True.
        Assert.Equal(1, FormasPagtoManager.GetListFromCache(False).Count)
        Assert.Equal(1, FormasPagtoManager.GetConfigListFromCache(False).Count)
        Assert.Equal(2, FormasPagtoManager.GetListFromCache(True).Count)
        Assert.Equal(2, FormasPagtoManager.GetConfigListFromCache(True).Count)

        ' An unknown method id returns False and sets a message.
        Assert.False(FormasPagtoManager.UpdatePagtoById(99, 1, "", 0, 0, "", "", ""))
        Assert.NotEmpty(FormasPagtoManager.ErrorMessage)
        Assert.True(FormasPagtoManager.UpdatePagtoConfigItem(2, "Conta", "9"))
        ' Updating a field name that method 2 does not have returns True but adds no row.
        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM Tb_Formas_Pagto_Config")))
    End Sub

    <Fact>
    Public Sub PaymentRulesJoinTheirInstalmentTermsAndMethods()
        Cache.Flush()
        For Each table In {"Tb_Formas_Pagto", "Tb_Regras_Pagamento", "Tb_Regras_Parcelamento"}
            Execute("DELETE FROM " & table)
        Next
        AddPaymentMethod(1, "Cartão", True, 1)
        AddPaymentMethod(2, "Boleto", True, 0)
        AddPaymentMethod(3, "Cheque", False, 1)
        InsertRow("Tb_Regras_Pagamento", "regraPagtoID", 1, "regraPagtoNome", "Padrão", "regraPagtoFaixaFim", 1000D)
        For Each method In {1, 2, 3}
            ' Term ids are method × 10 and interest-free instalments are method + 2: Cartão gets
            ' 10 and 3, Boleto 20 and 4, Cheque 30 and 5.
            InsertRow("Tb_Regras_Parcelamento", "regraParcID", method * 10, "regraPagtoID", 1, "pagtoID", method, "regraParcSemJuros", method + 2, "regraParcTaxaJuros", 1.99D)
        Next

        Dim rules = FormasPagtoManager.GetPaymentRulesList().OrderBy(Function(r) r.pagtoID).ToList()
        ' The rules list drops Cheque (ativo False) but keeps Boleto despite pagtoAtivo 0.
        Assert.Equal({1, 2}, rules.Select(Function(r) r.pagtoID))
        Assert.Equal({"Padrão", "Cartão"}, {rules(0).regraPagtoNome, rules(0).pagtoNome})
        Assert.Equal({3D, 1000D, 1.99D}, {rules(0).regraParcSemJuros, rules(0).regraPagtoFaixaFim, rules(0).regraParcTaxaJuros})
        ' The cached terms view keeps only Cartão: Boleto fails on pagtoAtivo and Cheque on ativo.
        Dim offered = CacheDataLinqHelper.RegrasParcelamentoViewList.Single()
        Assert.Equal({10, 3}, {offered.regraParcID, offered.regraParcSemJuros})
    End Sub

    <Fact>
    Public Sub PopupsAndNoticesAreRead()
        Cache.Flush()
        Execute("DELETE FROM Tb_Popup_Config")
        Execute("DELETE FROM Tb_Avisos")
        InsertRow("Tb_Popup_Config", "popupNavigateUrl", "/promo.aspx", "popupVisible", True)
        InsertRow("Tb_Avisos", "avisoTexto", "Frete grátis")

        Assert.Equal("/promo.aspx", PopupManager.GetList().Single().popupNavigateUrl)
        Assert.Equal("Frete grátis", QuadroAvisosManager.GetListFromCache(False).Single().avisoTexto)
        InsertRow("Tb_Avisos", "avisoTexto", "Feriado")
        ' Notices stay cached until a call with True.
        Assert.Equal(1, QuadroAvisosManager.GetListFromCache(False).Count)
        Assert.Equal(2, QuadroAvisosManager.GetListFromCache(True).Count)
    End Sub

End Class
