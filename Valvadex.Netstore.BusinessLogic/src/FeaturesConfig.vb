' Returns the whole feature configuration table as a list from a read-only context. Before
' rethrowing any failure wrapped in an ApplicationException, it records the failure's message in
' ErrorMessage.
Imports System.Web
Imports System.Collections
Imports System.Collections.Generic
Imports Valvadex.Netstore.Dal

Public Class FeaturesConfig
    Private Shared m_ErrorMessage As String = String.Empty

    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

    Public Shared Function GetFeaturesItemsConfigList() As IList(Of Tb_Config_Feature)
        Using db As New NetstoreObjectsDataContext
            db.ObjectTrackingEnabled = False

            Try
                Dim _features = From c In db.Tb_Config_Features
                If Not _features Is Nothing Then
                    Return _features.ToList
                Else
                    m_ErrorMessage = "Nenhum registro localizado."
                    Return Nothing
                End If

            Catch ex As Exception
                ' The message is stored even though the exception is rethrown, so a later read of
                ' ErrorMessage shows the last failure. Nothing here clears it after a success.
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try

        End Using
    End Function

End Class
