' Supplies the full Tb_Prateleira list through the "Cache Manager" Enterprise Library cache under
' the key "Prateleiras", querying the data context only on a miss and caching the result with a
' 60-minute sliding expiration. Errors set the shared ErrorMessage and are rethrown as
' ApplicationException with the original as InnerException.
Imports Valvadex.Netstore.Dal
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Microsoft.Practices.EnterpriseLibrary.Common

Public Class PrateleirasManager

    Private Shared m_ErrorMessage As String

#Region " Properties "

    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

#End Region

#Region " Class Methods "

    Public Shared Function GetListFromCache(ByVal _clearCache As Boolean) As List(Of Tb_Prateleira)

        Dim oCacheManager As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim oTbList As List(Of Tb_Prateleira) = Nothing
        Dim oCacheKey As String = "Prateleiras"
        Dim oCachedObject As Object = Nothing

        ' True removes the entry and leaves oCachedObject as Nothing, forcing a database reload
        ' that repopulates the cache.
        If _clearCache Then
            oCacheManager.Remove(oCacheKey)
        Else
            oCachedObject = oCacheManager.GetData(oCacheKey)

        End If


        ' An entry of any other exact type counts as a miss and is replaced by the freshly loaded
        ' list.
        If Not oCachedObject Is Nothing AndAlso oCachedObject.GetType Is GetType(List(Of Tb_Prateleira)) Then
            oTbList = CType(oCacheManager.GetData(oCacheKey), List(Of Tb_Prateleira))
        End If

        If oTbList Is Nothing Then

            Using db As New NetstoreObjectsDataContext
                ' Tracking is off because the rows are only read and the cached list outlives this
                ' context.
                db.ObjectTrackingEnabled = False
                Try

                    Dim oQuery = From p In db.Tb_Prateleiras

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

#End Region

End Class
