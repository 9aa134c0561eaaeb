' Serves storefront product lists (best sellers, daily highlights and showcase items) from the
' Enterprise Library cache named "Cache Manager", and queries the Netstore data context only when
' the cache has no usable entry. Each public method builds a cache key and accepts a hit only when
' the stored object is exactly the expected list type. Otherwise it queries with object tracking
' off and stores the result under a sliding expiration. When a profile's query returns nothing,
' the two showcase methods fall back to profile 0 rows through a private helper and cache that
' fallback under the profile's own key. Every failure writes its message to the shared
' ErrorMessage; the best-seller and highlight methods then rethrow, while the showcase methods
' return what they have.
Imports Valvadex.Netstore.Dal
Imports Valvadex.Netstore.Common
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Elmah
Imports System.Globalization


Public Class ProdutosLoja

#Region " Class-Wide Attributes "

  ''' <summary>
  ''' Shared by every call on every thread, so it holds only the message of the most recent failure
  ''' from any method; nothing in the class ever clears it after a later success.
  ''' </summary>
  Private Shared m_ErrorMessage As String

#End Region

#Region "Properties"

  ''' <summary>
  ''' Read this after a showcase method returns Nothing, because those methods record their query
  ''' errors here and do not rethrow them.
  ''' </summary>
  Public Shared ReadOnly Property ErrorMessage() As String
    Get
      Return m_ErrorMessage
    End Get
  End Property

#End Region

  'GetAll Methods
#Region " GetAll Methods "

#Region " GetMaisVendidoFromCache"
  ''' <summary>
  ''' Returns up to five rows of nsvw_ProdutosMaisVendidos, cached under "MaisVendidos" for 60
  ''' sliding minutes. Passing True removes the entry and skips the read, so the view is always
  ''' queried and the new list replaces the old one.
  ''' </summary>
  Public Shared Function GetMaisVendidosFromCache(ByVal _clearCache As Boolean) As List(Of nsvw_ProdutosMaisVendido)

    Dim bm = CacheFactory.GetCacheManager("Cache Manager")

    Dim prods As List(Of nsvw_ProdutosMaisVendido) = Nothing

    Dim cacheKey As String = "MaisVendidos"

    Dim itens As Object = Nothing

    'Clear cache
    If _clearCache Then
      bm.Remove(cacheKey)
    Else
      itens = bm.GetData(cacheKey)
    End If

    ' A hit must be exactly List(Of nsvw_ProdutosMaisVendido); any other object under the key is
    ' ignored and a fresh query overwrites it. An empty cached list counts as a hit here, so it is
    ' returned until it expires.
    If (Not (itens Is Nothing)) AndAlso (itens.GetType() Is GetType(List(Of nsvw_ProdutosMaisVendido))) Then
      prods = bm.GetData(cacheKey)
    End If

    If prods Is Nothing Then
      Using appObjContext As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
        appObjContext.ObjectTrackingEnabled = False
        Try
          ' The sort key is appObjContext.GetNewId(), not a column of the view, so which five rows
          ' are taken depends on what that function yields rather than on view data.
          Dim Query = appObjContext.nsvw_ProdutosMaisVendidos.OrderBy(Function(p) appObjContext.GetNewId()).Select(Function(p) p)
          Dim qp = Query.Take(5)

          If qp IsNot Nothing Then
            prods = qp.ToList()
            ' Sliding expiration: each read within 60 minutes of the last access keeps the entry
            ' alive, so a list that is read at least hourly is only refreshed when _clearCache is
            ' True.
            bm.Add(cacheKey, prods, CacheItemPriority.Normal, Nothing, New Expirations.SlidingTime(TimeSpan.FromMinutes(60)))
          End If

        Catch ex As Exception
          m_ErrorMessage = ex.Message
          ' Nothing is cached on failure; the caller gets an ApplicationException with the
          ' original as InnerException, and ErrorMessage holds its message.
          Throw New ApplicationException("Could not retrieve the request object", ex)
        End Try
      End Using
    End If
    Return prods
  End Function
#End Region

#Region " GetDestaquesDiaFromCache"
  ''' <summary>
  ''' Same flow as GetMaisVendidosFromCache, over nsvw_ProdutosDestaqueDias with key "DestaquesDia":
  ''' up to five rows, a 60-minute sliding entry, True forces a requery, and failures are rethrown
  ''' wrapped.
  ''' </summary>
  Public Shared Function GetDestaquesDiaFromCache(ByVal _clearCache As Boolean) As List(Of nsvw_ProdutosDestaqueDia)

    'Initialize the Cache
    Dim bm = CacheFactory.GetCacheManager("Cache Manager")

    Dim prods As List(Of nsvw_ProdutosDestaqueDia) = Nothing
    Dim cacheKey As String = "DestaquesDia"
    Dim itens As Object = Nothing

    'Clear cache
    If _clearCache Then
      bm.Remove(cacheKey)
    Else
      itens = bm.GetData(cacheKey)
    End If

    If (Not (itens Is Nothing)) AndAlso (itens.GetType() Is GetType(List(Of nsvw_ProdutosDestaqueDia))) Then
      prods = bm.GetData(cacheKey)
    End If

    If prods Is Nothing Then
      Using appObjContext As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
        appObjContext.ObjectTrackingEnabled = False
        Try
          Dim Query = appObjContext.nsvw_ProdutosDestaqueDias.OrderBy(Function(p) appObjContext.GetNewId()).Select(Function(p) p)
          Dim qp = Query.Take(5)


          If qp IsNot Nothing Then
            prods = qp.ToList()

            bm.Add(cacheKey, prods, CacheItemPriority.Normal, Nothing, New Expirations.SlidingTime(TimeSpan.FromMinutes(60)))
          End If

        Catch ex As Exception
          m_ErrorMessage = ex.Message
          Throw New ApplicationException("Could not retrieve the request object", ex)
        End Try
      End Using
    End If

    Return prods
  End Function
