' Loads store category data through the LINQ to SQL data context and keeps it in the Enterprise
' Library cache named "Cache Manager", so repeated menu requests avoid the database. Each method
' builds a key, reads the cached object and accepts it only if its runtime type is exactly the
' expected list type. On a miss it queries a view or stored procedure, turns the result into a
' list and adds it with a 60-minute sliding expiration, so an entry lapses after an hour without
' reads. The methods taking a clear flag drop their entry first to force a reload, and failures
' set the shared ErrorMessage before being rethrown as ApplicationException.
Imports Valvadex.Netstore.Dal
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Microsoft.Practices.EnterpriseLibrary.Common

Public Class CategoriasMenu

    ''' <summary>
    ''' Shared by every caller of the class; holds the message of the latest failed load and is not
    ''' reset when a later call succeeds.
    ''' </summary>
    Private Shared m_ErrorMessage As String

#Region " Properties "

    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

#End Region

#Region " Class Methods "

    Public Shared Function GetListFromCache() As List(Of nsvw_CategoriasMenuFirstLevel)

        ' The manager is looked up by name in the Enterprise Library configuration on every call.
        Dim oCacheManager As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim oTbList As List(Of nsvw_CategoriasMenuFirstLevel) = Nothing
        Dim oCacheKey As String = "MenuCategAdminTV"
        Dim oCachedObject As Object = oCacheManager.GetData(oCacheKey)


        ' The exact-type test treats anything else stored under this key, including a subclass, as
        ' a miss, so the code below reloads and overwrites it.
        If Not oCachedObject Is Nothing AndAlso oCachedObject.GetType Is GetType(List(Of nsvw_CategoriasMenuFirstLevel)) Then
            oTbList = CType(oCacheManager.GetData(oCacheKey), List(Of nsvw_CategoriasMenuFirstLevel))
        End If

        If oTbList Is Nothing Then

            Using db As New NetstoreObjectsDataContext
                ' Tracking is switched off before the query runs because the rows are only read
                ' and the list outlives this context.
                db.ObjectTrackingEnabled = False
                Try

                    Dim oQuery = From c In db.nsvw_CategoriasMenuFirstLevels

                    If oQuery IsNot Nothing Then
                        ' ToList runs the query now; the materialized list is what gets cached,
                        ' and it stays usable after the context is disposed at End Using.
                        oTbList = oQuery.ToList

                        'Save In CacheManager
                        oCacheManager.Add(oCacheKey, oTbList, CacheItemPriority.Normal, Nothing, New Expirations.SlidingTime(TimeSpan.FromMinutes(60)))

                        oQuery = Nothing
                    End If
                Catch ex As Exception
                    m_ErrorMessage = ex.Message
                    ' The original exception is kept as InnerException, and nothing is cached when
                    ' the query fails.
                    Throw New ApplicationException("Could not retrieve the request object", ex)
                End Try
            End Using

        End If
        Return oTbList

    End Function

    ''' <summary>
    ''' Returns every row of nsvw_Categorias under the key "CategoriasLoja". True removes the entry
    ''' and skips the read, so oCachedObject stays Nothing and the data is reloaded and cached
    ''' again; False is a plain cache lookup.
    ''' </summary>
    Public Shared Function GetFullListFromCache(ByVal _clearCache As Boolean) As List(Of nsvw_Categoria)

        Dim oCacheManager As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim oTbList As List(Of nsvw_Categoria) = Nothing
        Dim oCacheKey As String = "CategoriasLoja"
        Dim oCachedObject As Object = Nothing

        If _clearCache Then
            oCacheManager.Remove(oCacheKey)
        Else
            oCachedObject = oCacheManager.GetData(oCacheKey)

        End If

        If Not oCachedObject Is Nothing AndAlso oCachedObject.GetType Is GetType(List(Of nsvw_Categoria)) Then
            oTbList = CType(oCacheManager.GetData(oCacheKey), List(Of nsvw_Categoria))
        End If

        If oTbList Is Nothing Then

            Using db As New NetstoreObjectsDataContext
                db.ObjectTrackingEnabled = False
                Try

                    Dim oQuery = From c In db.nsvw_Categorias

                    If oQuery IsNot Nothing Then
                        oTbList = oQuery.ToList

                        'Save In CacheManager
                        oCacheManager.Add(oCacheKey, oTbList, CacheItemPriority.Normal, Nothing, New Expirations.SlidingTime(TimeSpan.FromMinutes(60)))

                        oQuery = Nothing
                    End If
                Catch ex As Exception
                    m_ErrorMessage = ex.Message
                    Throw New ApplicationException("Could not retrieve the request object", ex)
                End Try
            End Using


        End If
        Return oTbList

    End Function


    ''' <summary>
    ''' Reads the same view as GetListFromCache but under its own key "CategoriasFirstLevelLoja", so
    ''' the two entries expire independently and clearing here leaves the "MenuCategAdminTV" entry
    ''' in place.
    ''' </summary>
    Public Shared Function GetFullFirstLevelListFromCache(ByVal _clearCache As Boolean) As List(Of nsvw_CategoriasMenuFirstLevel)

        Dim oCacheManager As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim oTbList As List(Of nsvw_CategoriasMenuFirstLevel) = Nothing
        Dim oCacheKey As String = "CategoriasFirstLevelLoja"
        Dim oCachedObject As Object = Nothing

        If _clearCache Then
            oCacheManager.Remove(oCacheKey)
        Else
            oCachedObject = oCacheManager.GetData(oCacheKey)

        End If

        If Not oCachedObject Is Nothing AndAlso oCachedObject.GetType Is GetType(List(Of nsvw_CategoriasMenuFirstLevel)) Then
            oTbList = CType(oCacheManager.GetData(oCacheKey), List(Of nsvw_CategoriasMenuFirstLevel))
        End If

        If oTbList Is Nothing Then

            Using db As New NetstoreObjectsDataContext
                db.ObjectTrackingEnabled = False
                Try

                    Dim oQuery = From c In db.nsvw_CategoriasMenuFirstLevels

                    If oQuery IsNot Nothing Then
                        oTbList = oQuery.ToList

                        'Save In CacheManager
                        oCacheManager.Add(oCacheKey, oTbList, CacheItemPriority.Normal, Nothing, New Expirations.SlidingTime(TimeSpan.FromMinutes(60)))

                        oQuery = Nothing
                    End If
                Catch ex As Exception
                    m_ErrorMessage = ex.Message
                    Throw New ApplicationException("Could not retrieve the request object", ex)
                End Try
            End Using


        End If
        Return oTbList

    End Function

    ''' <summary>
    ''' Each parent ID gets its own entry: for parent 12 the key is "MenuSubCategTV12", so lists for
    ''' different parents never overwrite each other.
    ''' </summary>
    Public Shared Function GetChildListFromCache(ByVal _departParentID As Integer) As List(Of nsmsp_subcategorias_selectResult)

        Dim oCacheManager As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim oTbList As List(Of nsmsp_subcategorias_selectResult) = Nothing
        Dim oCacheKey As String = "MenuSubCategTV" & _departParentID.ToString()
        Dim oCachedObject As Object = oCacheManager.GetData(oCacheKey)


        If Not oCachedObject Is Nothing AndAlso oCachedObject.GetType Is GetType(List(Of nsmsp_subcategorias_selectResult)) Then
            oTbList = CType(oCacheManager.GetData(oCacheKey), List(Of nsmsp_subcategorias_selectResult))
        End If

        If oTbList Is Nothing Then

            Dim db As New NetstoreObjectsDataContext
            Try
                db.ObjectTrackingEnabled = False
                Try

                    ' A stored procedure result can be enumerated only once, so it is turned into
                    ' a list right away and that list is what gets cached.
                    Dim oArr = db.nsmsp_subcategorias_select(_departParentID)

                    If oArr IsNot Nothing Then
                        oTbList = oArr.ToList

                        'Save In CacheManager
                        oCacheManager.Add(oCacheKey, oTbList, CacheItemPriority.Normal, Nothing, New Expirations.SlidingTime(TimeSpan.FromMinutes(60)))

                        oArr = Nothing
                    End If
                Catch ex As Exception
                    m_ErrorMessage = ex.Message
                    Throw New ApplicationException("Could not retrieve the request object", ex)
                End Try

            Finally
                ' Runs whether the inner Catch rethrows or not, disposing the context as Using
                ' does in the other methods.
                If db IsNot Nothing Then
                    db.Dispose()
                    db = Nothing
                End If
            End Try

        End If
        Return oTbList

    End Function

#End Region

End Class
