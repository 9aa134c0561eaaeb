' Reads product ratings, tooltip details, payment options, SKU and stock through the LINQ to SQL
' NetstoreObjectsDataContext, and inserts customer reviews. The ratings and tooltip lookups first
' try the Enterprise Library cache manager "Cache Manager" and, on a miss, query with object
' tracking off and store the result under a key built from the ids, with sliding expiry. Each
' class keeps failure text in a Shared ErrorMessage field that callers read after a call returns
' Nothing or False. Because the field is Shared, it holds whichever call last wrote it, across all
' callers. Several methods also raise the exception to ELMAH.
Imports Valvadex.Netstore.Common.Extensions
Imports Valvadex.Netstore.Dal
Imports Valvadex.Netstore.VbLinqExtensions
Imports System.Globalization
Imports System.Linq.Expressions
Imports Valvadex.Netstore.Common
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Elmah

#Region " Business Object "

#Region " ProdutosAvaliacoes "
Public Class ProdutosAvaliacoes

#Region " Private Members "

    ''' <summary>
    ''' Set only when the query fails; GetRatingsByProductID never clears it, so it can still hold
    ''' an older failure after a successful call.
    ''' </summary>
    Private Shared m_ErrorMessage As String

#End Region

#Region " Public Properties "
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

#End Region

    Public Shared Function GetRatingsByProductID(ByVal _produtoID As Int32) As List(Of nsvw_ProdutosAvaliacoe)

        Dim cachedData As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim l As List(Of nsvw_ProdutosAvaliacoe) = Nothing

        ' Product 42 gives the key "ProdutoRatings42".
        Dim cacheKey As String = String.Format(CultureInfo.InvariantCulture, "ProdutoRatings{0}", _produtoID)

        Dim _item As Object = Nothing

        _item = cachedData.GetData(cacheKey)
        ' The type must match exactly; anything else stored under the key counts as a miss and
        ' leads to a fresh query.
        If Not (_item Is Nothing) AndAlso (_item.[GetType]() Is GetType(List(Of nsvw_ProdutosAvaliacoe))) Then _
            l = DirectCast(cachedData.GetData(cacheKey),  _
                           List(Of nsvw_ProdutosAvaliacoe))

        If l Is Nothing Then
            Using context As New NetstoreObjectsDataContext()
                ' Read-only query, so entity change tracking is switched off.
                context.ObjectTrackingEnabled = False
                Try
                    Dim _produtosAvaliacoes As IQueryable(Of nsvw_ProdutosAvaliacoe) = From r In context.nsvw_ProdutosAvaliacoes Where r.produtoID = _produtoID Select r

                    If _produtosAvaliacoes IsNot Nothing Then
                        ' An empty list is cached too, so a product with no ratings is not queried
                        ' again until the key sits unused for 15 minutes, since each access
                        ' restarts the sliding timer.
                        l = _produtosAvaliacoes.ToList
                        'add to cache
                        cachedData.Add(cacheKey, l, CacheItemPriority.Normal, Nothing, New Expirations.SlidingTime(TimeSpan.FromMinutes(15)))

                    Else
                        l = Nothing
                    End If

                Catch ex As Exception
                    ' Nothing is returned and nothing is cached, so the next call queries the
                    ' database again.
                    ErrorSignal.FromCurrentContext.Raise(ex)

                    m_ErrorMessage = ex.Message
                    l = Nothing
                End Try
            End Using
        End If
        Return l
    End Function

    ''' <summary>
    ''' Allows one review per product and customer. Returns True and clears ErrorMessage on success;
    ''' returns False with a user-facing message on a duplicate or a failure.
    ''' </summary>
    Public Shared Function InsertItem(ByVal mProdutoID As Int32, ByVal mClienteID As Int32, ByVal mComments As String, ByVal mRating As Decimal) As Boolean

        Using context As New NetstoreObjectsDataContext
            Try

                ' Duplicate check: an existing row for this product and customer blocks the
                ' insert, whatever its published state.
                Dim existingItem As Tb_Produtos_Comentario = (From r In context.Tb_Produtos_Comentarios Where r.produtoID = mProdutoID AndAlso r.clienteID = mClienteID Select r).FirstOrDefault()

                If existingItem Is Nothing Then
                    Dim newItem = New Tb_Produtos_Comentario
                    newItem.clienteID = mClienteID
                    ' HTML is stripped before storing, through the RemoveHtmlTags extension.
                    newItem.Comments = mComments.RemoveHtmlTags
                    newItem.produtoID = mProdutoID
                    ' New reviews start unpublished.
                    newItem.Published = False
                    newItem.Rating = mRating
                    newItem.ReviewDate = System.DateTime.Now
                    context.Tb_Produtos_Comentarios.InsertOnSubmit(newItem)
                    context.SubmitChanges()
                    m_ErrorMessage = String.Empty
                    Return True
                Else
                    m_ErrorMessage = "Você já deu sua opinião sobre este produto."
                    Return False
                End If

            Catch ex As Exception
                ErrorSignal.FromCurrentContext.Raise(ex)

                ' A fixed user message replaces the exception text here, unlike the read methods,
                ' which store ex.Message.
                m_ErrorMessage = "Não foi possível salvar os dados. Tente novamente mais tarde."
                Return False
            End Try
        End Using
    End Function

End Class

#End Region

#Region " ProdutoDetalhes "
Public Class ProdutoDetalhes

#Region " Private Members "

    Private Shared m_ErrorMessage As String

#End Region

