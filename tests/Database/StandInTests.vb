Imports Valvadex.Netstore.BusinessLogic
Imports Valvadex.Netstore.Core
Imports Valvadex.Netstore.Dal

Public Class StandInTests

    <Fact>
    Public Sub FeaturesListReturnsTheStoredRows()
        ' The table is emptied so that only the two rows inserted here are read back.
        Execute("DELETE FROM Tb_Config_Features")
        Execute("INSERT INTO Tb_Config_Features (configFeatureItemName, configFeatureItemValue, configFeatureItemValueType, voa_version) VALUES (@p0, @p1, @p2, 0)", "ExibirEsgotados", "true", "System.Boolean")
        Execute("INSERT INTO Tb_Config_Features (configFeatureItemName, configFeatureItemValue, configFeatureItemValueType, voa_version) VALUES (@p0, @p1, @p2, 0)", "ItensPorPagina", "12", "System.Int32")

        Dim features = FeaturesConfig.GetFeaturesItemsConfigList()

        ' Names are sorted before comparing, so the order of the returned list does not matter;
        ' values come back as the stored strings.
        Assert.Equal({"ExibirEsgotados", "ItensPorPagina"}, features.Select(Function(f) f.configFeatureItemName).OrderBy(Function(n) n))
        Assert.Equal("12", features.Single(Function(f) f.configFeatureItemName = "ItensPorPagina").configFeatureItemValue)
    End Sub

    <Fact>
    Public Sub NotifyMeInsertsThenUpdatesTheSameEmailAndProduct()
        Execute("DELETE FROM Tb_Aviseme")

        ' A second insert for the same email and product updates that row, renaming it and setting
        ' the sent flag back to False. A new product adds a row, so 2 rows remain.
        Assert.True(AviseMe.InsertItem(7, "Ana", "ana@loja.com.br"))
        Execute("UPDATE Tb_Aviseme SET avisemeEnviado = @p0", True)
        Assert.True(AviseMe.InsertItem(7, "Ana Maria", "ana@loja.com.br"))
        Assert.True(AviseMe.InsertItem(8, "Ana", "ana@loja.com.br"))

        Assert.Equal(2, CInt(Scalar("SELECT COUNT(*) FROM Tb_Aviseme")))
        Assert.Equal("Ana Maria", Scalar("SELECT avisemeNomeCliente FROM Tb_Aviseme WHERE produtoID = 7"))
        Assert.False(CBool(Scalar("SELECT avisemeEnviado FROM Tb_Aviseme WHERE produtoID = 7")))
    End Sub

    <Fact>
    Public Sub StoreSettingsAreUpdatedAndReadBack()
        Execute("DELETE FROM Tb_Config")
        ' On an empty table GetConfigList returns Nothing and ErrorMessage carries the reason,
        ' which If picks up.
        Assert.Equal("Nenhum registro localizado.", If(StoreConfig.GetConfigList(), StoreConfig.ErrorMessage))
        ' Inserts one row with every column set; @p0 puts False into the four flag columns.
        Execute("INSERT INTO Tb_Config (configLojaFechada, configLojaFechadaContent, configLojaFooterContent, configNumBoleto, configNumDeposito, configTermoServico, configTermoServicoContent, configLojaPlano, configLojaPlanoValor, configLojaLimiteProdutos, configLojaCustoProduto, configLojaLimitePageViews, configLojaEspacoDisco, configLojaCustoPageView, configLojaEspacoDiscoCustoGB, configLojaUrlRewriteAtivo, configLojaEmailMarketingCusto, configLojaContasEmail, configLojaCustoEmailAdicional, configLojaDominios, configLojaCustoDominio, configLojaSSLDedicado, configLojaSSLDedicadoAdicional, voa_version) " &
                "VALUES (@p0, '', 'rodapé antigo', 0, 0, @p0, '', 'básico', 0, 0, 0, 0, 0, 0, 0, @p0, 0, 0, 0, 0, 0, @p0, 0, 0)", False)

        ' The arguments are the footer text, whether the store is closed, and the closed-store
        ' message.
        Assert.True(StoreConfig.UpdateConfigOthers("Rodapé novo", True, "Voltamos logo"))

        Dim config As Tb_Config = StoreConfig.GetConfigList()
        Assert.Equal("Rodapé novo", config.configLojaFooterContent)
        Assert.True(config.configLojaFechada)
        Assert.Equal("Voltamos logo", config.configLojaFechadaContent)
    End Sub

    <Fact>
    Public Sub VisitStatisticsFlushAddsEachDayOnce()
        Execute("DELETE FROM Tb_Statistics_Tracker")
        Dim queue As New Queue(Of TrackerRequest)
        ' Each request carries a time plus unique users and page views, and requests are grouped
        ' by calendar day.
        queue.Enqueue(New TrackerRequest(New Date(2026, 3, 1, 10, 0, 0), 1, 3))
        queue.Enqueue(New TrackerRequest(New Date(2026, 3, 1, 11, 30, 0), 2, 4))
        queue.Enqueue(New TrackerRequest(New Date(2026, 3, 2, 9, 0, 0), 5, 6))

        ' Day 1 sums 1 + 2 = 3 users and 3 + 4 = 7 views. Day 2 gets 5, and the second flush adds
        ' 1 to the existing row, making 6. The flushed queue is left empty.
        Tracker.FlushRequestQueueCache(queue)
        Tracker.FlushRequestQueueCache(New Queue(Of TrackerRequest)({New TrackerRequest(New Date(2026, 3, 2, 18, 0, 0), 1, 1)}))

        Assert.Empty(queue)
        Assert.Equal(3, CInt(Scalar("SELECT trackerUniqueUsers FROM Tb_Statistics_Tracker WHERE trackerDateID = @p0", New Date(2026, 3, 1))))
        Assert.Equal(7, CInt(Scalar("SELECT trackerPageViews FROM Tb_Statistics_Tracker WHERE trackerDateID = @p0", New Date(2026, 3, 1))))
        Assert.Equal(6, CInt(Scalar("SELECT trackerUniqueUsers FROM Tb_Statistics_Tracker WHERE trackerDateID = @p0", New Date(2026, 3, 2))))
    End Sub

    <Fact>
    Public Sub QueryOnAMissingTableIsASqlException()
        ' SQL Server reports an unknown object name as error 208.
        Dim e = Assert.Throws(Of SqlException)(Sub() Scalar("SELECT COUNT(*) FROM Tb_Que_Nao_Existe"))
        Assert.Equal(208, e.Number)
        Using db As New NetstoreObjectsDataContext()
            Assert.Throws(Of SqlException)(Sub() db.ExecuteQuery(Of Integer)("SELECT 1 FROM Tb_Que_Nao_Existe").ToList())
            ' COUNT over no matching rows still returns one row, holding 0.
            Assert.Equal(0, db.ExecuteQuery(Of Integer)("SELECT COUNT(*) FROM Tb_Statistics_Tracker WHERE trackerPageViews < 0").Single())
        End Using
    End Sub

End Class
