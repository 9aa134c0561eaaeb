Imports Valvadex.Netstore.BusinessLogic

Public Class SphinxSearchTests

    ''' <summary>Rebuilds the product indexes from the database and restarts searchd (scripts/sphinx.sh).</summary>
    Private Shared Sub Reindex()
        ' Runs the script named by NETSTORE_SPHINX_SCRIPT through bash with the argument
        ' "reindex". UseShellExecute must be False so that standard error can be redirected, which
        ' lets a failing script's own message become the assertion text.
        Dim info As New ProcessStartInfo("bash", Environment.GetEnvironmentVariable("NETSTORE_SPHINX_SCRIPT") & " reindex") With {.UseShellExecute = False, .RedirectStandardError = True}
        Using reindexing = Process.Start(info)
            ' Standard error is read to the end before WaitForExit, so a script that writes a lot
            ' of errors cannot block on a full pipe while the test waits for it to exit.
            Dim errors As String = reindexing.StandardError.ReadToEnd()
            reindexing.WaitForExit()
            Assert.True(reindexing.ExitCode = 0, errors)
        End Using
    End Sub

    <Fact>
    Public Sub WordSearchFindsTheProductsWithTheNameMatchFirst()
        ClearCatalog()
        Produto(901, "Meia Social", keywords:="meia")
        Execute("UPDATE Tb_Produtos SET produtoDescricao = 'Combina com sapato social' WHERE produtoID = 901")
        Produto(902, "Sapato Couro Preto")
        Produto(903, "Camisa Branca")
        For Each id In {901, 902, 903}
            Preco(id, 4, 50D, 2D, 89.9D)
            Midia(id, 2, "foto-" & id & ".jpg")
        Next
        Departamento(30, "Moda", 1, 901, 902, 903)
        ' The search reads the rebuilt index and not the tables, so every row set up above is only
        ' visible after this step.
        Reindex()

        Dim found = ProdutosPrateleiraSphinx.GetSearchListFromCache(4, 0, "sapato", 0, 0, "")

        ' Product 902 matches "sapato" in its name and comes first; 901 matches only through the
        ' description set above, and 903 does not match at all, so two results and a total of two
        ' are expected.
        Assert.Equal({902, 901}, found.Select(Function(p) p.ProdutoID))
        Assert.Equal(2, ProdutosPrateleiraSphinx.TotalRecords)
        Dim sapato = found(0)
        Assert.Equal("Sapato Couro Preto", sapato.ProdutoNome)
        Assert.Equal("SKU-902", sapato.ProdutoSKU)
        Assert.Equal(89.9D, Math.Round(sapato.PrecoComDesconto, 2))
        Assert.Equal(100D, Math.Round(CDec(sapato.PrecoSemDesconto), 2))
        Assert.Equal("foto-902.jpg", sapato.ProdutoMediaFileName)
        Assert.Equal("/fotos/2/", sapato.MediaTypeUrl)
        Assert.Equal(10, sapato.ProdutoEstoque)
        Assert.Equal(New Date(2020, 1, 1), sapato.ProdutoNewFromDate)

        ' A query with no hits is expected to return Nothing instead of an empty list, and it also
        ' resets the shared TotalRecords to 0 instead of leaving the previous search's count.
        Assert.Null(ProdutosPrateleiraSphinx.GetSearchListFromCache(4, 0, "bicicleta", 0, 0, ""))
        Assert.Equal(0, ProdutosPrateleiraSphinx.TotalRecords)
    End Sub

End Class
