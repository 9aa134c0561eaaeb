' Loads banner containers and banner files from the database, and keeps the enabled banner files
' in the Enterprise Library cache "Cache Manager" under a fixed key for reuse. Each method opens
' its own untracked data context and turns the query into a list before the context is disposed.
' On failure a method stores the exception message in ErrorMessage and rethrows the exception
' wrapped in an ApplicationException.
Imports Valvadex.Netstore.Dal

Public Class BannersManager

    ''' <summary>
    ''' Shared by all callers, so it holds the message of the most recent failure from any method,
    ''' and no shown code clears it on success.
    ''' </summary>
    Private Shared m_ErrorMessage As String

    Public Shared ReadOnly Property ErrorMessage As String
        Get
            Return m_ErrorMessage
        End Get
    End Property


    Public Shared Function GetContainersList() As IList(Of Tb_Banners_Container)

        Using db As New NetstoreObjectsDataContext
            ' With tracking off, the returned entities are read-only snapshots. The setting must
            ' be made before the first query runs on this context.
            db.ObjectTrackingEnabled = False

            Dim bannersContainer = From b In db.Tb_Banners_Containers
                                   Select b

            Try

                If bannersContainer IsNot Nothing Then

                    ' The query is deferred, so the database is read here, inside the Try. ToList
                    ' also copies the rows before the Using block disposes the context.
                    Return bannersContainer.ToList

                Else
                    Return Nothing
                End If

            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using
    End Function

    Public Shared Function GetBannersList() As IList(Of Tb_Banners_File)

        Using db As New NetstoreObjectsDataContext
            db.ObjectTrackingEnabled = False

            Dim bannersFiles = From b In db.Tb_Banners_Files
                               Select b

            Try

                If bannersFiles IsNot Nothing Then

                    Return bannersFiles.ToList

                Else
                    Return Nothing
                End If

            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using
    End Function

    Public Shared Function GetBannersListFromCache(ByVal _clearCache As Boolean) As IList(Of Tb_Banners_File)

        Dim mCacheManager = Microsoft.Practices.EnterpriseLibrary.Caching.CacheFactory.GetCacheManager("Cache Manager")

        Dim bannersFiles As IList(Of Tb_Banners_File) = Nothing
        Dim cacheKey As String = "BannersLoja"
        Dim requestedObject As Object = Nothing

        ' Passing True removes the entry and leaves requestedObject as Nothing, which forces a
        ' database reload that then refills the cache.
        If _clearCache Then
            mCacheManager.Remove(cacheKey)
        Else
            requestedObject = mCacheManager.GetData(cacheKey)
        End If

        ' Only an exact List(Of Tb_Banners_File), the type ToList stores below, is taken from the
        ' cache.
        If requestedObject IsNot Nothing AndAlso _
            requestedObject.GetType() Is GetType(List(Of Tb_Banners_File)) Then

            bannersFiles = mCacheManager.GetData(cacheKey)
        End If

        If bannersFiles Is Nothing Then
            Using db As New NetstoreObjectsDataContext
                db.ObjectTrackingEnabled = False

                ' Unlike GetBannersList, this loads and caches only enabled banners.
                Dim bFiles = From b In db.Tb_Banners_Files Where b.bannerEnabled = True
                                   Select b

                Try

                    If bFiles IsNot Nothing Then

                        bannersFiles = bFiles.ToList

                        ' The sliding expiration drops the entry after 60 minutes in which nobody
                        ' reads it.
                        mCacheManager.Add(cacheKey, bannersFiles, _
                               Microsoft.Practices.EnterpriseLibrary.Caching.CacheItemPriority.Normal, _
                               Nothing, _
                               New Microsoft.Practices.EnterpriseLibrary.Caching.ICacheItemExpiration() {New Microsoft.Practices.EnterpriseLibrary.Caching.Expirations.SlidingTime(TimeSpan.FromMinutes(60))})
                    End If

                Catch ex As Exception
                    m_ErrorMessage = ex.Message
                    Throw New ApplicationException("Could not retrieve the request object", ex)
                End Try
            End Using
        End If

        Return bannersFiles
    End Function

End Class
