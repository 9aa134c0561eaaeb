' Reads and updates payment method records and their per-method configuration entries through a
' LINQ to SQL data context, with each call opening and disposing its own context. Read paths
' either query the database directly (the active name and ID list, and the payment rules view) or
' go through the Enterprise Library cache under fixed keys. Those cached reads load from the
' database only on a cache miss or when the caller asks to clear the cache. Update paths report
' their outcome through the shared ErrorMessage property. Read failures are wrapped in
' ApplicationException.
#Region "Imports"
Imports System.Linq
Imports System.Data
Imports System.Data.Linq
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports Valvadex.Netstore.Dal
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Valvadex.Netstore.VbLinqExtensions
Imports SphinxClassLibrary

#End Region

Public Class FormasPagtoManager

#Region "Members"
    ''' <summary>
    ''' Shared by all callers and threads, so it holds whatever the most recent update or failed
    ''' cache load wrote. Successful updates set it to String.Empty.
    ''' </summary>
    Private Shared m_ErrorMessage As String

    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property
#End Region


#Region "GetList"

    ''' <summary>
    ''' Returns active payment methods sorted by name, as a list of anonymous objects carrying only
    ''' pagtoID and pagtoNome. Callers can reach those fields only late-bound or through data
    ''' binding.
    ''' </summary>
    Public Shared Function GetNameIdList() As IList

        Dim _iList As IList
        Using _NetStore As New NetstoreObjectsDataContext
            ' Tracking is turned off because the rows are only read, never submitted back.
            _NetStore.ObjectTrackingEnabled = False

            Try
                Dim _query = From a In _NetStore.Tb_Formas_Pagtos _
                        Where a.ativo = True _
                        Order By a.pagtoNome _
                        Select New With {.pagtoID = a.pagtoID, .pagtoNome = a.pagtoNome}

                If _query IsNot Nothing Then
                    ' ToList runs the query while the context is still open. A deferred query
                    ' returned after the Using block would fail because its context would already
                    ' be disposed.
                    Dim _eList = _query.ToList
                    _iList = _eList
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                ' Database errors reach the caller as ApplicationException with the original
                ' exception inside. ErrorMessage is left unchanged on this path.
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try

        End Using

        Return _iList
    End Function

    ''' <summary>
    ''' Overwrites all editable columns of one payment method. On success it returns True and clears
    ''' ErrorMessage. On any exception it returns False and ErrorMessage holds the exception text.
    ''' </summary>
    Public Shared Function UpdatePagtoById(ByVal _pagtoID As Int32, _
                                           ByVal _pagtoAtivo As Int32, _
                                           ByVal _pagtoLogo As String, _
                                           ByVal _pagtoMinimo As Int32, _
                                           ByVal _pagtoMaximo As Int32, _
                                           ByVal _pagtoInstrucoesEmail As String, _
                                           ByVal _pagtoInstrucoesGerais As String, _
                                           ByVal _pagtoInstrucoesRecibo As String) As Boolean
        Dim _return As Boolean = False

        Using _NetStore As New NetstoreObjectsDataContext
            Try
                ' First throws when no row has this ID, so an unknown ID ends in the Catch and
                ' returns False. No row is inserted.
                Dim _query = (From a In _NetStore.Tb_Formas_Pagtos _
                                          Where a.pagtoID = _pagtoID _
                                          Select a).First

                _query.pagtoAtivo = _pagtoAtivo
                _query.pagtoLogo = _pagtoLogo
                _query.pagtoMinimo = _pagtoMinimo
                _query.pagtoMaximo = _pagtoMaximo
                _query.pagtoInstrucoesEmail = _pagtoInstrucoesEmail
                _query.pagtoInstrucoesGerais = _pagtoInstrucoesGerais
                _query.pagtoInstrucoesRecibo = _pagtoInstrucoesRecibo

                ' Object tracking is left at its default here, so the property assignments above
                ' are detected and written in a single update.
                _NetStore.SubmitChanges()
                m_ErrorMessage = String.Empty
                _return = True

            Catch ex As Exception
                m_ErrorMessage = ex.Message
            End Try

        End Using

        Return _return

    End Function

    ''' <summary>
    ''' Sets the value of one named configuration field for a payment method. It returns True even
    ''' when no row matches, in which case nothing is written. Exceptions are not caught here and
    ''' propagate to the caller.
    ''' </summary>
    Public Shared Function UpdatePagtoConfigItem(ByVal _pagtoID As Int32, _
                                           ByVal _formaPagtoFieldName As String, _
                                           ByVal _formaPagtoFieldValue As String) As Boolean
        Dim _return As Boolean = False

        Using _NetStore As New NetstoreObjectsDataContext
            Dim _db As Table(Of Tb_Formas_Pagto_Config) = _NetStore.Tb_Formas_Pagto_Configs

            ' FirstOrDefault yields Nothing when the pair of pagtoID and field name is absent. If
            ' duplicates exist, only the first returned row is changed.
            Dim _config = (From a In _db Where a.pagtoID = _pagtoID And a.formaPagtoFieldName = _formaPagtoFieldName Select a).FirstOrDefault
            If _config IsNot Nothing Then
                _config.formaPagtoFieldValue = _formaPagtoFieldValue


                _NetStore.SubmitChanges()
            End If

            m_ErrorMessage = String.Empty
            _return = True
        End Using

        Return _return

    End Function

