' Returns the full country list, kept in the "Cache Manager" cache under the key "Countries" with
' a 60-minute sliding expiration. A cache miss, or a call with True, loads the list through the
' shared QueriesUtility query, stores the result and returns it. On a database error, the method
' records the message in ErrorMessage before rethrowing it wrapped in an ApplicationException.
Imports Valvadex.Netstore.Dal

Public Class CountriesManager

    Private Shared m_ErrorMessage As String

    Public Shared ReadOnly Property ErrorMessage As String
        Get
            Return m_ErrorMessage
        End Get
    End Property


    Public Shared Function GetListFromCache(ByVal _clearCache As Boolean) As IList(Of Tb_Country)

        Dim mCacheManager = Microsoft.Practices.EnterpriseLibrary.Caching.CacheFactory.GetCacheManager("Cache Manager")

        Dim mList As IList(Of Tb_Country) = Nothing
        Dim cacheKey As String = "Countries"
        Dim requestedObject As Object = Nothing

        ' True removes the cached list so that this call rebuilds it from the database.
        If _clearCache Then
            mCacheManager.Remove(cacheKey)
        Else
            requestedObject = mCacheManager.GetData(cacheKey)
        End If

        ' The type check matches the List(Of Tb_Country) that ToList stores below, so an entry of
        ' any other type under this key is reloaded.
        If requestedObject IsNot Nothing AndAlso _
            requestedObject.GetType() Is GetType(List(Of Tb_Country)) Then

            mList = mCacheManager.GetData(cacheKey)
        End If

        If mList Is Nothing Then
            Using db As New NetstoreObjectsDataContext

                Dim countryList As IQueryable(Of Tb_Country)

                db.ObjectTrackingEnabled = False

                Try

                    ' Invoking the query inside the Try means a failure is recorded in
                    ' ErrorMessage and wrapped, not passed on raw.
                    countryList = QueriesUtility.GetAllCountries.Invoke(db)

                    If countryList IsNot Nothing Then

                        ' The rows are copied into a list while the context is still open, because
                        ' the cached object must stay usable after the Using block disposes the
                        ' context.
                        mList = countryList.ToList

                        mCacheManager.Add(cacheKey, mList, _
                               Microsoft.Practices.EnterpriseLibrary.Caching.CacheItemPriority.Normal, _
                               Nothing, _
                               New Microsoft.Practices.EnterpriseLibrary.Caching.ICacheItemExpiration() {New Microsoft.Practices.EnterpriseLibrary.Caching.Expirations.SlidingTime(TimeSpan.FromMinutes(60))})

                        countryList = Nothing
                    End If

                Catch ex As Exception
                    m_ErrorMessage = ex.Message
                    Throw New ApplicationException("Could not retrieve the request object", ex)
                End Try
            End Using
        End If

        Return mList
    End Function

End Class
