' Reads, inserts, updates, deletes and counts product information rows in Tb_Produtos_Informacoes,
' selected by product ID or by info ID. Each method opens its own data context and disposes it on
' exit, so no entities or connections outlive a call. The write methods and the count report
' failure through their return value and leave the exception text in the shared ErrorMessage,
' while the list read throws instead. ErrorMessage is a single shared field, so any later failure
' from any caller overwrites it.
Imports Valvadex.Netstore.Dal
Imports System.Web
Imports System.Collections.Generic

Public Class ProdutosInformacoes

    ''' <summary>
    ''' Set only on failure and never cleared on success, so a caller should read it right after a
    ''' False or -1 result.
    ''' </summary>
    Private Shared m_ErrorMessage As String
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

#Region "[Get]"
    Public Shared Function GetListByProductID(ByVal produtosID As Integer) As List(Of Tb_Produtos_Informacoe)
        Using context As New NetstoreObjectsDataContext
            ' Tracking is off because the rows are only read, so the returned entities cannot be
            ' submitted back through this context.
            context.ObjectTrackingEnabled = False
            Dim query = From a In context.Tb_Produtos_Informacoes _
            Where a.produtoID = produtosID _
            Select a
            Try
                If Not query Is Nothing Then
                    ' The query runs here, inside the Try, so database errors get wrapped; a
                    ' product with no rows yields an empty list.
                    Return query.ToList
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                'defalt error messange
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using
    End Function
#End Region


#Region "Create/Delete/Update"
    Public Shared Function InsertItem(ByVal _produtoID As Integer, _
                                       ByVal _produtoInfoTabId As Integer, _
                                        ByVal _produtoInfoContent As String) As Boolean

        Using context As New NetstoreObjectsDataContext
            Dim item As Tb_Produtos_Informacoe

            Try
                item = New Tb_Produtos_Informacoe
                With item
                    .produtoID = _produtoID
                    .produtoInfoContent = _produtoInfoContent
                    .produtoInfoTabID = _produtoInfoTabId
                End With

                context.Tb_Produtos_Informacoes.InsertOnSubmit(item)
                context.SubmitChanges()

                Return True
            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Return False
            End Try

        End Using
    End Function


    Public Shared Function UpdateItem(ByVal _produtoInfoID As Integer, _
                                      ByVal _produtoID As Integer, _
                                       ByVal _produtoInfoTabId As Integer, _
                                        ByVal _produtoInfoContent As String) As Boolean
        Using context As New NetstoreObjectsDataContext
            Dim item As Tb_Produtos_Informacoe

            Try

                ' Single throws when no row or more than one row has this ID, which lands in the
                ' Catch and returns False.
                item = (From a In context.Tb_Produtos_Informacoes _
                Where a.produtoInfoID = _produtoInfoID _
                Select a).Single()
                With item

                    .produtoID = _produtoID
                    .produtoInfoContent = _produtoInfoContent
                    .produtoInfoTabID = _produtoInfoTabId
                End With

                ' Tracking is left on in this context so the changed properties are detected and
                ' written here.
                context.SubmitChanges()
                Return True
            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Return False
            End Try

        End Using
    End Function


    Public Shared Function DeleteItem(ByVal _produtoInfoID As Integer) As Boolean

        Using context As New NetstoreObjectsDataContext
            Dim Query = From a In context.Tb_Produtos_Informacoes _
            Where a.produtoInfoID = _produtoInfoID _
            Select a

            Try
                ' If no row matches, nothing is deleted and the method still returns True.
                context.Tb_Produtos_Informacoes.DeleteAllOnSubmit(Query)
                context.SubmitChanges()
                Return True
            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Return False
            End Try

        End Using


    End Function

#End Region


#Region "Helper Functions"

    Public Shared Function PendingCheck(ByVal _produtoID As Integer) As Integer
        Using context As New NetstoreObjectsDataContext
            context.ObjectTrackingEnabled = False
            Dim Total As Integer
            Try

                Total = (From a In context.Tb_Produtos_Informacoes _
                Where a.produtoID = _produtoID _
                Select a).Count

            Catch ex As Exception
                ' -1 marks a failure, which keeps it apart from a valid count of 0 for a product
                ' with no info rows.
                Total = -1

                m_ErrorMessage = ex.Message
            End Try

            Return Total
        End Using
    End Function

#End Region


End Class
