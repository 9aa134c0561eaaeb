
''' <summary>Rows the order tests set up, and the ASP.NET request the order session cookie runs in.</summary>
Public MustInherit Class OrdersTestBase

    ''' <summary>Empties the order, cart, product and customer tables (and more) and flushes the BL's cache.</summary>
    Protected Shared Sub ClearOrderTables(ByVal ParamArray more() As String)
        Microsoft.Practices.EnterpriseLibrary.Caching.CacheFactory.GetCacheManager("Cache Manager").Flush()
        For Each table In {"Tb_Pedidos", "Tb_Pedidos_Itens", "Tb_Pedidos_Pagamentos", "Tb_Pedidos_Adicionais", "Tb_Pedidos_Descontos",
                           "Tb_Pedidos_Detalhes", "Tb_Pedidos_Dados_Acesso", "Tb_Produtos", "Tb_Produtos_Precos", "Tb_Clientes"}.Concat(more)
            Execute("DELETE FROM " & table)
        Next
    End Sub

    Protected Shared Sub AddCustomer(ByVal id As Integer, Optional ByVal email As String = "ana@loja.com.br")
        InsertRow("Tb_Clientes", "clienteID", id, "clienteEmail", email, "clienteNome", "Ana Souza", "clienteEndRua", "Rua das Flores",
                  "clienteEndCidade", "Campinas", "clienteEndUF", "SP", "clienteEndPais", "BRA", "clienteEndCEP", "13010000", "clientePerfilID", 1)
    End Sub

    ''' <summary>An active product (price for profile 1 = preco, stock managed, discount group 2) with its limits, weight and size.</summary>
    Protected Shared Sub AddProduct(ByVal id As Integer, ByVal preco As Decimal, Optional ByVal estoque As Integer = 50, Optional ByVal maxCompra As Integer = 10,
                                    Optional ByVal minCompra As Integer = 1, Optional ByVal peso As Integer = 1000, Optional ByVal promocao As Decimal = 0D)
        InsertRow("Tb_Produtos", "produtoID", id, "produtoSKU", "SKU" & id, "produtoNome", "Produto " & id, "produtoPeso", peso, "produtoAltura", 10,
                  "produtoLargura", 10, "produtoComprimento", 10, "produtoEstoqueManager", True, "produtoEstoque", estoque, "produtoMaxCompra", maxCompra,
                  "produtoMinCompra", minCompra, "produtoGrupoDesconto", 2, "produtoStatus", True, "produtoAllowGiftPackage", True, "produtoAllowGiftMsg", True)
        InsertRow("Tb_Produtos_Precos", "produtoID", id, "clientePerfilID", 1, "produtoIPI", 5D, "precoCusto", preco, "precoMarkup1", 1D, "precoComDesconto", promocao)
    End Sub

    ''' <summary>An order delivered to cep, with its payment row; its temporary code is "T" and the id in 21 digits.</summary>
    Protected Shared Sub AddOrder(ByVal id As Long, Optional ByVal clienteID As Integer = 0, Optional ByVal finalizado As Boolean = False, Optional ByVal cep As String = "13010000")
        InsertRow("Tb_Pedidos", "pedidoID", id, "clienteID", clienteID, "statusID", 1, "endEntregaCEP", cep, "pedidoCodigoTemp", "T" & id.ToString("D21"))
        InsertRow("Tb_Pedidos_Pagamentos", "pedidoID", id, "pedidoPagtoFinalizado", finalizado)
    End Sub

    ''' <summary>An order line: qtd units at preco, each of weight peso (g) and 10 cm a side, in discount group 2.</summary>
    Protected Shared Sub AddItem(ByVal pedidoID As Long, ByVal produtoID As Integer, ByVal qtd As Integer, ByVal preco As Decimal, Optional ByVal peso As Integer = 1000,
                                 Optional ByVal freteRegiaoID As Integer = 0, Optional ByVal gift As Boolean = False, Optional ByVal embalagemID As Integer = 0)
        InsertRow("Tb_Pedidos_Itens", "pedidoID", pedidoID, "produtoID", produtoID, "produtoSKU", "SKU" & produtoID, "itemDescricao", "Produto " & produtoID,
                  "itemQuantidade", qtd, "itemPrecoVenda", preco, "itemPeso", peso, "itemAlturaEmb", 10, "itemLarguraEmb", 10, "itemComprimentoEmb", 10,
                  "itemGrupoDesconto", 2, "itemGift", gift, "embalagemID", embalagemID, "freteRegiaoID", freteRegiaoID)
    End Sub

    ''' <summary>A GET of the store's page with a session and cookies ("name=value"), as the current request.</summary>
    Protected Shared Function NewRequest(ByVal ParamArray cookies() As String) As HttpContext
        Dim context = Web.Context("origem=teste")
        For Each cookie In cookies.Select(Function(c) c.Split("="c))
            context.Request.Cookies.Add(New HttpCookie(cookie(0), cookie(1)))
        Next
        Return context
    End Function

End Class