#End Region


#Region " GetItensVitrineFromCache "
  ''' <summary>
  ''' Returns up to _qtdProdutos showcase rows for one client profile and picture format, sorted as
  ''' _orderBy names, and caches them for _cacheTime sliding minutes. Errors are swallowed, so the
  ''' caller gets Nothing or whatever list was built and must read ErrorMessage to learn of a
  ''' failure.
  ''' </summary>
  Public Shared Function GetItensVitrineFromCache(ByVal _clienteProfileID As Integer, ByVal _qtdProdutos As Integer, ByVal _pictureSize As Integer, ByVal _orderBy As String, ByVal _cacheTime As Integer) As List(Of nsvw_ProdutosVitrine)

    Dim bm = CacheFactory.GetCacheManager("Cache Manager")

    Dim prods As List(Of nsvw_ProdutosVitrine) = Nothing
    Dim itens As Object = Nothing

    ' Example key: profile 7, 10 items, size 145, 30 minutes, "NEWID()" gives
    ' "ProdutosVitrine_7_10_145_30_NEWID()". The key holds _orderBy, so each order has its own entry.
    Dim cacheKey As String = String.Format(CultureInfo.InvariantCulture, _
     "ProdutosVitrine_{0}_{1}_{2}_{3}_{4}", _
     New String() {_clienteProfileID.ToString(), _qtdProdutos.ToString(), _pictureSize.ToString(), _cacheTime.ToString(), _orderBy})

    itens = bm.GetData(cacheKey)
    If (Not (itens Is Nothing)) AndAlso (itens.GetType() Is GetType(List(Of nsvw_ProdutosVitrine))) Then
      prods = bm.GetData(cacheKey)
    End If

    'Mapar imagens para identificar somente o nome do formato desejado
    Select Case _pictureSize
      ' The key was built before this mapping and keeps the raw size, so sizes 100 and 145 both
      ' query mediaTypeID 3 but are cached under different keys. Here 80 maps to 2 and 200 to 4;
      ' anything else, including 145, maps to 3.
      Case 80
        _pictureSize = 2
      Case 145
        _pictureSize = 3
      Case 200
        _pictureSize = 4
      Case Else
        _pictureSize = 3
    End Select

    ' Unlike the methods above, a cached empty list is treated as a miss and requeried, so empty
    ' results are never served from the cache.
    If prods Is Nothing OrElse prods.Count = 0 Then
      Using appObjContext As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
        appObjContext.ObjectTrackingEnabled = False

        Try
          Dim Query As IQueryable(Of nsvw_ProdutosVitrine) = Nothing

          ' _orderBy must match one of these seven strings exactly, in case and spacing. Any other
          ' value leaves Query as Nothing, so nothing is queried or cached and the method returns
          ' Nothing, or the empty list it read from the cache. A Nothing _orderBy throws inside
          ' the Try and is caught the same way.
          If _orderBy.Equals("NEWID()") Then
            ' Each branch filters on the profile and the mapped mediaTypeID, sorts, then Take
            ' limits the count; a _qtdProdutos of 0 yields an empty list and so goes to the
            ' profile 0 fallback.
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = _clienteProfileID And p.mediaTypeID = _pictureSize).OrderBy(Function(p) appObjContext.GetNewId()).Select(Function(p) p).Take(_qtdProdutos)
          ElseIf _orderBy.Equals("produtoIndice ASC") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = _clienteProfileID And p.mediaTypeID = _pictureSize).OrderBy(Function(p) p.produtoIndice).Select(Function(p) p).Take(_qtdProdutos)
          ElseIf _orderBy.Equals("produtoIndice DESC") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = _clienteProfileID And p.mediaTypeID = _pictureSize).OrderByDescending(Function(p) p.produtoIndice).Select(Function(p) p).Take(_qtdProdutos)
          ElseIf _orderBy.Equals("produtoNome ASC") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = _clienteProfileID And p.mediaTypeID = _pictureSize).OrderBy(Function(p) p.produtoNome).Select(Function(p) p).Take(_qtdProdutos)
          ElseIf _orderBy.Equals("produtoNome DESC") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = _clienteProfileID And p.mediaTypeID = _pictureSize).OrderByDescending(Function(p) p.produtoNome).Select(Function(p) p).Take(_qtdProdutos)
          ElseIf _orderBy.Equals("produtoDataCad ASC") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = _clienteProfileID And p.mediaTypeID = _pictureSize).OrderBy(Function(p) p.produtoDataCad).Select(Function(p) p).Take(_qtdProdutos)
          ElseIf _orderBy.Equals("produtoDataCad DESC") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = _clienteProfileID And p.mediaTypeID = _pictureSize).OrderByDescending(Function(p) p.produtoDataCad).Select(Function(p) p).Take(_qtdProdutos)
          End If

          If Query IsNot Nothing Then
            prods = Query.ToList()

            'Cache
            If prods.Count = 0 Then
              ' The fallback gets the mapped size (2, 3 or 4), not the raw one. Its result is
              ' stored under this profile's key, so while a non-empty fallback entry lives, later
              ' calls for this profile get the profile 0 rows without requerying.
              prods = GetDefaultItensVitrine(_qtdProdutos, _pictureSize, _orderBy, _cacheTime)
            End If

            ' Example: a _cacheTime of 30 keeps the entry while it is read at least every 30
            ' minutes; the key also contains 30, so callers passing different times keep separate
            ' entries.
            bm.Add(cacheKey, prods, CacheItemPriority.Normal, Nothing, New Expirations.SlidingTime(TimeSpan.FromMinutes(_cacheTime)))
          End If

        Catch ex As Exception
          ' No rethrow: prods keeps whatever was assigned before the failure, so a failure in
          ' bm.Add still returns the queried list, uncached.
          m_ErrorMessage = ex.Message
        End Try
      End Using
    End If

    Return prods
  End Function