#End Region

#Region "Cache Methods"
    ''' <summary>
    ''' Returns payment methods that have ativo True and a nonzero pagtoAtivo. Passing True removes
    ''' the cached entry first, which forces a database reload that is then cached again.
    ''' </summary>
    Public Shared Function GetListFromCache(ByVal _clearCache As Boolean) As IList(Of Tb_Formas_Pagto)
        Dim _cache As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim _return As IList(Of Tb_Formas_Pagto) = Nothing
        Dim _cacheKey As String = "FormasPagtoLoja"
        Dim _resultObject As Object = Nothing

        If _clearCache Then
            _cache.Remove(_cacheKey)
        Else
            _resultObject = _cache.GetData(_cacheKey)
        End If

        ' Any other kind of object stored under this key is treated as a cache miss.
        If _resultObject IsNot Nothing AndAlso TypeOf _resultObject Is IList(Of Tb_Formas_Pagto) Then
            _return = CType(_resultObject, IList(Of Tb_Formas_Pagto))
        End If

        If _return Is Nothing Then
            Using _NetStore As New NetstoreObjectsDataContext
                _NetStore.ObjectTrackingEnabled = False

                Try
                    Dim _db As Table(Of Tb_Formas_Pagto) = _NetStore.Tb_Formas_Pagtos

                    Dim _query = From b In _db _
                                 Where b.ativo = True And b.pagtoAtivo <> 0 _
                                 Select b

                    If _query IsNot Nothing Then
                        _return = _query.ToList
                        ' The 20-minute expiration is sliding. For example, an entry read every 10
                        ' minutes never expires, while one left unread drops out 20 minutes after
                        ' its last access.
                        _cache.Add(_cacheKey, _return, CacheItemPriority.Normal, Nothing, New Microsoft.Practices.EnterpriseLibrary.Caching.Expirations.SlidingTime(TimeSpan.FromMinutes(20)))
                    End If

                Catch ex As Exception
                    m_ErrorMessage = ex.Message
                    Throw New ApplicationException("Could not retrieve the request object", ex)
                End Try
            End Using
        End If

        Return _return

    End Function
    ''' <summary>
    ''' Follows the same pattern as GetListFromCache, but loads every configuration row with no
    ''' filter. It uses its own key and a 60-minute sliding expiration, so clearing one cache leaves
    ''' the other untouched.
    ''' </summary>
    Public Shared Function GetConfigListFromCache(ByVal _clearCache As Boolean) As IList(Of Tb_Formas_Pagto_Config)
        Dim _cache As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim _return As IList(Of Tb_Formas_Pagto_Config) = Nothing
        Dim _cacheKey As String = "FormasPagtoConfigLoja"
        Dim _resultObject As Object = Nothing

        If _clearCache Then
            _cache.Remove(_cacheKey)
        Else
            _resultObject = _cache.GetData(_cacheKey)
        End If

        If _resultObject IsNot Nothing AndAlso TypeOf _resultObject Is IList(Of Tb_Formas_Pagto_Config) Then
            _return = CType(_resultObject, IList(Of Tb_Formas_Pagto_Config))
        End If

        If _return Is Nothing Then
            Using _NetStore As New NetstoreObjectsDataContext
                _NetStore.ObjectTrackingEnabled = False

                Try
                    Dim _db As Table(Of Tb_Formas_Pagto_Config) = _NetStore.Tb_Formas_Pagto_Configs

                    Dim _query = From b In _db _
                                               Select b

                    If _query IsNot Nothing Then
                        _return = _query.ToList
                        _cache.Add(_cacheKey, _return, CacheItemPriority.Normal, Nothing, New Microsoft.Practices.EnterpriseLibrary.Caching.Expirations.SlidingTime(TimeSpan.FromMinutes(60)))
                    End If

                Catch ex As Exception
                    ' Records the message before rethrowing, so ErrorMessage reflects the failed
                    ' load even though the caller also receives the exception.
                    m_ErrorMessage = ex.Message
                    Throw New ApplicationException("Could not retrieve the request object", ex)
                End Try
            End Using
        End If

        Return _return

    End Function
#End Region

    ''' <summary>
    ''' Returns every row of the payment rules view. Nothing is cached, so each call queries the
    ''' database.
    ''' </summary>
    Public Shared Function GetPaymentRulesList() As IList(Of nsvw_RegrasPagamento)
        Dim _return As IList(Of nsvw_RegrasPagamento) = Nothing

        Using _netStore As New NetstoreObjectsDataContext
            _netStore.ObjectTrackingEnabled = False

            Try
                Dim _query = From a In _netStore.nsvw_RegrasPagamentos _
                             Select a
                If _query IsNot Nothing Then
                    _return = _query.ToList
                End If


            Catch ex As Exception
                ' As in GetNameIdList, the failure is wrapped without setting ErrorMessage.
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using
        Return _return
    End Function

End Class
