' Serves pages of shelf product rows from LINQ to SQL views, looking first in an Enterprise
' Library cache and falling back to the database. Each public list method builds two keys: one for
' the page, and one for the total count, which is shared by every page and sort order of the same
' query. When either item is missing, the method counts only if the total was absent, then fetches
' the page and caches both with a sliding expiration. The count is handed back through the
' thread-static TotalRecords, so callers read it on the same thread right after the list call.
' Free-text searches turn the words into a Dynamic LINQ predicate through
' BuildDynamicLikeProductName, and SaveSearch logs a search phrase with its hit count.
Option Strict On
Imports Valvadex.Netstore.Dal
Imports System.Linq.Dynamic
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Microsoft.Practices.EnterpriseLibrary.Caching.Expirations
Imports System.Globalization
Imports System.Text

''' <summary>
''' Every member is Shared, so the only state kept between calls is the pair of thread-static fields
''' below, which each list method overwrites on its own thread.
''' </summary>
Public Class ProdutosPrateleira

    ''' <summary>
    ''' This holds the message of the last failed query on the calling thread.
    ''' </summary>
    <ThreadStatic()> Private Shared m_ErrorMessage As String
    ''' <summary>
    ''' There is one value for each thread, set by the last list call on it that found a total,
    ''' zero included.
    ''' </summary>
    <ThreadStatic()> Private Shared m_TotalRecords As Integer

    ''' <summary>
    ''' Set only in the catch blocks, just before the wrapped exception is thrown, and never cleared
    ''' on success, so after a good call it can still hold an older message.
    ''' </summary>
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property
    ''' <summary>
    ''' Read it right after a list call on the same thread; a cached total is reported as well as a
    ''' freshly counted one.
    ''' </summary>
    Public Shared ReadOnly Property TotalRecords() As Integer
        Get
            Return m_TotalRecords
        End Get
    End Property
    ''' <summary>
    ''' BuildDynamicLikeProductName receives the member name from [Enum].GetName, not the number,
    ''' and puts it straight into the predicate text, so each name here must also be an operator
    ''' that Dynamic LINQ accepts.
    ''' </summary>
    Public Enum Operand
        [And] = 0
        [Or] = 1
    End Enum

