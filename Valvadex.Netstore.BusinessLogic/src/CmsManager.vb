' Returns CMS pages by numeric ID. GetContent caches each page in "Cache Manager" under its own
' key, while GetPageContent always queries the database and returns only the page body.
Imports Valvadex.Netstore.Dal

Public Class CmsManager

    Public Shared Function GetContent(ByVal mCmsID As Integer) As Tb_Cms_Pagina


        Dim mCacheManager = Microsoft.Practices.EnterpriseLibrary.Caching.CacheFactory.GetCacheManager("Cache Manager")

        Dim cachedContent As Tb_Cms_Pagina = Nothing
        ' Invariant culture keeps the key stable across locales: ID 42 always gives "CmsPagina42".
        Dim cacheKey As String = String.Format(Globalization.CultureInfo.InvariantCulture, "CmsPagina{0}", mCmsID)
        Dim requestedObject As Object = Nothing

        requestedObject = mCacheManager.GetData(cacheKey)

        If requestedObject IsNot Nothing AndAlso _
           requestedObject.GetType() Is GetType(Tb_Cms_Pagina) Then

            cachedContent = mCacheManager.GetData(cacheKey)
        End If

        If cachedContent Is Nothing Then
            Using db As New NetstoreObjectsDataContext
                Dim cmsContent As Tb_Cms_Pagina = QueriesUtility.GetCmsContentById.Invoke(db, mCmsID)


                ' A missing page is not cached, so each request for an unknown ID queries the
                ' database again and returns Nothing.
                If cmsContent IsNot Nothing Then

                    cachedContent = cmsContent

                    mCacheManager.Add(cacheKey, cachedContent, _
                                      Microsoft.Practices.EnterpriseLibrary.Caching.CacheItemPriority.Normal, _
                                      Nothing, _
                                      New Microsoft.Practices.EnterpriseLibrary.Caching.ICacheItemExpiration() {New Microsoft.Practices.EnterpriseLibrary.Caching.Expirations.SlidingTime(TimeSpan.FromMinutes(60))})
                End If

            End Using
        End If

        Return cachedContent

    End Function

    Public Shared Function GetPageContent(ByVal mCmsID As Integer) As String


        Dim cmsContent As String = String.Empty

        Using db As New NetstoreObjectsDataContext

            ' FirstOrDefault returns Nothing when no row matches, so the String.Empty set above is
            ' replaced and the caller can receive Nothing.
            cmsContent = (From p In db.Tb_Cms_Paginas _
                        Where p.cmsID = mCmsID _
                        Select p.cmsConteudo).FirstOrDefault()

        End Using

        Return cmsContent

    End Function


End Class
