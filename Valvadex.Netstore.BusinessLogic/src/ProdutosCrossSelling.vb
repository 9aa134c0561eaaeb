' Looks up the products returned by the also-purchased stored procedure for a product, profile and
' item count. Non-empty results are kept in the Enterprise Library cache named "Cache Manager"
' with a five-minute sliding expiration. Failures do not throw: the message goes into a shared
' field and the caller gets Nothing.
Imports Valvadex.Netstore.Dal
Imports Valvadex.Netstore.Common
Imports System.Data.Linq.SqlClient
Imports System.Collections.Generic
Imports System.Linq
Imports Valvadex.Netstore.VbLinqExtensions
Imports Valvadex.Netstore.ZombieCatcherModule

Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Microsoft.Practices.EnterpriseLibrary.Caching.Expirations

Public Class ProdutosCrossSelling
    ''' <summary>
    ''' Every caller shares this field, and each failure overwrites it. A successful call leaves the
    ''' old message in place.
    ''' </summary>
    Private Shared m_ErrorMessage As String
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

    Public Sub New()
    End Sub

#Region "Read"

    Public Shared Function GetProductCrossSellingFromCache(ByVal m_produtoID As Integer, ByVal m_clienteProfileID As Integer, ByVal m_ItemsQuantity As Integer) As System.Collections.Generic.List(Of nsp_GetAlsoPurchasedProductsResult)
        Dim cacheManager As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim ProductCrossSellingList As List(Of nsp_GetAlsoPurchasedProductsResult) = Nothing
        ' The three integers are joined with hyphens. For example, product 12, profile 3
        ' and quantity 4 give "ProdutoCrossSelling12-3-4". InvariantCulture keeps the digits
        ' free of culture formatting.
        Dim strKey As String = String.Format(Globalization.CultureInfo.InvariantCulture, "ProdutoCrossSelling{0}-{1}-{2}", m_produtoID, m_clienteProfileID, m_ItemsQuantity)
        Dim objectFromCache As Object = Nothing

        objectFromCache = cacheManager.GetData(strKey)
        If objectFromCache IsNot Nothing Then
            ' A cached entry of any other type is ignored, and the list is loaded again from the
            ' database.
            If objectFromCache.[GetType]() Is GetType(List(Of nsp_GetAlsoPurchasedProductsResult)) Then
                ProductCrossSellingList = CType(cacheManager.GetData(strKey), List(Of nsp_GetAlsoPurchasedProductsResult))
            End If
        End If

        If ProductCrossSellingList Is Nothing Then
            Using dataContext As New NetstoreObjectsDataContext
                dataContext.ObjectTrackingEnabled = False

                Try
                    Dim q As List(Of nsp_GetAlsoPurchasedProductsResult) = dataContext.nsp_GetAlsoPurchasedProducts(m_produtoID, m_clienteProfileID, m_ItemsQuantity).ToList()

                    If q IsNot Nothing Then
                        ' Only non-empty results are cached. An empty result returns Nothing, and
                        ' every later call with the same key queries the database again.
                        If q.Count > 0 Then
                            ProductCrossSellingList = q

                            ' SlidingTime restarts the five minutes each time the entry is read,
                            ' so a key stays cached as long as it is requested at least every five
                            ' minutes.
                            cacheManager.Add(strKey, ProductCrossSellingList, CacheItemPriority.High, Nothing, New SlidingTime(TimeSpan.FromMinutes(5)))
                            q = Nothing
                        End If
                    End If
                Catch ex As Exception
                    m_ErrorMessage = ex.Message
                End Try
            End Using
        End If

        Return ProductCrossSellingList
    End Function

#End Region

End Class
