' Serves the survey view rows from a shared Enterprise Library cache and records votes on survey
' answers. GetRandomSurveyFromCache returns the list cached under one fixed key. On a miss or a
' forced clear, it reloads every row of nsvw_Enquetes and caches it again with a twenty-minute
' sliding expiry. SaveVote writes straight to the database and never touches that cache entry.
Imports System.Data
Imports System.Web
Imports System.Collections
Imports System.Collections.Generic
Imports Valvadex.Netstore.VbLinqExtensions
Imports Valvadex.Netstore.Dal
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Microsoft.Practices.EnterpriseLibrary.Caching.Expirations

Public Class EnqueteManager

#Region "Variables"
    Private Shared m_ErrorMessage As String
#Region "Constants"

#End Region
#End Region

#Region "Properties"

    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Passing True removes the cached entry and leaves o as Nothing, so the list is reloaded from
    ''' the database and re-added.
    ''' </summary>
    Public Shared Function GetRandomSurveyFromCache( _
      ByVal _clearCache As Boolean) As IList(Of nsvw_Enquete)
        ' reiniciando o erro
        m_ErrorMessage = String.Empty

        Dim cacheManager As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        Dim myData As System.Collections.Generic.List(Of nsvw_Enquete) = Nothing
        Dim cacheKey As String = "EnqueteLojaVirtual"


        Dim o As Object = Nothing
        If _clearCache Then
            cacheManager.Remove(cacheKey)
        Else
            o = cacheManager.GetData(cacheKey)
        End If

        ' Only an object whose exact runtime type is List(Of nsvw_Enquete) counts as a hit.
        ' Anything else falls through to a reload that overwrites the key.
        If Not o Is Nothing AndAlso o.GetType Is GetType(Collections.Generic.List(Of nsvw_Enquete)) Then
            myData = CType(cacheManager.GetData(cacheKey), Collections.Generic.List(Of nsvw_Enquete))
        End If

        If myData Is Nothing Then
            Using db As New NetstoreObjectsDataContext
                db.ObjectTrackingEnabled = False
                Dim _Itens = From e In db.nsvw_Enquetes
                If Not _Itens Is Nothing Then
                    myData = _Itens.ToList
                    ' With sliding expiry, each access within 20 minutes of the last one keeps the
                    ' entry alive.
                    cacheManager.Add(cacheKey, myData, CacheItemPriority.Normal, _
                                        Nothing, New SlidingTime(TimeSpan.FromMinutes(20)))
                    _Itens = Nothing
                End If
            End Using
        End If

        Return myData

    End Function

    ''' <summary>
    ''' Adds one vote to the answer with the given ID, using a tracked context because SubmitChanges
    ''' needs change tracking. Returns True only after a save. An unknown ID or an exception lets
    ''' the function end with False, the Boolean default, and an exception's message goes to
    ''' ErrorMessage.
    ''' </summary>
    Public Shared Function SaveVote(ByVal m_enqueteRespostaID As Integer) As Boolean
        Using db As New NetstoreObjectsDataContext
            Try
                Dim _enqueteResposta = ( _
                            From e In db.Tb_Enquete_Respostas _
                            Where e.enqueteRespostaID = m_enqueteRespostaID _
                            Select e).FirstOrDefault


                ' atualizando os votos
                If Not _enqueteResposta Is Nothing Then
                    _enqueteResposta.enqueteRespostaVotos = _enqueteResposta.enqueteRespostaVotos + 1

                    db.SubmitChanges()
                    Return True
                End If

            Catch ex As Exception
                m_ErrorMessage = ex.Message
            End Try

        End Using
    End Function
#End Region

End Class
