Imports System.Web
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Microsoft.Practices.EnterpriseLibrary.Caching.Instrumentation

<Serializable()> _
Public Class CacheRefreshAction
    Implements ICacheItemRefreshAction

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Called when an item leaves the cache; doing nothing means removed items are not
    ''' reloaded.
    ''' </summary>
    Public Sub Refresh(ByVal removedKey As String, ByVal expiredValue As Object, ByVal removalReason As CacheItemRemovedReason) Implements ICacheItemRefreshAction.Refresh
        ' There is nothing that need to happen when refreshing the cache.
    End Sub

End Class
