' Reads all customer profiles on a read-only context, using the query that
' QueriesUtility.GetAllCustomerProfiles builds, and returns them as a list. Any failure surfaces
' as an ApplicationException that wraps the cause.
Imports System.Web
Imports System.Collections
Imports System.Collections.Generic
Imports Valvadex.Netstore.Dal

Public Class CustomerProfiles
    Private Shared m_ErrorMessage As String

    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

    Public Shared Function GetItems() As IList(Of Tb_Clientes_Perfi)
        Using db As New NetstoreObjectsDataContext
            db.ObjectTrackingEnabled = False
            Try
                Dim _Itens As IQueryable(Of Tb_Clientes_Perfi) = _
                    QueriesUtility.GetAllCustomerProfiles(db)

                ' ToList runs the deferred query now, before the Using block disposes the context.
                Return _Itens.ToList
            Catch ex As Exception
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using
    End Function

End Class
