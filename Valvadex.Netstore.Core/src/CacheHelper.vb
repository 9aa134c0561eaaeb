' Stores and reads DataTable, DataSet, string and arbitrary objects in the Enterprise Library
' cache manager named "Cache Manager", which every call looks up again through CacheFactory. Adds
' use normal priority, no refresh action and a sliding expiration, so an entry stays only while it
' keeps being read within that window. Reads, removals and flushes swallow ApplicationException
' and return their starting value (Nothing, or String.Empty for the string reader), while the add
' methods let every exception propagate.
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports System.Data
Imports Microsoft.Practices.EnterpriseLibrary.Caching.Expirations

''' <summary>
''' Classe responsável pelas manipulações com o Cache.
''' </summary>
Public NotInheritable Class CacheHelper

#Region "Construtores"
    ''' <summary>
    ''' Construtor padrão (impede a criação de uma instância da classe).
    ''' </summary>
    Private Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Métodos Compartilhados"

    ''' <summary>
    ''' cacheExpiration counts minutes of sliding time: with 20, the table is dropped once 20
    ''' minutes pass without a read of its key.
    ''' </summary>
    Public Shared Sub AddDataTableInCache(ByVal cacheKey As String, ByVal dt As DataTable, ByVal cacheExpiration As Integer)
        Dim manager As ICacheManager
        manager = CacheFactory.GetCacheManager("Cache Manager")
        manager.Add(cacheKey, dt, Microsoft.Practices.EnterpriseLibrary.Caching.CacheItemPriority.Normal, Nothing, New SlidingTime(TimeSpan.FromMinutes(cacheExpiration)))
    End Sub

    Public Shared Sub AddDataSetInCache(ByVal cacheKey As String, ByVal ds As DataSet, ByVal cacheExpiration As Integer)
        Dim manager As ICacheManager
        manager = CacheFactory.GetCacheManager("Cache Manager")
        manager.Add(cacheKey, ds, Microsoft.Practices.EnterpriseLibrary.Caching.CacheItemPriority.Normal, Nothing, New SlidingTime(TimeSpan.FromMinutes(cacheExpiration)))
    End Sub

    Public Shared Sub ClearCache()
        Try
            Dim manager As ICacheManager
            manager = CacheFactory.GetCacheManager("Cache Manager")

            ' Flush empties every entry held by this cache manager, not only the entries added
            ' through this class.
            manager.Flush()
        Catch ex As ApplicationException
            ' that's ok, we tried. 
        End Try
    End Sub

    Public Shared Sub ClearCacheKey(ByVal key As String)
        Try
            Dim manager As ICacheManager
            manager = CacheFactory.GetCacheManager("Cache Manager")

            manager.Remove(key)
        Catch ex As ApplicationException
            ' that's ok, we tried. 
        End Try
    End Sub

    Public Shared Function GetDataTableFromCache(ByVal key As String) As DataTable
        Dim manager As ICacheManager
        Dim dataTable As DataTable = Nothing

        Try
            manager = CacheFactory.GetCacheManager("Cache Manager")
            ' A missing or expired key yields Nothing. An entry of another type makes CType throw
            ' InvalidCastException, which the ApplicationException handler does not catch.
            dataTable = CType(manager.GetData(key), DataTable)
        Catch ex As ApplicationException
            ' that's ok, we tried. 
        End Try
        Return dataTable
    End Function

    Public Shared Function GetDataSetFromCache(ByVal key As String) As DataSet
        Dim manager As ICacheManager
        Dim dataSet As DataSet = Nothing
        Try
            manager = CacheFactory.GetCacheManager("Cache Manager")
            dataSet = CType(manager.GetData(key), DataSet)
        Catch ex As ApplicationException
            ' that's ok, we tried. 
        End Try
        Return dataSet
    End Function

    Public Shared Function GetStringFromCache(ByVal key As String) As String
        Dim manager As ICacheManager
        Dim value As String = String.Empty

        Try
            manager = CacheFactory.GetCacheManager("Cache Manager")
            ' DirectCast needs the stored object to be a String exactly. A missing key returns
            ' Nothing here, not the String.Empty default.
            value = DirectCast(manager.GetData(key), String)
        Catch ex As ApplicationException
            ' that's ok, we tried. 
        End Try
        Return value
    End Function

    Public Shared Function GetObjectFromCache(ByVal key As String) As Object
        Dim manager As ICacheManager
        Dim value As Object = Nothing

        Try
            manager = CacheFactory.GetCacheManager("Cache Manager")
            value = manager.GetData(key)
        Catch ex As ApplicationException
            ' that's ok, we tried. 
        End Try
        Return value
    End Function

#End Region

End Class
