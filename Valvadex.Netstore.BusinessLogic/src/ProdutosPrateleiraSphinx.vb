' Queries a Sphinx search server with the caller's filter text and turns each returned match into
' a ProdutosPrateleiraModel, reading every attribute by its lowercased name.
' GetSearchListFromCache does the whole job in one call: it builds a key from the lojaID app
' setting and the profile id, configures the client, runs the query, maps the rows and then
' records the hit count. When the call fails, it stores the exception's message before rethrowing.
' Callers read TotalRecords or ErrorMessage after the call, on the same thread.
Imports SphinxClassLibrary
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports System.Configuration
''' <summary>
''' Runs a product search and maps each match into ProdutosPrateleiraModel. Its state is kept in
''' thread-static Shared fields, so each thread sees the values left by its own most recent call.
''' </summary>
Public Class ProdutosPrateleiraSphinx

#Region " Member Variables "

    ''' <summary>
    ''' Updated by every query that completes, including one with no hits.
    ''' </summary>
    <ThreadStatic()> _
    Private Shared m_TotalRecords As Integer
    ''' <summary>
    ''' Set only when a query throws. A later successful call does not clear it, so it can still
    ''' hold an older failure's message.
    ''' </summary>
    <ThreadStatic()> _
    Private Shared m_ErrorMessage As String


#End Region

#Region " Public Methods "

    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return ProdutosPrateleiraSphinx.m_ErrorMessage
        End Get
    End Property

    ''' <summary>
    ''' Get the Total Records by the last executed query
    ''' </summary>
    Public Shared ReadOnly Property TotalRecords() As Integer
        Get
            Return ProdutosPrateleiraSphinx.m_TotalRecords
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing, not an empty list, when the query yields no matches. Throws
    ''' ApplicationException when the query or the mapping of any row fails.
    ''' </summary>
    Public Shared Function GetSearchListFromCache(ByVal userProfileId As Integer, _
     ByVal categoryId As Integer, ByVal filter As String, ByVal imageSize As Integer, _
     ByVal cacheMinutes As Integer, ByVal orderBy As String) _
    As List(Of ProdutosPrateleiraModel)

        Dim cacheManager As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim objectList As List(Of ProdutosPrateleiraModel) = Nothing
        Dim hitCount As Integer?
        ' For example, lojaID "7" and userProfileId 12 give
        ' "idx_src_7_products_clientePerfilID_12", which is passed as the second argument of
        ' Query.
        Dim cacheKey As String = String.Concat("idx_src_", _
                                                ConfigurationManager.AppSettings("lojaID"), _
                                                "_products_clientePerfilID_", _
                                                userProfileId.ToString)

        ' Create the Sphinx Client 
        Dim sphinx = New SphinxClient("192.168.5.61", 9312)
        ' Set the Sphinx Server Address
        sphinx.Host = ConfigurationManager.AppSettings("SphinxServerAddress")

        ' Add Optional Settings
        sphinx.Mode = MatchModes.Extended2
        sphinx.Ranker = RankingModes.ProximityBM25
        ' Raises produtoNome's field weight to 5, so text matches in the name push a product
        ' higher in the relevance sort below.
        sphinx.FieldsWeights.Add("produtoNome", 5)
        sphinx.Sort = SortModes.Relevance
        sphinx.Limit = 999

        Try
            ' Execute The Query
            Dim results As Result = sphinx.Query(filter, cacheKey, "")

            ' hitCount always starts as Nothing, so this branch always runs and takes the number
            ' of matches in the returned result.
            If hitCount Is Nothing Then
                hitCount = results.Matches.Count()
            End If
            ' Process Results ---------------------------------

            If hitCount > 0 Then
                hitCount = results.Matches.Count()
                Dim matches As IEnumerable(Of Match) = results.Matches
                If matches IsNot Nothing Then
                    ' The list is created only when there is at least one match; with zero hits
                    ' objectList stays Nothing.
                    objectList = New List(Of ProdutosPrateleiraModel)
                    For Each row In matches
                        Dim model As ProdutosPrateleiraModel = New ProdutosPrateleiraModel()
                        ' Attribute keys are lowercased, so "FreteRegiaoDataIni" is looked up as
                        ' "freteregiaodataini". Dates arrive as strings and CDate parses them
                        ' using the current culture, so a date it can't parse throws and ends up
                        ' in the Catch below.
                        model.FreteRegiaoDataFim = CDate(row.DicAttrValues("freteRegiaoDataFim".ToLower()).AsString)
                        model.FreteRegiaoDataIni = CDate(row.DicAttrValues("FreteRegiaoDataIni".ToLower()).AsString)
                        model.FreteRegiaoIcone = row.DicAttrValues("freteRegiaoIcone".ToLower()).AsString
                        model.FreteRegiaoID = row.DicAttrValues("freteRegiaoID".ToLower()).AsInt
                        ' Float attributes are converted to Decimal with CDec for the money and
                        ' rating fields.
                        model.FreteRegiaoMinCompra = CDec(row.DicAttrValues("freteRegiaoMinCompra".ToLower()).AsFloat)
                        model.MediaTypeUrl = row.DicAttrValues("mediaTypeUrl".ToLower()).AsString
                        model.PrecoComDesconto = CDec(row.DicAttrValues("precoComDesconto".ToLower()).AsFloat)
                        model.PrecoSemDesconto = CDec(row.DicAttrValues("precoSemDesconto".ToLower()).AsFloat)
                        model.ProdutoDescricao = row.DicAttrValues("produtoDescricao".ToLower()).AsString
                        model.ProdutoEdicaoLimitada = row.DicAttrValues("produtoEdicaoLimitada".ToLower()).asBoolean
                        model.ProdutoEstoque = row.DicAttrValues("produtoEstoque".ToLower()).AsInt
                        model.ProdutoEstoqueManager = row.DicAttrValues("produtoEstoqueManager".ToLower()).asBoolean
                        model.ProdutoEstoqueMinimo = row.DicAttrValues("produtoEstoqueMinimo".ToLower()).AsInt
                        ' The match's document id becomes the product key. CInt throws if the id
                        ' is outside the Integer range.
                        model.ProdutoID = CInt(row.Id)
                        model.ProdutoMediaFileName = row.DicAttrValues("ProdutoMediaFileName".ToLower()).AsString
                        model.ProdutoNewFromDate = CDate(row.DicAttrValues("produtoNewFromDate".ToLower()).AsString)
                        model.ProdutoNewToDate = CDate(row.DicAttrValues("produtoNewToDate".ToLower()).AsString)
                        model.ProdutoNome = row.DicAttrValues("produtoNome".ToLower()).AsString
                        model.ProdutoSKU = row.DicAttrValues("ProdutoSKU".ToLower()).AsString
                        model.ProdutoUrlSeo = row.DicAttrValues("produtoUrlSeo".ToLower()).AsString
                        model.Rating = CDec(row.DicAttrValues("Rating".ToLower()).AsFloat)
                        model.RegraPagtoID = row.DicAttrValues("regraPagtoID".ToLower()).AsInt
                        objectList.Add(model)
                    Next
                    matches = Nothing
                End If
            End If

        Catch excp As Exception
            ' Set the Error Message
            m_ErrorMessage = excp.Message
            ' The original exception is kept as the inner exception, and TotalRecords keeps its
            ' previous value on this path.
            Throw New ApplicationException("Could not retrieve the request object. " _
                                            & "ProdutosPrateleira.GetListFromCache", excp)

        End Try

        ' Save the total records
        If Not (hitCount Is Nothing) Then
            ' Reached only after a successful query, because the Catch always rethrows. A zero
            ' count is stored too.
            If (hitCount >= 0) Then
                ' Set the Total Count of Records
                m_TotalRecords = hitCount.Value
            End If
        End If

        Return objectList

    End Function

#End Region
End Class
