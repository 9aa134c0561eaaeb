Imports System.Linq
Imports Valvadex.Netstore.Dal
Imports System.Data.Linq

''' <summary>
''' Propiedades y métodos para la manipulación de Produtos Meta Tags
''' </summary>
Public Class ProdutosMetaTags
    ''' <summary>
    ''' Shared by every call and never cleared on success, so it holds the last failure's
    ''' message.
    ''' </summary>
    Private Shared m_ErrorMessage As String

    ''' <summary>
    ''' Mensaje de error
    ''' </summary>
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

    ''' <summary>
    ''' Retorna el número de Meta Tags completos, -1 si falta algún Meta Tag en alguna traducción, -2 en caso de error
    ''' </summary>
    Public Shared Function PendingCheck(_produtoID As Integer) As Integer
        Dim returnInt As Integer
        Using db As New NetstoreObjectsDataContext
            Try
                ' Deferred query: Count and For Each each run it, both inside the Try, so a
                ' database error returns -2.
                Dim monMetas = From m In db.Tb_Produtos_Meta_Tags _
                               Where m.produtoID = _produtoID _
                               Select New With {m.produtoMetaTitle, m.produtoMetaDescr, m.produtoMetaKeywords}
                If monMetas.Count > 0 Then
                    For Each _meta In monMetas
                        If String.IsNullOrEmpty(_meta.produtoMetaTitle) Or String.IsNullOrEmpty(_meta.produtoMetaDescr) Or String.IsNullOrEmpty(_meta.produtoMetaKeywords) Then
                            ' Any incomplete version overrides versions already counted, e.g.
                            ' two complete then one missing gives -1.
                            returnInt = -1
                            Exit For
                        Else
                            returnInt += 1
                        End If
                    Next
                Else
                    ' A product with no meta rows returns 0.
                    returnInt = 0
                End If
            Catch ex As Exception
                returnInt = -2
                m_ErrorMessage = ex.Message
            End Try
        End Using
        PendingCheck = returnInt
    End Function
End Class
