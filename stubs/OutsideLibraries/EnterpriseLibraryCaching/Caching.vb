' Replacement for Enterprise Library 5 Caching (Microsoft.Practices.EnterpriseLibrary.Caching), which no
' registry here serves. Only the members this project calls: named cache managers holding items with
' sliding expiry; an item unread for its span is dropped, and each read restarts the span.
Namespace Microsoft.Practices.EnterpriseLibrary.Caching

    Public Enum CacheItemPriority
        None = 0
        Low = 1
        Normal = 2
        High = 3
        NotRemovable = 4
    End Enum

    Public Enum CacheItemRemovedReason
        Expired = 0
        Removed = 1
        Scavenged = 2
        Unknown = 9999
    End Enum

    Public Interface ICacheItemExpiration
        ''' <summary>True once the item has expired; lastUsed is the item's last write or read.</summary>
        Function HasExpired(ByVal lastUsed As DateTime) As Boolean
    End Interface

    Public Interface ICacheItemRefreshAction
        Sub Refresh(ByVal removedKey As String, ByVal expiredValue As Object, ByVal removalReason As CacheItemRemovedReason)
    End Interface

    Public Interface ICacheManager
        Sub Add(ByVal key As String, ByVal value As Object, ByVal scavengingPriority As CacheItemPriority, ByVal refreshAction As ICacheItemRefreshAction, ByVal ParamArray expirations As ICacheItemExpiration())
        Function GetData(ByVal key As String) As Object
        Sub Remove(ByVal key As String)
        Sub Flush()
    End Interface

    Public NotInheritable Class CacheFactory
        Private Shared ReadOnly managers As New Dictionary(Of String, ICacheManager)(StringComparer.OrdinalIgnoreCase)

        Private Sub New()
        End Sub

        ''' <summary>
        ''' A name with no cache yet gets a new, empty manager here, where Enterprise Library takes
        ''' cache managers from configuration and fails for a name that is not configured.
        ''' </summary>
        Public Shared Function GetCacheManager(ByVal cacheManagerName As String) As ICacheManager
            SyncLock managers
                Dim manager As ICacheManager = Nothing
                If Not managers.TryGetValue(cacheManagerName, manager) Then
                    manager = New CacheManager()
                    managers.Add(cacheManagerName, manager)
                End If
                Return manager
            End SyncLock
        End Function
    End Class

    Friend Class CacheManager
        Implements ICacheManager

        Private Class Item
            Public Value As Object
            Public LastUsed As DateTime
            Public RefreshAction As ICacheItemRefreshAction
            Public Expirations As ICacheItemExpiration()
        End Class

        Private ReadOnly items As New Dictionary(Of String, Item)

        ''' <summary>
        ''' The priority is ignored and nothing is ever scavenged. Expired items leave only when
        ''' GetData finds them, whereas Enterprise Library also scavenges by priority when the cache
        ''' is full and removes expired items on a background poll.
        ''' </summary>
        Public Sub Add(ByVal key As String, ByVal value As Object, ByVal scavengingPriority As CacheItemPriority, ByVal refreshAction As ICacheItemRefreshAction, ByVal ParamArray expirations As ICacheItemExpiration()) Implements ICacheManager.Add
            Dim replaced As Item = Nothing
            SyncLock items
                items.TryGetValue(key, replaced)
                items(key) = New Item With {.Value = value, .LastUsed = DateTime.UtcNow, .RefreshAction = refreshAction, .Expirations = If(expirations, New ICacheItemExpiration() {})}
            End SyncLock
            Notify(key, replaced, CacheItemRemovedReason.Removed)
        End Sub

        Public Function GetData(ByVal key As String) As Object Implements ICacheManager.GetData
            Dim found As Item = Nothing
            SyncLock items
                If Not items.TryGetValue(key, found) Then Return Nothing
                If Not found.Expirations.Any(Function(e) e IsNot Nothing AndAlso e.HasExpired(found.LastUsed)) Then
                    found.LastUsed = DateTime.UtcNow
                    Return found.Value
                End If
                items.Remove(key)
            End SyncLock
            Notify(key, found, CacheItemRemovedReason.Expired)
            Return Nothing
        End Function

        Public Sub Remove(ByVal key As String) Implements ICacheManager.Remove
            Dim removed As Item = Nothing
            SyncLock items
                If items.TryGetValue(key, removed) Then items.Remove(key)
            End SyncLock
            Notify(key, removed, CacheItemRemovedReason.Removed)
        End Sub

        Public Sub Flush() Implements ICacheManager.Flush
            SyncLock items
                items.Clear()
            End SyncLock
        End Sub

        Private Shared Sub Notify(ByVal key As String, ByVal removed As Item, ByVal reason As CacheItemRemovedReason)
            If removed IsNot Nothing AndAlso removed.RefreshAction IsNot Nothing Then removed.RefreshAction.Refresh(key, removed.Value, reason)
        End Sub
    End Class

End Namespace

Namespace Microsoft.Practices.EnterpriseLibrary.Caching.Expirations

    ''' <summary>Expires an item once it has gone unread for the given span.</summary>
    <Serializable()>
    Public Class SlidingTime
        Implements ICacheItemExpiration

        Private ReadOnly span As TimeSpan

        Public Sub New(ByVal slidingExpiration As TimeSpan)
            span = slidingExpiration
        End Sub

        Public Function HasExpired(ByVal lastUsed As DateTime) As Boolean Implements ICacheItemExpiration.HasExpired
            Return DateTime.UtcNow - lastUsed >= span
        End Function
    End Class

End Namespace