#Region " Public Properties "

    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

#End Region

    Public Shared Function GetProductDetailToolTipFromCache(ByVal m_produtoID As Int32, ByVal m_clienteProfileID As Int32) As nsvw_ProdutoDetalhesToolTip
        Dim cachedData As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim _item As nsvw_ProdutoDetalhesToolTip = Nothing
        ' Product 42 with profile 3 gives "ProdutoDetalhesToolTip42_3", so each customer profile
        ' gets its own cached entry.
        Dim cacheKey As String = String.Format(CultureInfo.InvariantCulture, "ProdutoDetalhesToolTip{0}_{1}", m_produtoID, m_clienteProfileID)
        Dim obj As Object = Nothing

        obj = cachedData.GetData(cacheKey)
        If Not (obj Is Nothing) AndAlso (obj.[GetType]() Is GetType(nsvw_ProdutoDetalhesToolTip)) Then _
            _item = DirectCast(cachedData.GetData(cacheKey), nsvw_ProdutoDetalhesToolTip)

        If _item Is Nothing Then
            Using context As New NetstoreObjectsDataContext
                context.ObjectTrackingEnabled = False
                Try
                    Dim p As nsvw_ProdutoDetalhesToolTip = (From d In context.nsvw_ProdutoDetalhesToolTips Where d.produtoID = m_produtoID And d.clientePerfilID = m_clienteProfileID Select d).FirstOrDefault()
                    ' A missing row is not cached, so repeated calls for it query every time;
                    ' found rows expire after 10 idle minutes.
                    If Not p Is Nothing Then
                        _item = p
                        cachedData.Add(cacheKey, _item, CacheItemPriority.Normal, Nothing, New Expirations.SlidingTime(TimeSpan.FromMinutes(10)))
                        p = Nothing
                    End If
                Catch ex As Exception
                    ' Unlike the ratings lookup, the error is not raised to ELMAH. The method
                    ' returns Nothing.
                    m_ErrorMessage = ex.Message
                End Try
            End Using
        End If
        Return _item
    End Function

End Class
#End Region

#Region " ProductPaymentRules "
Public Class ProductPaymentRules
#Region " Private Members "

    Private Shared m_ErrorMessage As String

#End Region

#Region " Public Properties "
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

#End Region

    ''' <summary>
    ''' productPrice is divided by 100 before the call, so 12990 is passed as 129.9. Nothing is
    ''' cached: each call runs the stored procedure. ErrorMessage is cleared first, so a Nothing
    ''' result with an empty message never comes from an exception here.
    ''' </summary>
    Public Shared Function GetProductPaymentRules(ByVal paymentRuleId As Int32, ByVal productPrice As Long) As IList(Of nsp_SelectFormasPagamentoProdutoResult)
        m_ErrorMessage = String.Empty

        Dim ppr As List(Of nsp_SelectFormasPagamentoProdutoResult) = Nothing

        Using context As New NetstoreObjectsDataContext
            context.ObjectTrackingEnabled = False
            Try
                ppr = context.nsp_SelectFormasPagamentoProduto(paymentRuleId, CDec(productPrice / 100)).ToList
            Catch ex As Exception
                m_ErrorMessage = ex.Message
            End Try
        End Using
        Return ppr
    End Function
End Class
#End Region

Public NotInheritable Class Produtos

#Region "Public Methods"

    ''' <summary>
    ''' Returns an empty string for a non-positive id without querying. It returns Nothing when the
    ''' product is not found (FirstOrDefault on a string) or when the query fails.
    ''' </summary>
    Public Shared Function GetProductSkuById(ByVal productId As Integer) As String
        If productId <= 0 Then Return String.Empty

        Dim sku As String = String.Empty

        Using context As New NetstoreObjectsDataContext
            context.ObjectTrackingEnabled = False
            Try
                Dim cod As String = (From p In context.Tb_Produtos Where p.produtoID = productId Select p.produtoSKU).FirstOrDefault
                sku = cod
            Catch ex As Exception
                ErrorSignal.FromCurrentContext.Raise(ex)

                sku = Nothing
            End Try
        End Using
        Return sku
    End Function


    ''' <summary>
    ''' Returns True only for a product whose stock is managed, whose quantity is positive and whose
    ''' quantity is at least the minimum. A non-positive id, a missing product or a failure all
    ''' return False.
    ''' </summary>
    Public Shared Function CheckProductStock(ByVal productId As Integer) As Boolean
        If (productId <= 0) Then Return False
        Dim blnStock As Boolean = False
        Using context As New NetstoreObjectsDataContext
            context.ObjectTrackingEnabled = False
            Try
                Dim productStock = (From p In context.Tb_Produtos Where p.produtoID = productId Select New With {p.produtoEstoque, p.produtoEstoqueMinimo, p.produtoEstoqueManager}).FirstOrDefault
                If productStock IsNot Nothing Then
                    If productStock.produtoEstoqueManager = True Then
                        ' Stock 5 with minimum 3 gives True. Stock 2 with minimum 3, or stock 0
                        ' with minimum 0, gives False.
                        Return If(productStock.produtoEstoque <= 0 OrElse productStock.produtoEstoque < productStock.produtoEstoqueMinimo, False, True)
                    Else
                        ' Products without stock management are reported as not in stock.
                        Return False
                    End If
                End If
            Catch ex As Exception
                ErrorSignal.FromCurrentContext.Raise(ex)

                blnStock = False
            End Try
        End Using
        Return blnStock
    End Function

#End Region


End Class

#End Region
