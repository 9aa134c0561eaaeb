' Reads all popup configuration rows from the data context on every call, without caching, and
' returns them as a list; a failure stores its message in the shared ErrorMessage field and is
' rethrown inside an ApplicationException.
Imports Valvadex.Netstore.Dal
Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Microsoft.Practices.EnterpriseLibrary.Common

Public Class PopupManager

    Private Shared m_ErrorMessage As String

#Region " Properties "

    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

#End Region

#Region " Class Methods "

    Public Shared Function GetList() As IList(Of Tb_Popup_Config)

        Dim oTbList As IList(Of Tb_Popup_Config) = Nothing

        Using db As New NetstoreObjectsDataContext
            db.ObjectTrackingEnabled = False
            Try

                Dim oQuery = From p In db.Tb_Popup_Configs
                If oQuery IsNot Nothing Then
                    ' ToList materializes the rows before the context is disposed at End Using, so
                    ' callers can use the returned list.
                    oTbList = oQuery.ToList

                    oQuery = Nothing
                End If
            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using

        Return oTbList

    End Function

#End Region

End Class