#Region "Shared Methods"

    ''' <summary>
    ''' The total key ignores paging and order, so page 1 and page 5 of a department reuse one
    ''' count. A zero count is never cached, so an empty department reaches the database on every
    ''' call and returns Nothing.
    ''' </summary>
    Public Shared Function GetListFromCache(ByVal _clientePerfil As Integer, ByVal _departID As Integer, ByVal _ImageSize As Integer, ByVal _skipPage As Integer, ByVal _itemsToTake As Integer, ByVal _cacheMinutes As Integer, ByVal _orderBy As String) As List(Of nsvw_ProdutosPrateleira)
        Dim totalRegs As Integer?
        Dim cache As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim retList As List(Of nsvw_ProdutosPrateleira) = Nothing
        ' New String(5) has six slots, 0 to 5, one for each placeholder in the page key.
        Dim params = New String(5) {}
        params(0) = _clientePerfil.ToString()
        params(1) = _departID.ToString()
        params(2) = _ImageSize.ToString()
        params(3) = _itemsToTake.ToString()
        params(4) = _skipPage.ToString()
        ' Spaces and "()" are stripped only for the key; the query uses _orderBy as passed. For
        ' example, "newid()" becomes "newid", and "produtoNome desc" becomes "produtoNomedesc".
        params(5) = _orderBy.Replace(" ", "").Replace("()", "")
        ' Example: profile 2, department 10, size 145, skip 20, take 10 and "produtoNome desc"
        ' give "ProdutosPrateleira_2_10_145_10_20_produtoNomedesc"; take comes before skip.
        Dim cacheKey As String = String.Format("ProdutosPrateleira_{0}_{1}_{2}_{3}_{4}_{5}", params)
        ' Only the first three values are used, here "ProdutosPrateleiraTotal_2_10_145".
        Dim cacheTotalKey As String = String.Format("ProdutosPrateleiraTotal_{0}_{1}_{2}", params)

        Dim obj As Object = cache.GetData(cacheKey)
        ' The exact runtime type must match, so an entry of another type under the same key counts
        ' as a miss.
        If Not obj Is Nothing AndAlso obj.GetType Is GetType(List(Of nsvw_ProdutosPrateleira)) Then
            retList = CType(cache.GetData(cacheKey), List(Of nsvw_ProdutosPrateleira))
        End If

        obj = cache.GetData(cacheTotalKey)
        If Not obj Is Nothing AndAlso obj.GetType Is GetType(Int32) Then
            totalRegs = CType(cache.GetData(cacheTotalKey), Integer)
        End If

        ' If the list is missing but the total is cached, the count is skipped. If the total is
        ' missing, it is recounted and the page is fetched again even when the list was cached.
        If retList Is Nothing OrElse Not totalRegs.HasValue Then

            'se nao estiver no cache
            Dim produtoPerfil As Integer
            ' Only these six sizes map to a mediaTypeID; any other size leaves produtoPerfil at 0,
            ' and the queries then filter on mediaTypeID 0.
            Select Case _ImageSize
                Case 50
                    produtoPerfil = 1
                Case 80
                    produtoPerfil = 2
                Case 145
                    produtoPerfil = 3
                Case 200
                    produtoPerfil = 4
                Case 250
                    produtoPerfil = 5
                Case 400
                    produtoPerfil = 6
            End Select
            Using db As New NetstoreObjectsDataContext()
                ' The rows are only read, so LINQ to SQL change tracking is turned off for this
                ' context.
                db.ObjectTrackingEnabled = False
                Try
                    Dim regList As IQueryable(Of nsvw_ProdutosPrateleira)

                    If Not totalRegs.HasValue Then
                        totalRegs = db.nsvw_ProdutosPrateleiras.Where("departID = @0 And clientePerfilID = @1 And mediaTypeID = @2", _departID, _clientePerfil, produtoPerfil).Count
                    End If

                    ' With a total of 0, nothing is queried or cached; retList keeps whatever the
                    ' cache gave, which may be Nothing.
                    If totalRegs > 0 Then
                        regList = Nothing
                        ' The match ignores case, but the cache key keeps the caller's casing, so
                        ' "NEWID()" and "newid()" are cached separately.
                        Select Case _orderBy.ToLower
                            Case "newid()"
                                ' Rows are sorted by db.GetNewId per row instead of by a Dynamic
                                ' LINQ order string. The page is still cached like any other, so
                                ' within the sliding window the same page comes back.
                                regList = (From p In db.nsvw_ProdutosPrateleiras _
                                    Where p.departID = _departID And p.clientePerfilID = _clientePerfil And p.mediaTypeID = produtoPerfil _
                                    Order By db.GetNewId _
                                    Select p).Skip(_skipPage).Take(_itemsToTake)

                            Case Else
                                ' _orderBy is parsed as a Dynamic LINQ ordering expression, for
                                ' example "produtoNome desc", so it must name columns of the view.
                                regList = db.nsvw_ProdutosPrateleiras.Where("departID = @0 And clientePerfilID = @1 And mediaTypeID = @2", _departID, _clientePerfil, produtoPerfil) _
                                    .OrderBy(_orderBy).Skip(_skipPage).Take(_itemsToTake)

                        End Select
                        If Not regList Is Nothing Then
                            retList = regList.ToList()
                            ' Both entries slide on their own cacheMinutes window, so the page and
                            ' its total can expire at different times; the check above covers that
                            ' case.
                            cache.Add(cacheKey, retList, CacheItemPriority.Normal, Nothing, New SlidingTime(TimeSpan.FromMinutes(_cacheMinutes)))
                            cache.Add(cacheTotalKey, totalRegs, CacheItemPriority.Normal, Nothing, New SlidingTime(TimeSpan.FromMinutes(_cacheMinutes)))
                            regList = Nothing
                        End If
                    End If
                Catch exc As Exception
                    ' The original message is kept per thread for ErrorMessage, while the thrown
                    ' exception wraps the original as its InnerException.
                    m_ErrorMessage = exc.Message
                    Throw New System.ApplicationException("Could not retrieve the request object. ProdutosPrateleira.GetListFromCache", exc)
                End Try
            End Using
        End If
        ' A missing total leaves TotalRecords holding the value from the previous call.
        If totalRegs.HasValue AndAlso totalRegs >= 0 Then
            m_TotalRecords = CType(totalRegs, Integer)
        End If
        Return retList
    End Function

    ''' <summary>
    ''' Works like GetListFromCache, but adds a word filter on product name and keywords, combined
    ''' by oper. There is no special case for random ordering, so orderBy always goes to Dynamic
    ''' LINQ.
    ''' </summary>
    Public Shared Function GetSearchListFromCache(ByVal userProfileId As Integer, ByVal categoryId As Integer, ByVal filter As String, ByVal imageSize As Integer, ByVal skipPage As Integer, ByVal itemsToTake As Integer, ByVal cacheMinutes As Integer, ByVal orderBy As String, ByVal oper As Operand) As List(Of nsvw_ProdutosPrateleira)
        Dim totalRegs As Integer?
        Dim cache As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim retList As List(Of nsvw_ProdutosPrateleira) = Nothing
        ' The parts are joined with no separator, passed through RemoveAccents, and then stripped
        ' of spaces, so "Red Shoe" and "RedShoe" yield the same key.
        Dim filterKey As String = ConvertToRemovedAccentAndLowerCase("Busca" & userProfileId.ToString() & categoryId.ToString() & filter & imageSize.ToString() & itemsToTake.ToString() & skipPage.ToString & orderBy & oper.ToString()).Replace(" ", "")
        ' Leaves out take, skip and orderBy, so all pages and sort orders of one search share a
        ' total.
        Dim cacheTotalKey As String = ConvertToRemovedAccentAndLowerCase("BuscaTotal" & userProfileId.ToString() & categoryId.ToString() & filter & imageSize.ToString() & oper.ToString()).Replace(" ", "")

        Dim obj As Object = cache.GetData(filterKey)
        If Not obj Is Nothing AndAlso obj.GetType Is GetType(List(Of nsvw_ProdutosPrateleira)) Then
            retList = CType(cache.GetData(filterKey), List(Of nsvw_ProdutosPrateleira))
        End If

        obj = cache.GetData(cacheTotalKey)
        If Not obj Is Nothing AndAlso obj.GetType Is GetType(Int32) Then
            totalRegs = CType(cache.GetData(cacheTotalKey), Integer)
        End If

        If retList Is Nothing OrElse Not totalRegs.HasValue Then

            'se nao estiver no cache
            Dim produtoPerfil As Integer
            Select Case imageSize
                Case 50
                    produtoPerfil = 1
                Case 80
                    produtoPerfil = 2
                Case 145
                    produtoPerfil = 3
                Case 200
                    produtoPerfil = 4
                Case 250
                    produtoPerfil = 5
                Case 400
                    produtoPerfil = 6
            End Select
            Using db As New NetstoreObjectsDataContext()
                db.ObjectTrackingEnabled = False
                Try
                    Dim regList As IQueryable(Of nsvw_ProdutosPrateleira)
                    ' Built once and used by both the count and the page query, so the total
                    ' always matches the filter that produced the rows.
                    Dim filterQuery As String = BuildDynamicLikeProductName(filter, [Enum].GetName(GetType(Operand), oper))

                    If Not totalRegs.HasValue Then
                        ' When no word has two or more characters, the filter is " true " and the
                        ' count covers the whole department for this profile and size.
                        totalRegs = db.nsvw_ProdutosPrateleiras.Where("departID = @0 And clientePerfilID = @1 And mediaTypeID = @2 And " & filterQuery, categoryId, userProfileId, produtoPerfil).Count
                    End If

                    If totalRegs > 0 Then
                        regList = db.nsvw_ProdutosPrateleiras.Where("departID = @0 And clientePerfilID = @1 And mediaTypeID = @2 And " & filterQuery, categoryId, userProfileId, produtoPerfil) _
                            .OrderBy(orderBy).Skip(skipPage).Take(itemsToTake)
                        If Not regList Is Nothing Then
                            retList = regList.ToList()
                            cache.Add(filterKey, retList, CacheItemPriority.Normal, Nothing, New SlidingTime(TimeSpan.FromMinutes(cacheMinutes)))
                            cache.Add(cacheTotalKey, totalRegs, CacheItemPriority.Normal, Nothing, New SlidingTime(TimeSpan.FromMinutes(cacheMinutes)))
                            regList = Nothing
                        End If
                    End If

                Catch exc As Exception
                    m_ErrorMessage = exc.Message
                    Throw New System.ApplicationException("Could not retrieve the request object. ProdutosPrateleira.GetListFromCache", exc)
                End Try
            End Using
        End If
        If totalRegs.HasValue AndAlso totalRegs >= 0 Then
            m_TotalRecords = CType(totalRegs, Integer)
        End If
        Return retList
    End Function

    ''' <summary>
    ''' Searches the tag view by exact tagName, with no department filter; the keys are formed the
    ''' same way as in the word search, with a fixed "1" after the profile id.
    ''' </summary>
    Public Shared Function GetSearchListByTagNameFromCache(ByVal userProfileId As Integer, ByVal tagName As String, ByVal imageSize As Integer, ByVal skipPage As Integer, ByVal itemsToTake As Integer, ByVal cacheMinutes As Integer, ByVal orderBy As String) As List(Of nsvw_ProdutosSearchByTag)
        Dim totalRegs As Integer?
        Dim cache As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim retList As List(Of nsvw_ProdutosSearchByTag) = Nothing
        Dim cacheKey As String = ConvertToRemovedAccentAndLowerCase("BuscaTag" & userProfileId.ToString() & "1" & tagName & imageSize.ToString() & itemsToTake.ToString() & skipPage.ToString & orderBy).Replace(" ", "")
        Dim cacheTotalKey As String = ConvertToRemovedAccentAndLowerCase("BuscaTagTotal" & userProfileId.ToString() & "1" & tagName & imageSize.ToString()).Replace(" ", "")

        Dim obj As Object = cache.GetData(cacheKey)
        If Not obj Is Nothing AndAlso obj.GetType Is GetType(List(Of nsvw_ProdutosSearchByTag)) Then
            retList = CType(cache.GetData(cacheKey), List(Of nsvw_ProdutosSearchByTag))
        End If

        obj = cache.GetData(cacheTotalKey)
        If Not obj Is Nothing AndAlso obj.GetType Is GetType(Int32) Then
            totalRegs = CType(cache.GetData(cacheTotalKey), Integer)
        End If

        If retList Is Nothing OrElse Not totalRegs.HasValue Then

            'se nao estiver no cache
            Dim produtoPerfil As Integer
            Select Case imageSize
                Case 50
                    produtoPerfil = 1
                Case 80
                    produtoPerfil = 2
                Case 145
                    produtoPerfil = 3
                Case 200
                    produtoPerfil = 4
                Case 250
                    produtoPerfil = 5
                Case 400
                    produtoPerfil = 6
            End Select
            Using db As New NetstoreObjectsDataContext()
                db.ObjectTrackingEnabled = False
                Try
                    Dim regList As IQueryable(Of nsvw_ProdutosSearchByTag)

                    If Not totalRegs.HasValue Then
                        ' tagName is passed as a parameter (@2) and not spliced into the predicate
                        ' text, so any characters in it are compared literally.
                        totalRegs = db.nsvw_ProdutosSearchByTags.Where("clientePerfilID = @0 And mediaTypeID = @1 And tagName = @2", userProfileId, produtoPerfil, tagName).Count
                    End If

                    If totalRegs > 0 Then
                        regList = db.nsvw_ProdutosSearchByTags.Where("clientePerfilID = @0 And mediaTypeID = @1 And tagName = @2", userProfileId, produtoPerfil, tagName) _
                            .OrderBy(orderBy).Skip(skipPage).Take(itemsToTake)
                        If Not regList Is Nothing Then
                            retList = regList.ToList()
                            cache.Add(cacheKey, retList, CacheItemPriority.Normal, Nothing, New SlidingTime(TimeSpan.FromMinutes(cacheMinutes)))
                            cache.Add(cacheTotalKey, totalRegs, CacheItemPriority.Normal, Nothing, New SlidingTime(TimeSpan.FromMinutes(cacheMinutes)))
                            regList = Nothing
                        End If
                    End If
                Catch exc As Exception
                    m_ErrorMessage = exc.Message
                    Throw New System.ApplicationException("Could not retrieve the request object. ProdutosPrateleira.GetSearchListByTagNameFromCache", exc)
                End Try
            End Using
        End If
        If totalRegs.HasValue AndAlso totalRegs >= 0 Then
            m_TotalRecords = CType(totalRegs, Integer)
        End If
        Return retList
    End Function

    ''' <summary>
    ''' Same flow as the tag-name search, but on a view keyed by the numeric tagID.
    ''' </summary>
    Public Shared Function GetSearchListByTagIDFromCache(ByVal userProfileId As Integer, ByVal tagID As Integer, ByVal imageSize As Integer, ByVal skipPage As Integer, ByVal itemsToTake As Integer, ByVal cacheMinutes As Integer, ByVal orderBy As String) As List(Of nsvw_ProdutosSearchByTagID)
        Dim totalRegs As Integer?
        Dim cache As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim retList As List(Of nsvw_ProdutosSearchByTagID) = Nothing
        Dim cacheKey As String = ConvertToRemovedAccentAndLowerCase("BuscaTagID" & userProfileId.ToString() & "1" & tagID.ToString() & imageSize.ToString() & itemsToTake.ToString() & skipPage.ToString & orderBy).Replace(" ", "")
        Dim cacheTotalKey As String = ConvertToRemovedAccentAndLowerCase("BuscaTagIDTotal" & userProfileId.ToString() & "1" & tagID.ToString() & imageSize.ToString()).Replace(" ", "")

        Dim obj As Object = cache.GetData(cacheKey)
        If Not obj Is Nothing AndAlso obj.GetType Is GetType(List(Of nsvw_ProdutosSearchByTagID)) Then
            retList = CType(cache.GetData(cacheKey), List(Of nsvw_ProdutosSearchByTagID))
        End If

        obj = cache.GetData(cacheTotalKey)
        If Not obj Is Nothing AndAlso obj.GetType Is GetType(Int32) Then
            totalRegs = CType(cache.GetData(cacheTotalKey), Integer)
        End If

        If retList Is Nothing OrElse Not totalRegs.HasValue Then

            'se nao estiver no cache
            Dim produtoPerfil As Integer
            Select Case imageSize
                Case 50
                    produtoPerfil = 1
                Case 80
                    produtoPerfil = 2
                Case 145
                    produtoPerfil = 3
                Case 200
                    produtoPerfil = 4
                Case 250
                    produtoPerfil = 5
                Case 400
                    produtoPerfil = 6
            End Select
            Using db As New NetstoreObjectsDataContext()
                db.ObjectTrackingEnabled = False
                Try
                    Dim regList As IQueryable(Of nsvw_ProdutosSearchByTagID)

                    If Not totalRegs.HasValue Then
                        totalRegs = db.nsvw_ProdutosSearchByTagIDs.Where("clientePerfilID = @0 And mediaTypeID = @1 And tagID = @2", userProfileId, produtoPerfil, tagID).Count
                    End If

                    If totalRegs > 0 Then
                        regList = db.nsvw_ProdutosSearchByTagIDs.Where("clientePerfilID = @0 And mediaTypeID = @1 And tagID = @2", userProfileId, produtoPerfil, tagID) _
                            .OrderBy(orderBy).Skip(skipPage).Take(itemsToTake)
                        If Not regList Is Nothing Then
                            retList = regList.ToList()
                            cache.Add(cacheKey, retList, CacheItemPriority.Normal, Nothing, New SlidingTime(TimeSpan.FromMinutes(cacheMinutes)))
                            cache.Add(cacheTotalKey, totalRegs, CacheItemPriority.Normal, Nothing, New SlidingTime(TimeSpan.FromMinutes(cacheMinutes)))
                            regList = Nothing
                        End If
                    End If

                Catch exc As Exception
                    m_ErrorMessage = exc.Message
                    Throw New System.ApplicationException("Could not retrieve the request object. ProdutosPrateleira.GetSearchListByTagIDFromCache", exc)
                End Try
            End Using
        End If
        If totalRegs.HasValue AndAlso totalRegs >= 0 Then
            m_TotalRecords = CType(totalRegs, Integer)
        End If
        Return retList
    End Function

#End Region

#Region "Private Shared Methods"

    ''' <summary>
    ''' Builds a Dynamic LINQ predicate from the search words. Example: "red shoe" with "And"
    ''' gives ( (( produtoNome.Contains("red") And produtoNome.Contains("shoe") ) Or
    ''' produtoNome.Equals("red shoe")) OR (( produtoKeywords.Contains("red") And
    ''' produtoKeywords.Contains("shoe") ) ) ). An input with no word of two or more characters
    ''' returns " true ", so the search keeps every product of the department.
    ''' </summary>
    Private Shared Function BuildDynamicLikeProductName(ByVal _queryWords As String, ByVal _operand As String) As String
        ' Split on single spaces, so doubled spaces produce empty entries, which fail the length
        ' test like one-letter words.
        If String.IsNullOrEmpty(_queryWords) OrElse Not _queryWords.Split(" "c).Any(Function(w) w.Length > 1) Then
            Return " true "
        End If
        Dim words As String() = _queryWords.Split(" "c)
        Dim strQueryNome As New StringBuilder()
        Dim strQueryKeys As New StringBuilder()
        strQueryNome.Append("((")
        strQueryKeys.Append("((")
        For index As Integer = 0 To words.Length - 1
            If words(index).Length > 1 Then
                ' A double quote is doubled, which keeps the word inside its quoted string literal
                ' in the predicate.
                Dim word As String = words(index).Replace("""", """""")
                strQueryNome.AppendFormat(" produtoNome.Contains(""{0}"") {1}", word, _operand)
                strQueryKeys.AppendFormat(" produtoKeywords.Contains(""{0}"") {1}", word, _operand)
            End If
        Next
        strQueryNome.Append(")")
        strQueryKeys.Append(")")
        Dim sqlNome As String = strQueryNome.ToString()
        Dim sqlKeys As String = strQueryKeys.ToString()
        ' The loop leaves a trailing operand before the closing bracket, for example "...
        ' Contains(\"shoe\") And)"; the guard above ensures at least one word was written, so this
        ' branch is taken.
        If sqlNome.EndsWith(_operand & ")") Then
            sqlNome = sqlNome.Substring(0, sqlNome.Length - (_operand & ")").Length)
            ' The whole phrase, one-letter words and extra spaces included, is compared exactly,
            ' as an alternative to the per-word matches.
            sqlNome += String.Format(CultureInfo.InvariantCulture, ") Or produtoNome.Equals(""{0}""))", _queryWords.Replace("""", """"""))
        End If
        If sqlKeys.EndsWith(_operand & ")") Then
            sqlKeys = sqlKeys.Substring(0, sqlKeys.Length - (_operand & ")").Length)
            ' Unlike the name part, the keyword part gets no whole-phrase match, only the per-word
            ' test.
            sqlKeys += ") )"

        End If
        ' The name and keyword groups are joined by OR, so a product matching either group is
        ' returned.
        Return " ( " + sqlNome + " OR " + sqlKeys + " ) "
    End Function

    ''' <summary>
    ''' Text goes through CoreExtensions.RemoveAccents: accents are dropped, then the "Cyrillic" code
    ''' page and back as ASCII, so characters it still cannot map come out as '?' and different
    ''' phrases can share a key. Letter case is kept as given.
    ''' </summary>
    Private Shared Function ConvertToRemovedAccentAndLowerCase(ByVal txt As String) As String
        ' Only the word and tag searches pass their cache keys through here; GetListFromCache
        ' builds its keys with String.Format and no accent removal.
        Return Valvadex.Netstore.Common.Extensions.RemoveAccents(txt)
    End Function

#End Region

#Region "SaveSearch"
    ''' <summary>
    ''' Opens a data context with tracking left on, because InsertOnSubmit and SubmitChanges need
    ''' it; the row is stamped with local DateTime.Now.
    ''' </summary>
    Public Shared Sub SaveSearch(ByVal _buscaFrase As String, ByVal _buscaEncontrados As Integer, ByVal _clienteID As Integer)
        Using db As New NetstoreObjectsDataContext
            Try
                Dim reg As New Tb_Busca_Controle
                With reg
                    .buscaData = DateTime.Now
                    .buscaEncontrados = _buscaEncontrados
                    .buscaFrase = _buscaFrase
                    .clienteID = _clienteID
                End With
                db.Tb_Busca_Controles.InsertOnSubmit(reg)
                db.SubmitChanges()
            Catch ex As Exception
                ' The error goes to Elmah and is not rethrown, so a failed insert leaves no row
                ' and gives the caller no exception.
                Elmah.ErrorSignal.FromCurrentContext().Raise(ex)
            End Try
        End Using
    End Sub
#End Region

End Class