#End Region

#Region " GetDefaultItensVitrine "
  ''' <summary>
  ''' Builds the fallback list of profile 0 rows for the mapped size and order. It reads the fixed
  ''' key "ProdutosVitrine0", but nothing in this class stores under it; when that key does hold a
  ''' list, the list is returned whatever count, size or order was asked for.
  ''' </summary>
  Private Shared Function GetDefaultItensVitrine(ByVal _qtdProdutos As Integer, _
  ByVal _pictureSize As Integer, ByVal _orderBy As String, _
  ByVal _cacheTime As Integer) As List(Of nsvw_ProdutosVitrine)

    Dim bm = CacheFactory.GetCacheManager("Cache Manager")

    Dim prods As List(Of nsvw_ProdutosVitrine) = Nothing
    Dim cacheKey As String = "ProdutosVitrine0"
    Dim itens As Object = Nothing

    itens = bm.GetData(cacheKey)
    ' GetDefaultItensVitrineRandom reads this same key with a different list type; the exact type
    ' check keeps each method from returning the other's list.
    If (Not (itens Is Nothing)) AndAlso (itens.GetType() Is GetType(List(Of nsvw_ProdutosVitrine))) Then
      prods = bm.GetData(cacheKey)
    End If



    ' Here an empty cached list counts as a hit, unlike in GetItensVitrineFromCache.
    If prods Is Nothing Then
      Using appObjContext As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
        appObjContext.ObjectTrackingEnabled = False

        Try
        Dim Query As IQueryable(Of nsvw_ProdutosVitrine) = Nothing

          ' Same seven order strings as GetItensVitrineFromCache, with clientePerfilID fixed to 0;
          ' an unmatched order returns Nothing.
          If _orderBy.Equals("NEWID()") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = 0 And p.mediaTypeID = _pictureSize).OrderBy(Function(p) appObjContext.GetNewId()).Select(Function(p) p).Take(_qtdProdutos)
          ElseIf _orderBy.Equals("produtoIndice ASC") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = 0 And p.mediaTypeID = _pictureSize).OrderBy(Function(p) p.produtoIndice).Select(Function(p) p).Take(_qtdProdutos)
          ElseIf _orderBy.Equals("produtoIndice DESC") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = 0 And p.mediaTypeID = _pictureSize).OrderByDescending(Function(p) p.produtoIndice).Select(Function(p) p).Take(_qtdProdutos)
          ElseIf _orderBy.Equals("produtoNome ASC") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = 0 And p.mediaTypeID = _pictureSize).OrderBy(Function(p) p.produtoNome).Select(Function(p) p).Take(_qtdProdutos)
          ElseIf _orderBy.Equals("produtoNome DESC") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = 0 And p.mediaTypeID = _pictureSize).OrderByDescending(Function(p) p.produtoNome).Select(Function(p) p).Take(_qtdProdutos)
          ElseIf _orderBy.Equals("produtoDataCad ASC") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = 0 And p.mediaTypeID = _pictureSize).OrderBy(Function(p) p.produtoDataCad).Select(Function(p) p).Take(_qtdProdutos)
          ElseIf _orderBy.Equals("produtoDataCad DESC") Then
            Query = appObjContext.nsvw_ProdutosVitrines.Where(Function(p) p.clientePerfilID = 0 And p.mediaTypeID = _pictureSize).OrderByDescending(Function(p) p.produtoDataCad).Select(Function(p) p).Take(_qtdProdutos)
          End If

          If Query IsNot Nothing Then
            prods = Query.ToList()
          End If

        Catch ex As Exception
          ' The error is recorded but not rethrown, so Nothing or a partial result goes back to
          ' the caller, which passes it to bm.Add under the profile key.
          m_ErrorMessage = ex.Message
        End Try
      End Using
    End If

    Return prods
  End Function
#End Region

#Region " GetItensVitrineRandomFromCache "
  ''' <summary>
  ''' Counterpart of GetItensVitrineFromCache that gets its rows from the data context method
  ''' nsp_ProdutosVitrineRandom instead of a sorted view query. Size mapping, the empty-list
  ''' requery, the profile 0 fallback and the swallowed errors work the same way.
  ''' </summary>
  Public Shared Function GetItensVitrineRandomFromCache(ByVal _clienteProfileID As Integer, ByVal _qtdProdutos As Integer, ByVal _pictureSize As Integer, ByVal _cacheTime As Integer, ByVal _exibirEsgotados As Boolean) As List(Of nsp_ProdutosVitrineRandomResult)

    Dim bm = CacheFactory.GetCacheManager("Cache Manager")

    Dim prods As List(Of nsp_ProdutosVitrineRandomResult) = Nothing
    Dim itens As Object = Nothing

    ' Example: profile 7, 10 items, size 145, 30 minutes, True gives
    ' "ProdutosVitrine_7_10_145_30_True". The True or False fifth part keeps this key apart from the
    ' ordered showcase keys.
    Dim cacheKey As String = String.Format(CultureInfo.InvariantCulture, _
     "ProdutosVitrine_{0}_{1}_{2}_{3}_{4}", _
     New String() {_clienteProfileID.ToString(), _qtdProdutos.ToString(), _pictureSize.ToString(), _cacheTime.ToString(), _exibirEsgotados.ToString()})

    itens = bm.GetData(cacheKey)
    If (Not (itens Is Nothing)) AndAlso (itens.GetType() Is GetType(List(Of nsp_ProdutosVitrineRandomResult))) Then
      prods = bm.GetData(cacheKey)
    End If

    'Mapar imagens para identificar somente o nome do formato desejado
    Select Case _pictureSize
      ' As in GetItensVitrineFromCache, this mapping runs after the key is built, so the key keeps
      ' the raw size.
      Case 80
        _pictureSize = 2
      Case 145
        _pictureSize = 3
      Case 200
        _pictureSize = 4
      Case Else
        _pictureSize = 3
    End Select

    If prods Is Nothing OrElse prods.Count = 0 Then
      Using appObjContext As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
        appObjContext.ObjectTrackingEnabled = False

        Try
          ' Arguments are passed as count, profile, mapped size, flag; for example size 200, 8
          ' items, profile 7 and False give (8, 7, 4, False).
          Dim qp = appObjContext.nsp_ProdutosVitrineRandom(_qtdProdutos, _clienteProfileID, _pictureSize, _exibirEsgotados)

          If qp IsNot Nothing Then
            prods = qp.ToList()

            'Cache
            If prods.Count = 0 Then
              ' The fallback receives the mapped size and the same _exibirEsgotados, and its
              ' result is cached under this profile's key.
              prods = GetDefaultItensVitrineRandom(_qtdProdutos, _pictureSize, _cacheTime, _exibirEsgotados)
            End If

            bm.Add(cacheKey, prods, CacheItemPriority.Normal, Nothing, New Expirations.SlidingTime(TimeSpan.FromMinutes(_cacheTime)))
          End If

        Catch ex As Exception
          ' Recorded only; the caller gets Nothing or the list built so far.
          m_ErrorMessage = ex.Message
        End Try
      End Using
    End If

    Return prods
  End Function
