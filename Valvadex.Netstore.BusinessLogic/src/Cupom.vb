' Wraps three stored-procedure calls for order coupons: two compute a coupon result for an order
' (one also passes a trimmed zip code), and one writes freight and coupon values back to the
' order. Each method opens its own data context, disposed by Using, and catches any exception. The
' exception's message goes into the shared error message, which is cleared early in each call.
' Read ErrorMessage right after a call returns Nothing or a negative code, since the next call on
' any thread replaces it.
Imports Valvadex.Netstore.Dal
Imports Valvadex.Netstore.Common

Public Class Cupom

#Region " Members "

    ''' <summary>
    ''' Shared by every caller; holds the message of the most recent caught exception.
    ''' </summary>
    Private Shared m_ErrorMessage As String

#End Region

#Region " Properties "

    ''' <summary>
    ''' Retrieves the last error message.
    ''' </summary>
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

#End Region



    ''' <summary>
    ''' Verifica se há Cupom e valida.
    ''' </summary>
    ''' <returns>Retorna Null caso haja erro ou retorna o resultado da UDF</returns>
    Public Shared Function Calculate(ByVal m_cupomCodigo As String, _
                                     ByVal m_pedidoID As Int64) _
                             As nsp_Cupom_CalcResult

        ' This return comes before the message is cleared, so ErrorMessage still shows the
        ' previous call's text.
        If m_pedidoID <= 0 Then Return Nothing

        m_ErrorMessage = String.Empty
        Dim result As nsp_Cupom_CalcResult = Nothing
        Dim dao As New NetstoreObjectsDataContext()

        Using dao

            Try
                ' FirstOrDefault yields Nothing when the procedure returns no rows, leaving
                ' ErrorMessage empty, which tells "no result" apart from a failure.
                result = dao.nsp_Cupom_Calc(m_cupomCodigo, m_pedidoID).FirstOrDefault

            Catch ex As Exception
                m_ErrorMessage = ex.Message
                result = Nothing
            End Try

            Return result

        End Using

    End Function

    ''' <summary>
    ''' Verifica se há Cupom e valida. Os produtos são inseridos na tabela #Basket durante a execução da UDF nsp_Cupom_Calc_Basket
    ''' </summary>
    Public Shared Function CalculateWithCep(ByVal m_cupomCodigo As String, _
                                            ByVal m_pedidoID As Int64, _
                                            ByVal m_zipCode As String) _
                             As nsp_Cupom_Calc_BasketResult

        If m_pedidoID <= 0 Then Return Nothing
        ' Rejects null, empty or whitespace-only zip codes; the value is trimmed again when passed
        ' below.
        If m_zipCode Is Nothing OrElse String.IsNullOrEmpty(m_zipCode.Trim) Then Return Nothing

        m_ErrorMessage = String.Empty
        Dim result As nsp_Cupom_Calc_BasketResult = Nothing
        Dim dao As New NetstoreObjectsDataContext()

        Using dao

            Try
                result = dao.nsp_Cupom_Calc_Basket(m_cupomCodigo, m_pedidoID, m_zipCode.Trim()).FirstOrDefault

            Catch ex As Exception
                m_ErrorMessage = ex.Message
                result = Nothing
            End Try

            Return result

        End Using

    End Function


    Public Shared Function UpdateOrder(ByVal m_pedidoID As Int64, _
                                       ByVal m_valorFrete As Decimal, _
                                       ByVal m_descontoFrete As Decimal, _
                                       ByVal m_codigoCupom As String, _
                                       ByVal m_cupomValor As Decimal) _
                               As Integer

        m_ErrorMessage = String.Empty
        ' Return codes: -2 bad order ID, -3 missing coupon code, -4 non-positive coupon value, -5
        ' exception, otherwise the procedure call's own result.
        If m_pedidoID <= 0 Then Return -2
        If String.IsNullOrEmpty(m_codigoCupom) Then Return -3
        If m_cupomValor <= 0 Then Return -4
        ' Negative freight values are clamped rather than rejected, so -3.50 is sent as 0.
        If m_valorFrete < 0 Then m_valorFrete = 0
        If m_descontoFrete < 0 Then m_descontoFrete = 0

        Dim retValue As Integer = -1 ' igual a erro
        Dim dao As New NetstoreObjectsDataContext

        Using dao

            Try
                retValue = dao.nsp_PedidoUpdateCupom(m_pedidoID, m_valorFrete, m_descontoFrete, m_codigoCupom, m_cupomValor)

            Catch ex As Exception
                retValue = -5
                m_ErrorMessage = ex.Message

                ' Besides storing the message, the exception is reported through ELMAH for the
                ' current HTTP context.
                Elmah.ErrorSignal _
                     .FromCurrentContext() _
                     .Raise(ex)
            End Try

            Return retValue

        End Using

    End Function

End Class
