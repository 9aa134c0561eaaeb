Imports Valvadex.Netstore.Dal
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Microsoft.Practices.EnterpriseLibrary.Caching.Expirations

Public Class QuadroAvisosManager
#Region " Properties "
    Private Shared m_ErrorMessage As String
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return QuadroAvisosManager.m_ErrorMessage
        End Get
    End Property
#End Region

#Region " Obter Quadro de Avisos "
    ''' <summary>
    ''' Returns the whole notice table, served from the Enterprise Library cache named "Cache
    ''' Manager" under one fixed key and reloaded from the database when absent.
    ''' </summary>
    Public Shared Function GetListFromCache(ByVal m_clearCache As Boolean) As IList(Of Tb_Aviso)
        Dim cacheManager As ICacheManager = CacheFactory.GetCacheManager(
            "Cache Manager")
        Dim aviso As List(Of Tb_Aviso) = Nothing
        Dim key As String = "QuadroAvisos"
        Dim aviso_object As Object = Nothing

        ' Passing True removes the entry and skips the read, so aviso_object stays Nothing and the
        ' list is always reloaded from the database.
        If m_clearCache Then
            cacheManager.Remove(key)
        Else
            aviso_object = cacheManager.GetData(key)
        End If

        ' The exact type comparison rejects any other object stored under the same key, which then
        ' also triggers a reload.
        If Not aviso_object Is Nothing AndAlso _
            aviso_object.GetType Is GetType(List(Of Tb_Aviso)) Then
            ' This is a second cache lookup; if the entry expired since the first one, TryCast
            ' yields Nothing and the database path below runs.
            aviso = TryCast(cacheManager.GetData(key), List(Of Tb_Aviso))
        End If

        If aviso Is Nothing Then
            Using db As New NetstoreObjectsDataContext()
                db.ObjectTrackingEnabled = False
                Try
                    Dim _configHome = From p In db.Tb_Avisos Select p
                    If Not _configHome Is Nothing Then
                        aviso = _configHome.ToList()
                        ' Sliding expiration: every read within 15 minutes pushes expiry forward,
                        ' so a list read often stays cached until it is explicitly cleared.
                        cacheManager.Add(key, aviso, CacheItemPriority.Normal, Nothing, _
                            New ICacheItemExpiration() {New SlidingTime(TimeSpan.FromMinutes(15))})
                    End If
                Catch ex As Exception
                    ' Only failures write the message; the list returned is then Nothing unless
                    ' loading succeeded and only the cache Add failed.
                    QuadroAvisosManager.m_ErrorMessage = ex.Message
                End Try
            End Using
        End If

        Return aviso
    End Function
#End Region
End Class
