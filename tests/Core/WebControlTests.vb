Imports Telerik.Web.UI
Imports Valvadex.Netstore.Core

Public Class WebControlHelperTests

    <Fact>
    Public Sub LinksAndButtonsPointToTheTargetPage()
        ' Web.Context makes a request with a session the current one; the helpers below read it to
        ' resolve "~/" paths.
        Web.Context()
        Dim link As New HyperLink() With {.NavigateUrl = "~/produto.aspx?id=5", .ImageUrl = "~/img/p.gif"}
        ' The base URL replaces the leading "~/" of NavigateUrl, and True asks for rel="nofollow".
        ' The ToolTip drops the quotes and turns each tag into a space, giving "Camisa azul &
        ' lisa ". Text keeps every character but writes the quote, ampersand, angle brackets and
        ' slash as numeric HTML entities.
        Utilities.SetupHyperlink(link, "http://www.loja.com.br/", "Camisa ""azul"" & <b>lisa</b>", True)
        Assert.Equal("http://www.loja.com.br/produto.aspx?id=5", link.NavigateUrl)
        ' ImageUrl is not joined to the base URL; with the application at "/", "~/img/p.gif"
        ' resolves to "/img/p.gif".
        Assert.Equal("/img/p.gif", link.ImageUrl)
        Assert.Equal("nofollow", link.Attributes("rel"))
        Assert.Equal("Camisa azul &  lisa ", link.ToolTip)
        Assert.Equal("Camisa &#34;azul&#34; &#38; &#60;b&#62;lisa&#60;&#47;b&#62;", link.Text)

        Dim linkButton As New LinkButton() With {.PostBackUrl = "~/carrinho.aspx", .Text = "Carrinho"}
        ' An empty text leaves the existing Text in place, and False adds no rel attribute.
        Utilities.SetupLinkButton(linkButton, "https://www.loja.com.br/", "", False)
        Assert.Equal("https://www.loja.com.br/carrinho.aspx", linkButton.PostBackUrl)
        Assert.Equal("Carrinho", linkButton.Text)
        Assert.Null(linkButton.Attributes("rel"))

        Dim button As New Button() With {.PostBackUrl = "~/login.aspx"}
        Utilities.SetupPostBackUrl(button, "https://www.loja.com.br/", "Entrar")
        Assert.Equal("https://www.loja.com.br/login.aspx", button.PostBackUrl)
        Assert.Equal("Entrar", button.ToolTip)
        ' All three helpers are expected to ignore a Nothing control without throwing.
        Utilities.SetupHyperlink(Nothing, "x", "y", True)
        Utilities.SetupLinkButton(Nothing, "x", "y", True)
        Utilities.SetupPostBackUrl(Nothing, "x", "y")
    End Sub

    <Fact>
    Public Sub CategoryLinksFollowUrlRewriting()
        Web.Context()
        ' Each link starts with Target "_self", so the tests can see whether the "_blank" argument
        ' was applied.
        Dim setup = Function(rewrite As Boolean, target As String) As HyperLink
                        Dim link As New HyperLink() With {.Target = "_self"}
                        Utilities.SetupHyperlinkCategory(link, rewrite, "http://www.loja.com.br/", 12, "Café com açúcar", target, "_blank")
                        Return link
                    End Function
        ' With rewriting, "{0}" takes the id and "{1}" a slug. "Café com açúcar", lowercased with
        ' its accents dropped and its spaces turned into hyphens, gives "cafe-com-acucar".
        Dim rewritten = setup(True, "~/c/{0}/{1}")
        Assert.Equal("http://www.loja.com.br/c/12/cafe-com-acucar", rewritten.NavigateUrl)
        Assert.Equal("_blank", rewritten.Target)
        Assert.Equal("Café com açúcar", rewritten.ToolTip)
        Assert.Equal("Caf&#233; com a&#231;&#250;car", rewritten.Text)
        ' A pattern without "~/" is formatted but not joined to the base URL, so "c/{0}.aspx"
        ' comes back as "~/c/12.aspx".
        Assert.Equal("~/c/12.aspx", setup(True, "c/{0}.aspx").NavigateUrl)
        Assert.Equal("http://outra.com.br/cafe-com-acucar", setup(True, "http://outra.com.br/{1}").NavigateUrl)
        ' Without rewriting the pattern is ignored, and the id and slug go into the query string
        ' of category.aspx.
        Assert.Equal("http://www.loja.com.br/category.aspx?id=12&c=cafe-com-acucar", setup(False, "ignorada").NavigateUrl)
        ' An empty pattern leaves Target as it was.
        Assert.Equal("_self", setup(True, "").Target)

        Dim sixArgs As New HyperLink() With {.Target = "_self"}
        ' The six-argument form takes no target window, so Target stays "_self".
        Utilities.SetupHyperlinkCategory(sixArgs, True, "http://www.loja.com.br/", 12, "Café", "~/c/{0}/{1}")
        Assert.Equal("http://www.loja.com.br/c/12/cafe", sixArgs.NavigateUrl)
        Assert.Equal("_self", sixArgs.Target)
        ' The ToolTip check shows that this call, with a Nothing id, left the link's earlier
        ' tooltip unchanged.
        Utilities.SetupHyperlinkCategory(sixArgs, False, "/", Nothing, "Outra", "~/x")
        Assert.Equal("Café", sixArgs.ToolTip)
    End Sub

    ''' <summary>
    ''' Builds a form with one control of each kind and runs it through the worker's POST. It
    ''' returns what GetPostBackControl finds during Load, when the posted values are already
    ''' loaded.
    ''' </summary>
    Private Shared Function PostBackControlOf(ByVal worker As Worker) As Control
        ' The worker's request becomes current, so the page's ProcessRequest reads the worker's
        ' verb, headers and form body.
        Web.Context(worker:=worker)
        ' The post is made up here, not from a page this server rendered, so there is nothing to validate it against.
        Dim page As New Page() With {.EnableEventValidation = False}
        Dim form As New HtmlControls.HtmlForm()
        page.Controls.Add(form)
        form.Controls.Add(New TextBox() With {.ID = "txtNome"})
        form.Controls.Add(New Button() With {.ID = "btnComprar"})
        form.Controls.Add(New ImageButton() With {.ID = "imgFrete"})
        form.Controls.Add(New LinkButton() With {.ID = "lnkSair"})
        Dim found As Control = Nothing
        Web.RunPage(page, Sub() found = Utilities.GetPostBackControl(page))
        Return found
    End Function

    <Fact>
    Public Sub PostBackControlIsTheClickedButtonOrTheEventTarget()
        ' A Button is found by its name among the form keys. An ImageButton posts only name.x and
        ' name.y, and a LinkButton comes through __EVENTTARGET. With none of these the result is
        ' Nothing.
        Assert.Equal("btnComprar", PostBackControlOf(New Worker("page.aspx", "", form:="txtNome=Ana&btnComprar=Comprar")).ID)
        Assert.Equal("imgFrete", PostBackControlOf(New Worker("page.aspx", "", form:="txtNome=Ana&imgFrete.x=3&imgFrete.y=4")).ID)
        Assert.Equal("lnkSair", PostBackControlOf(New Worker("page.aspx", "", form:="txtNome=Ana&__EVENTTARGET=lnkSair")).ID)
        Assert.Null(PostBackControlOf(New Worker("page.aspx", "", form:="txtNome=Ana")))
    End Sub

    <Fact>
    Public Sub ElementsAndMessagesAreShownOrHidden()
        ' The worker keeps the rendered response, so the scripts the page registers can be
        ' searched in w.Output once RunPage has flushed it.
        Dim w As New Worker("page.aspx", "")
        Web.Context(worker:=w)
        Dim page As New Page()
        page.Controls.Add(New HtmlControls.HtmlForm())
        Web.RunPage(page, Sub()
                              ' Of the two calls for "aviso", only the first one, which hides it,
                              ' reaches the output; a later call for the same id does not override
                              ' it.
                              Utilities.DisplayElement(page, "aviso", False)
                              Utilities.DisplayElement(page, "aviso", True)
                              Utilities.DisplayElement(page, "frete", True)
                          End Sub)
        Assert.Contains("DisplayElement('aviso', 'none');", w.Output)
        Assert.DoesNotContain("DisplayElement('aviso', 'block');", w.Output)
        Assert.Contains("DisplayElement('frete', 'block');", w.Output)

        Dim label As New Label()
        ' True shows an error in red and False a plain message in blue; either way the text goes
        ' into the label.
        Utilities.DisplayMessage(True, "Erro no pedido", label)
        Assert.Equal(Color.Red, label.ForeColor)
        Utilities.DisplayMessage(False, "Pedido gravado", label)
        Assert.Equal(Color.Blue, label.ForeColor)
        Assert.Equal("Pedido gravado", label.Text)
    End Sub

    <Fact>
    Public Sub HexColorsAndMachineKeys()
        ' Each pair of hex digits is one channel: FF gives 255, 80 gives 128 and 00 gives 0; the
        ' "#" is optional.
        Assert.Equal(Color.FromArgb(255, 128, 0), Utilities.HexToColor("#FF8000"))
        ' The three-digit short form is rejected as an argument error.
        Assert.Throws(Of ArgumentException)(Function() Utilities.HexToColor("#FFF"))
        ' A non-hex digit such as G fails while parsing.
        Assert.Throws(Of FormatException)(Function() Utilities.HexToColor("12345G"))
        ' The two-argument form falls back to the second value when the first is empty or invalid,
        ' and to white when both are invalid.
        Assert.Equal(Color.FromArgb(0, 255, 0), Utilities.HexToColor("", "#00FF00"))
        Assert.Equal(Color.FromArgb(255, 255, 255), Utilities.HexToColor("abc", "zz"))
        Assert.Equal(Color.FromArgb(1, 2, 3), Utilities.HexToColor("010203", "#00FF00"))

        ' The key is random on every read, with 64 hex digits of validation key and 32 of
        ' decryption key, so two reads differ.
        Dim key = Utilities.ASPNET20machinekey
        Assert.Matches("^<machineKey validationKey=""[0-9A-F]{64}"" decryptionKey=""[0-9A-F]{32}"" validation=""SHA1"" decryption=""AES""/>$", key)
        Assert.NotEqual(key, Utilities.ASPNET20machinekey)
    End Sub

    <Fact>
    Public Sub PageLocationNameAndBrowser()
        ' The worker maps admin/pedidos.aspx into AppDir/admin, so that folder is created first.
        IO.Directory.CreateDirectory(IO.Path.Combine(Web.AppDir, "admin"))
        ' An iPhone user agent makes the request mobile and not uplevel.
        Web.Context(worker:=New Worker("admin/pedidos.aspx", "", "Mozilla/5.0 (iPhone; CPU iPhone OS 17_0) Mobile/15E148"))
        Dim page As New Page() With {.AppRelativeVirtualPath = "~/admin/pedidos.aspx"}
        Dim location = "", name = ""
        Web.RunPage(page, Sub()
                              location = PageUtility.LocationInWebApp(page)
                              name = PageUtility.PageFileName(page)
                          End Sub)
        ' LocationInWebApp gives the folder below the application root, and PageFileName gives the
        ' bare file name.
        Assert.Equal("admin", location)
        Assert.Equal("pedidos.aspx", name)
        Assert.True(PageUtility.IsMobile())
        Assert.False(BrowserCompatibility.IsUplevel)

        ' A desktop Chrome user agent is uplevel and not mobile.
        Web.Context(worker:=New Worker("page.aspx", "", "Mozilla/5.0 (Windows NT 10.0) AppleWebKit/537.36 Chrome/120.0 Safari/537.36"))
        Assert.False(PageUtility.IsMobile())
        Assert.True(BrowserCompatibility.IsUplevel)
        ' A request with no User-Agent header is neither mobile nor uplevel. With no current
        ' context at all, IsUplevel is still False rather than an error.
        Web.Context()
        Assert.False(PageUtility.IsMobile())
        Assert.False(BrowserCompatibility.IsUplevel)
        System.Web.HttpContext.Current = Nothing
        Assert.False(BrowserCompatibility.IsUplevel)
    End Sub

End Class

Public Class RadControlsHelperTests

    <Fact>
    Public Sub GridTextsAndFilterMenuArePutIntoPortuguese()
        Dim grid As New RadGrid()
        Dim detail As New GridTableView(), nested As New GridTableView()
        detail.DetailTables.Add(nested)
        grid.MasterTableView.DetailTables.Add(detail)
        grid.FilterMenu.Items.Add(New RadMenuItem("Custom"))
        ' A second translation is expected to add no further standard filter items. The menu ends
        ' with 17 Portuguese items followed by the existing "Custom", 18 in all.
        RadControlsHelper.TranslateRadGrid(grid)
        RadControlsHelper.TranslateRadGrid(grid)

        Assert.Equal("Arraste o nome da coluna e solte aqui para agrupar pela coluna", grid.GroupPanel.Text)
        ' The pager texts are set on the grid, on the master view and on the first detail level.
        For Each pager In {grid.PagerStyle, grid.MasterTableView.PagerStyle, detail.PagerStyle}
            Assert.Equal("Paginação: {4} Exibindo página {0} de {1}, itens {2} até {3} de {5}.", pager.PagerTextFormat)
            Assert.Equal("Última Página", pager.LastPageToolTip)
        Next
        For Each view In {grid.MasterTableView, detail}
            Assert.Equal("Nenhum registro encontrado.", view.NoMasterRecordsText)
            Assert.Equal("Recarregar", view.CommandItemSettings.RefreshText)
            Assert.Equal("Cancelar", view.EditFormSettings.EditColumn.CancelText)
            Assert.Equal("Filtrar", view.ExpandCollapseColumn.FilterImageToolTip)
        Next
        ' The second detail level stays untranslated, so translation reaches only one level below
        ' the master view.
        Assert.Null(nested.NoMasterRecordsText)
        Assert.Equal("Mostrando {0} de {1} itens.", grid.GroupingSettings.GroupSplitDisplayFormat)
        Assert.Equal("Página: <b>{0}</b> de <b>{1}</b> páginas", grid.ClientSettings.ClientMessages.PagerTooltipFormatString)
        Assert.Equal("Clique aqui para ordenar", grid.SortingSettings.SortToolTip)
        Assert.Equal("Carregando...", grid.StatusBarSettings.LoadingText)
        Assert.Equal("Expandir referência própria", grid.HierarchySettings.SelfExpandTooltip)
        Assert.Equal({"Nenhum Filtro", "Contém", "Não Contém", "Inicia com", "Termina com", "Igual a", "Diferente de", "Maior que", "Menor que",
                      "Maior ou igual a", "Menor ou igual a", "Está entre", "Não está entre", "Está em branco", "Não está em branco",
                      "Está nulo", "Não está nulo", "Custom"}, grid.FilterMenu.Items.Select(Function(item) item.Text))
    End Sub

End Class
