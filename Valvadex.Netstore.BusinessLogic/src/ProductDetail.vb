' Loads the parts of a product page through LINQ to SQL: the main record by SKU or id, its
' variations, meta tags, information entries, prices, categories and media. The methods named
' FromCache first look in the Enterprise Library "Cache Manager" under a key made of a fixed
' prefix plus the id. On a miss they query with object tracking off, then store the result with a
' sliding expiration. Each method records database failures in the shared m_ErrorMessage and
' rethrows them wrapped in an ApplicationException. The two single-product lookups also call
' nsp_ProdutoAdicionaConsulta after the lookup and ignore any error it raises.
Imports Valvadex.Netstore.Common
Imports System.Data.Linq
Imports Elmah
Imports Valvadex.Netstore.Dal
Imports Valvadex.Netstore.VbLinqExtensions
Imports Valvadex.Netstore.BusinessLogic.BuscaProdutos
Imports System.Data.SqlClient
Imports System.Data.Linq.SqlClient
Public Class ProductDetail
    ''' <summary>
    ''' Shared by every caller and thread, and set only on failures or empty lookups; no code here
    ''' resets it to Nothing, so after a successful call ErrorMessage may still describe an earlier
    ''' one.
    ''' </summary>
    Private Shared m_ErrorMessage As String = Nothing


    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property


#Region "Get Single Items"


    ''' <summary>
    ''' Returns Nothing when the SKU matches no row. Unlike the list methods, a missing product is
    ''' not cached, so the same unknown SKU reaches the database on every call.
    ''' </summary>
    Public Shared Function GetItemBySkuFromCache(ByVal m_sku As String) As nsvw_ProdutosDetalhe
        Dim myCache As Microsoft.Practices.EnterpriseLibrary.Caching.ICacheManager
        myCache = Microsoft.Practices.EnterpriseLibrary.Caching.CacheFactory.GetCacheManager("Cache Manager")
        Dim item As nsvw_ProdutosDetalhe
        item = Nothing
        'You should always look up an item before putting it to the cache:
        Dim cacheName As String = "ProdutoSku" & m_sku
        Dim o As Object = Nothing
        o = myCache.GetData(cacheName)
        ' Only an object whose runtime type is exactly nsvw_ProdutosDetalhe counts as a hit;
        ' anything else stored under the key is treated as a miss and replaced from the database.
        If Not (o Is Nothing) AndAlso o.GetType Is GetType(nsvw_ProdutosDetalhe) Then
            item = CType(myCache.GetData(cacheName), nsvw_ProdutosDetalhe)
        End If
        'Item could not be found in cache. Get it from the database
        Using db As New NetstoreObjectsDataContext()
            db.ObjectTrackingEnabled = False


            'Retrieve the object from the Database
            If item Is Nothing Then

                Try
                    ' FirstOrDefault yields Nothing when no row has this SKU, which leads to the
                    ' not-found branch below.
                    Dim _item As nsvw_ProdutosDetalhe = (From p In db.nsvw_ProdutosDetalhes Where p.produtoSKU = m_sku Select p).FirstOrDefault

                    If _item IsNot Nothing Then

                        item = _item
                        ' Sliding expiration: the entry is dropped only after 10 minutes pass with
                        ' no access, so a frequently viewed product can stay cached indefinitely.
                        myCache.Add(cacheName, item, Microsoft.Practices.EnterpriseLibrary.Caching.CacheItemPriority.Normal, Nothing, New Microsoft.Practices.EnterpriseLibrary.Caching.Expirations.SlidingTime(TimeSpan.FromMinutes(10)))
                        _item = Nothing
                    Else
                        ' Not found is reported through ErrorMessage only; no exception is thrown
                        ' and item stays Nothing.
                        m_ErrorMessage = "Produto não localizado"
                    End If

                Catch ex As Exception

                    m_ErrorMessage = ex.Message

                    ' The original exception is kept as InnerException. m_ErrorMessage is set
                    ' before the throw so that callers reading ErrorMessage see the database
                    ' message.
                    Throw New ApplicationException("Could not retrieve the request object", ex)

                End Try

            End If
            Try
                ' When item is Nothing, reading item.produtoID throws inside this Try and is
                ' swallowed, so an unknown SKU returns Nothing without registering a consultation.
                ' Any failure of the procedure itself is also ignored, so the lookup result is
                ' still returned.
                db.nsp_ProdutoAdicionaConsulta(item.produtoID)
            Catch ex As Exception

            End Try
        End Using

        Return item
    End Function
    ''' <summary>
    ''' Always queries the database, with no cache. Object tracking is left at its default here,
    ''' unlike the other lookups.
    ''' </summary>
    Public Shared Function GetItemById(ByVal m_produtoID As Integer) As nsvw_ProdutosDetalhe
        Dim item As nsvw_ProdutosDetalhe = Nothing

        Using db As New NetstoreObjectsDataContext()


            'Retrieve the object from the Database
            Try
                Dim _item As nsvw_ProdutosDetalhe = (From p In db.nsvw_ProdutosDetalhes Where p.produtoID = m_produtoID Select p).FirstOrDefault

                If _item IsNot Nothing Then

                    item = _item
                    _item = Nothing
                Else
                    m_ErrorMessage = "Produto não localizado"
                End If

            Catch ex As Exception

                m_ErrorMessage = ex.Message

                Throw New ApplicationException("Could not retrieve the request object", ex)

            End Try

            Try
                ' Uses the requested id rather than the loaded item, so the consultation is
                ' registered even when no product with that id exists.
                db.nsp_ProdutoAdicionaConsulta(m_produtoID)
            Catch ex As Exception

            End Try
        End Using

        Return item
    End Function
    ''' <summary>
    ''' Returns the product's own rows plus those of its children, limited to one client profile.
    ''' For id 7 with children 8 and 9, rows whose produtoID is 7 or whose produtoParentID is 7 are
    ''' returned, sorted by produtoParentID.
    ''' </summary>
    Public Shared Function GetSubItemsById(ByVal m_produtoID As Integer, ByVal m_clientePerfilID As Integer) As IList(Of nsvw_ProdutosVariacoe)
        Dim item As IList(Of nsvw_ProdutosVariacoe) = Nothing

        Using db As New NetstoreObjectsDataContext()
            db.ObjectTrackingEnabled = False

            'Retrieve the object from the Database
            Try
                Dim _items = (From p In db.nsvw_ProdutosVariacoes Where p.clientePerfilID = m_clientePerfilID AndAlso (p.produtoID = m_produtoID OrElse p.produtoParentID = m_produtoID) Order By p.produtoParentID Select p)

                If _items IsNot Nothing Then

                    ' ToList runs the deferred query here, while the context is still open. A
                    ' product with no variations gives an empty list, not Nothing.
                    item = _items.ToList
                    _items = Nothing
                Else
                    m_ErrorMessage = "Produto não localizado"
                End If

            Catch ex As Exception

                m_ErrorMessage = ex.Message

                Throw New ApplicationException("Could not retrieve the request object", ex)

            End Try
        End Using

        Return item
    End Function