#End Region

#Region " GetDefaultItensVitrineRandom "
  ''' <summary>
  ''' Profile 0 version of the procedure call, made with the already mapped size. Like
  ''' GetDefaultItensVitrine it reads "ProdutosVitrine0" but never writes it, and a List(Of
  ''' nsp_ProdutosVitrineRandomResult) found there is returned regardless of count or
  ''' _exibirEsgotados.
  ''' </summary>
  Private Shared Function GetDefaultItensVitrineRandom(ByVal _qtdProdutos As Integer, _
  ByVal _pictureSize As Integer, ByVal _cacheTime As Integer, ByVal _exibirEsgotados As Boolean) As List(Of nsp_ProdutosVitrineRandomResult)

    Dim bm = CacheFactory.GetCacheManager("Cache Manager")

    Dim prods As List(Of nsp_ProdutosVitrineRandomResult) = Nothing
    Dim cacheKey As String = "ProdutosVitrine0"
    Dim itens As Object = Nothing

    itens = bm.GetData(cacheKey)
    If (Not (itens Is Nothing)) AndAlso (itens.GetType() Is GetType(List(Of nsp_ProdutosVitrineRandomResult))) Then
      prods = bm.GetData(cacheKey)
    End If



    If prods Is Nothing Then
      Using appObjContext As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
        appObjContext.ObjectTrackingEnabled = False

        Try
          ' 0 is passed in the profile position, so the rows come from profile 0.
          Dim qp = appObjContext.nsp_ProdutosVitrineRandom(_qtdProdutos, 0, _pictureSize, _exibirEsgotados)

          If qp IsNot Nothing Then
            prods = qp.ToList()
          End If

        Catch ex As Exception
          ' Not rethrown; Nothing goes back to GetItensVitrineRandomFromCache.
          m_ErrorMessage = ex.Message
        End Try
      End Using
    End If

    Return prods
  End Function
#End Region

#End Region

End Class
