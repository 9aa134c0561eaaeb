#Region "Imports"
Imports System.Data.Linq
Imports System.Collections.Generic
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Microsoft.Practices.EnterpriseLibrary.Caching.Expirations
#End Region

Partial Public Class CacheDataLinqHelper

    ''' <summary>
    ''' The whole table or view of TEntity, read once from a new TContext and kept in the
    ''' "Cache Manager" under the entity type's name.
    ''' </summary>
    Public Shared Function GetCacheList(Of TContext As {DataContext, New}, TEntity As Class)() As IList(Of TEntity)
        Dim cacheManager As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim cacheKey As String = GetType(TEntity).FullName
        Dim list As IList(Of TEntity) = TryCast(cacheManager.GetData(cacheKey), IList(Of TEntity))

        If list Is Nothing Then
            list = DataLinqHelper.GetList(Of TContext, TEntity)()
            cacheManager.Add(cacheKey, list, CacheItemPriority.Normal, Nothing, New SlidingTime(TimeSpan.FromMinutes(60)))
        End If

        Return list
    End Function

End Class