#End Region
#Region "Get Item Details"
    ''' <summary>
    ''' Key example: id 42 gives "ProdutoMetas42". Entries live 15 minutes after their last access.
    ''' </summary>
    Public Shared Function GetItemMetasFromCache(ByVal _produtoID As Integer) As List(Of nsvw_ProdutosMetaTag)
        Dim myCache As Microsoft.Practices.EnterpriseLibrary.Caching.ICacheManager
        myCache = Microsoft.Practices.EnterpriseLibrary.Caching.CacheFactory.GetCacheManager("Cache Manager")
        Dim item As List(Of nsvw_ProdutosMetaTag)
        item = Nothing
        'You should always look up an item before putting it to the cache:
        Dim cacheName As String = "ProdutoMetas" & _produtoID.ToString
        Dim o As Object = Nothing
        o = myCache.GetData(cacheName)
        ' The exact-type test means a cached value of any other type under this key is ignored and
        ' overwritten.
        If Not (o Is Nothing) AndAlso o.GetType Is GetType(List(Of nsvw_ProdutosMetaTag)) Then
            item = CType(myCache.GetData(cacheName), List(Of nsvw_ProdutosMetaTag))
        End If
        'Item could not be found in cache. Get it from the database
        If item Is Nothing Then
            'Item could not be found in cache. Get it from the database
            Using db As New NetstoreObjectsDataContext()
                db.ObjectTrackingEnabled = False


                'Retrieve the object from the Database

                Try
                    Dim _items = (From p In db.nsvw_ProdutosMetaTags Where p.produtoID = _produtoID Select p)

                    If _items IsNot Nothing Then

                        ' The query object itself is not Nothing, so the list is cached even when
                        ' empty. A product with no meta tags then skips the database until its
                        ' entry expires.
                        item = _items.ToList
                        myCache.Add(cacheName, item, Microsoft.Practices.EnterpriseLibrary.Caching.CacheItemPriority.Normal, Nothing, New Microsoft.Practices.EnterpriseLibrary.Caching.Expirations.SlidingTime(TimeSpan.FromMinutes(15)))
                        _items = Nothing
                    Else
                        m_ErrorMessage = "Produto não localizado"
                    End If

                Catch ex As Exception

                    m_ErrorMessage = ex.Message

                    Throw New ApplicationException("Could not retrieve the request object", ex)

                End Try

            End Using
        End If
        Return item

    End Function
    ''' <summary>
    ''' Same cache-then-database flow as the meta tags, under the prefix "ProdutoInformacoes". An
    ''' empty result is cached as an empty list.
    ''' </summary>
    Public Shared Function GetItemInformacoesFromCache(ByVal _produtoID As Integer) As List(Of nsvw_ProdutosInformacoe)

        Dim myCache As Microsoft.Practices.EnterpriseLibrary.Caching.ICacheManager
        myCache = Microsoft.Practices.EnterpriseLibrary.Caching.CacheFactory.GetCacheManager("Cache Manager")
        Dim item As List(Of nsvw_ProdutosInformacoe)
        item = Nothing
        'You should always look up an item before putting it to the cache:
        Dim cacheName As String = "ProdutoInformacoes" & _produtoID.ToString
        Dim o As Object = Nothing
        o = myCache.GetData(cacheName)
        If Not (o Is Nothing) AndAlso o.GetType Is GetType(List(Of nsvw_ProdutosInformacoe)) Then
            item = CType(myCache.GetData(cacheName), List(Of nsvw_ProdutosInformacoe))
        End If
        'Item could not be found in cache. Get it from the database
        If item Is Nothing Then
            'Item could not be found in cache. Get it from the database
            Using db As New NetstoreObjectsDataContext()
                db.ObjectTrackingEnabled = False


                'Retrieve the object from the Database

                Try
                    Dim _items = (From p In db.nsvw_ProdutosInformacoes Where p.produtoID = _produtoID Select p)

                    If _items IsNot Nothing Then

                        ' Materialising before caching matters: a cached deferred query would run
                        ' later against a disposed context.
                        item = _items.ToList
                        myCache.Add(cacheName, item, Microsoft.Practices.EnterpriseLibrary.Caching.CacheItemPriority.Normal, Nothing, New Microsoft.Practices.EnterpriseLibrary.Caching.Expirations.SlidingTime(TimeSpan.FromMinutes(15)))
                        _items = Nothing
                    Else
                        m_ErrorMessage = "Produto não localizado"
                    End If

                Catch ex As Exception

                    m_ErrorMessage = ex.Message

                    Throw New ApplicationException("Could not retrieve the request object", ex)

                End Try

            End Using
        End If
        Return item

    End Function
    ''' <summary>
    ''' Prices are read fresh on every call, filtered by both product and client profile. A product
    ''' with no price rows for that profile yields an empty list.
    ''' </summary>
    Public Shared Function GetItemPrices(ByVal _produtoID As Integer, ByVal _clientePerfilID As Integer) As List(Of Tb_Produtos_Preco)

        Dim item As List(Of Tb_Produtos_Preco) = Nothing
        Using db As New NetstoreObjectsDataContext()
            db.ObjectTrackingEnabled = False


            'Retrieve the object from the Database

            Try
                Dim _items = (From p In db.Tb_Produtos_Precos Where p.produtoID = _produtoID AndAlso p.clientePerfilID = _clientePerfilID Select p)

                If _items IsNot Nothing Then

                    item = _items.ToList
                    _items = Nothing
                Else
                    m_ErrorMessage = "Produto não localizado"
                End If

            Catch ex As Exception

                m_ErrorMessage = ex.Message

                Throw New ApplicationException("Could not retrieve the request object", ex)

            End Try

        End Using
        Return item

    End Function
    ''' <summary>
    ''' The categories are sorted by departBreadCrumbOrder before caching. Callers therefore receive
    ''' the list already in that order, whether it comes from the cache or the database.
    ''' </summary>
    Public Shared Function GetItemCategoriesFromCache(ByVal _produtoID As Integer) As List(Of nsvw_ProdutosCategoria)

        Dim myCache As Microsoft.Practices.EnterpriseLibrary.Caching.ICacheManager
        myCache = Microsoft.Practices.EnterpriseLibrary.Caching.CacheFactory.GetCacheManager("Cache Manager")
        Dim item As List(Of nsvw_ProdutosCategoria)
        item = Nothing
        'You should always look up an item before putting it to the cache:
        Dim cacheName As String = "ProdutoCategorias" & _produtoID.ToString
        Dim o As Object = Nothing
        o = myCache.GetData(cacheName)
        If Not (o Is Nothing) AndAlso o.GetType Is GetType(List(Of nsvw_ProdutosCategoria)) Then
            item = CType(myCache.GetData(cacheName), List(Of nsvw_ProdutosCategoria))
        End If
        'Item could not be found in cache. Get it from the database
        If item Is Nothing Then
            'Item could not be found in cache. Get it from the database
            Using db As New NetstoreObjectsDataContext()
                db.ObjectTrackingEnabled = False


                'Retrieve the object from the Database

                Try
                    ' Ordering happens in the query, so the stored list keeps this order for every
                    ' later cache hit.
                    Dim _items = (From p In db.nsvw_ProdutosCategorias Where p.produtoID = _produtoID Order By p.departBreadCrumbOrder Select p)

                    If _items IsNot Nothing Then

                        item = _items.ToList
                        myCache.Add(cacheName, item, Microsoft.Practices.EnterpriseLibrary.Caching.CacheItemPriority.Normal, Nothing, New Microsoft.Practices.EnterpriseLibrary.Caching.Expirations.SlidingTime(TimeSpan.FromMinutes(15)))
                        _items = Nothing
                    Else
                        m_ErrorMessage = "Produto não localizado"
                    End If

                Catch ex As Exception

                    m_ErrorMessage = ex.Message

                    Throw New ApplicationException("Could not retrieve the request object", ex)

                End Try

            End Using
        End If
        Return item

    End Function
    ''' <summary>
    ''' The prefix "ProdutoMedia" differs from "ProdutoMetas", so id 5 gives the separate keys
    ''' "ProdutoMedia5" and "ProdutoMetas5" with no collision.
    ''' </summary>
    Public Shared Function GetItemMediasFromCache(ByVal _produtoID As Integer) As List(Of nsmvw_ProdutosMedia)

        Dim myCache As Microsoft.Practices.EnterpriseLibrary.Caching.ICacheManager
        myCache = Microsoft.Practices.EnterpriseLibrary.Caching.CacheFactory.GetCacheManager("Cache Manager")
        Dim item As List(Of nsmvw_ProdutosMedia)
        item = Nothing
        'You should always look up an item before putting it to the cache:
        Dim cacheName As String = "ProdutoMedia" & _produtoID.ToString
        Dim o As Object = Nothing
        o = myCache.GetData(cacheName)
        If Not (o Is Nothing) AndAlso o.GetType Is GetType(List(Of nsmvw_ProdutosMedia)) Then
            item = CType(myCache.GetData(cacheName), List(Of nsmvw_ProdutosMedia))
        End If
        'Item could not be found in cache. Get it from the database
        If item Is Nothing Then
            'Item could not be found in cache. Get it from the database
            Using db As New NetstoreObjectsDataContext()
                db.ObjectTrackingEnabled = False


                'Retrieve the object from the Database

                Try
                    Dim _items = (From p In db.nsmvw_ProdutosMedias Where p.produtoID = _produtoID Select p)

                    If _items IsNot Nothing Then

                        item = _items.ToList
                        ' Cached for 15 minutes of inactivity, as with the other detail lists.
                        ' Changes to a product's media show only after the entry expires.
                        myCache.Add(cacheName, item, Microsoft.Practices.EnterpriseLibrary.Caching.CacheItemPriority.Normal, Nothing, New Microsoft.Practices.EnterpriseLibrary.Caching.Expirations.SlidingTime(TimeSpan.FromMinutes(15)))
                        _items = Nothing
                    Else
                        m_ErrorMessage = "Produto não localizado"
                    End If

                Catch ex As Exception

                    m_ErrorMessage = ex.Message

                    Throw New ApplicationException("Could not retrieve the request object", ex)

                End Try

            End Using
        End If
        ' Returns either the cached list or the freshly loaded one. It is never Nothing unless the
        ' cache lookup missed and the query threw, in which case the exception propagates instead.
        Return item

    End Function
#End Region

End Class
