' Reads and edits the media rows of a product through LINQ to SQL, with each method using its own
' data context. Reads go to the nsmvw_ProdutosMedias view, while inserts, updates and deletes go
' to the Tb_Produtos_Medias table. Errors are stored in the shared ErrorMessage and reported as
' False or -1, except in GetListByProductID, which rethrows them wrapped. InsertItemsPhotoMatriz
' fills slots with mediaTypeID 1 to 6 using one file name, either replacing every slot or filling
' only the empty ones.
Imports Valvadex.Netstore.Dal
Imports Valvadex.Netstore.Common
Imports System.Data.Linq.SqlClient
Imports System.Collections.Generic
Imports System.Linq
Imports Valvadex.Netstore.VbLinqExtensions
Imports Valvadex.Netstore.ZombieCatcherModule

Public Class ProdutosImagens
    Private Shared m_ErrorMessage As String
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

#Region "Read"

    Public Shared Function GetListByProductID(ByVal _produtoID As Integer) As List(Of nsmvw_ProdutosMedia)
        Using dataContext As New NetstoreObjectsDataContext
            dataContext.ObjectTrackingEnabled = False

            Try
                Dim q = (From m In dataContext.nsmvw_ProdutosMedias _
                        Where m.produtoID = _produtoID _
                        Select m)

                If q IsNot Nothing Then
                    ' ToList runs the query while the context is still open. Returning the
                    ' deferred query instead would leave it to run against a disposed context.
                    Return q.ToList()
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                m_ErrorMessage = ex.Message
                ' The message is stored, and the original exception is kept as InnerException.
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using
    End Function

    Public Shared Function InsertItem(ByVal _mediaTypeID As Integer, ByVal _produtoMediaFileName As String, ByVal _produtoID As Integer) As Boolean
        Using dataContext As New NetstoreObjectsDataContext()
            Try
                Dim i As New Tb_Produtos_Media

                i.mediaTypeID = _mediaTypeID
                i.produtoID = _produtoID
                ' Only the type, product and file name come from the caller. The three account
                ' fields get empty strings.
                i.produtoMediaAccountID = String.Empty
                i.produtoMediaAccountKey = String.Empty
                i.produtoMediaAccountSite = String.Empty
                i.produtoMediaFileName = _produtoMediaFileName

                dataContext.Tb_Produtos_Medias.InsertOnSubmit(i)
                dataContext.SubmitChanges()
                Return True
            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Return False
            End Try
        End Using
    End Function

    Public Shared Function UpdateItem(ByVal _produtoMediaID As Integer, ByVal _mediaTypeID As Integer, ByVal _produtoMediaFileName As String, ByVal _produtoID As Integer) As Boolean
        Using dataContext As New NetstoreObjectsDataContext()
            Try
                ' Single throws when no row or more than one row has this ID, and the catch turns
                ' that into False. Tracking stays on here so that SubmitChanges sees the changed
                ' properties.
                Dim i = (From m In dataContext.Tb_Produtos_Medias _
                        Where m.produtoMediaID = _produtoMediaID _
                        Select m).Single()

                i.mediaTypeID = _mediaTypeID
                i.produtoID = _produtoID
                i.produtoMediaFileName = _produtoMediaFileName

                dataContext.SubmitChanges()
                Return True
            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Return False
            End Try
        End Using
    End Function

    Public Shared Function DeleteItem(ByVal _produtoMediaID As Integer) As Boolean
        Using dataContext As New NetstoreObjectsDataContext()
            Try

                ' First throws for an unknown ID, so deleting a missing row returns False.
                Dim item = (From m In dataContext.Tb_Produtos_Medias _
                            Where m.produtoMediaID = _produtoMediaID _
                            Select m).First()

                dataContext.Tb_Produtos_Medias.DeleteOnSubmit(item)
                dataContext.SubmitChanges()
                Return True
            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Return False
            End Try
        End Using
    End Function

    Public Shared Function PendingCheck(ByVal _produtoID As Integer) As Integer
        Using dataContext As New NetstoreObjectsDataContext
            dataContext.ObjectTrackingEnabled = False
            Try
                ' Counts all media rows of the product, whatever their type. Returning -1 on
                ' failure keeps an error apart from a product with no rows.
                Dim result As Integer = (From t In dataContext.Tb_Produtos_Medias _
                        Where t.produtoID = _produtoID _
                        Select t).Count()

                Return result
            Catch ex As Exception
                Dim tmpResult As Integer = -1
                m_ErrorMessage = ex.Message
                Return tmpResult
            End Try
        End Using
    End Function

    Public Shared Function InsertItemsPhotoMatriz(ByVal _produtoMediaFileName As String, ByVal _produtoID As Integer, ByVal _firstDelete As Boolean) As Boolean
        Using dataContext As New NetstoreObjectsDataContext()
            Try
                Dim i As Integer
                ' Replace mode expects every slot to already have a row. First throws at the
                ' first empty slot, and because all deletes and inserts run in one transaction,
                ' no slot is replaced in that case.
                If _firstDelete Then
                    ' The connection is opened and given a transaction so that all twelve
                    ' SubmitChanges calls in the loop commit or roll back together.
                    dataContext.Connection.Open()
                    Using tx = dataContext.Connection.BeginTransaction()
                    dataContext.Transaction = tx
                    For i = 1 To 6
                        ' First removes only one row per slot, so a slot holding two rows keeps
                        ' the other one alongside the new row.
                        dataContext.Tb_Produtos_Medias.DeleteOnSubmit((From m In dataContext.Tb_Produtos_Medias _
                            Where m.produtoID = _produtoID _
                            And m.mediaTypeID = i Select m).First())
                        dataContext.SubmitChanges()

                        Dim imag As New Tb_Produtos_Media

                        imag.mediaTypeID = i
                        imag.produtoID = _produtoID
                        imag.produtoMediaAccountID = String.Empty
                        imag.produtoMediaAccountKey = String.Empty
                        imag.produtoMediaAccountSite = String.Empty
                        imag.produtoMediaFileName = _produtoMediaFileName

                        dataContext.Tb_Produtos_Medias.InsertOnSubmit(imag)
                        dataContext.SubmitChanges()
                    Next
                    ' Without this call, disposing tx at End Using rolls back every change made in
                    ' the loop, which is what happens when an exception leaves the block.
                    tx.Commit()
                    End Using
                Else
                    ' Fill mode inserts a row only where a slot is empty. For example, if slots 1,
                    ' 2 and 5 exist, rows for 3, 4 and 6 are added.
                    For i = 1 To 6
                        Dim result As Integer = (From m In dataContext.Tb_Produtos_Medias _
                            Where m.produtoID = _produtoID _
                            And m.mediaTypeID = i Select m).Count()

                        If result = 0 Then
                            Dim imag As New Tb_Produtos_Media

                            imag.mediaTypeID = i
                            imag.produtoID = _produtoID
                            imag.produtoMediaAccountID = String.Empty
                            imag.produtoMediaAccountKey = String.Empty
                            imag.produtoMediaAccountSite = String.Empty
                            imag.produtoMediaFileName = _produtoMediaFileName

                            dataContext.Tb_Produtos_Medias.InsertOnSubmit(imag)
                        End If
                    Next
                    ' All pending inserts go in one SubmitChanges, which LINQ to SQL runs in its
                    ' own transaction. When no slot was empty, nothing is written and True is
                    ' still returned.
                    dataContext.SubmitChanges()
                End If

                Return True
            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Return False
            End Try
        End Using
    End Function
#End Region
End Class
