' Records the Bradesco payment gateway's results against an order's payment row, reads back order
' details for the gateway flow, and updates an order's receipt through a stored procedure. The
' three SpsSalvaRetorno methods share one sequence. Each resolves the order id from either a
' 22-character temporary code or a numeric id, loads the order's payment row, overwrites the
' gateway fields, submits, and returns 0 on success or -1 on failure. SpsRecuperaDadosPedido uses
' the same id resolution but fills per-thread shared fields instead of returning data. Callers
' must read those fields on the same thread right after a 0 result. Errors in these four methods
' are reported to ELMAH and not rethrown.
Imports Valvadex.Netstore.Dal
Imports Elmah
Imports System.Linq
Imports Valvadex.Netstore.Common
Imports Valvadex.VbLinqExtensions

''' <summary>
''' Every member is Shared, so the class holds no instance state; its only state is the
''' thread-static fields below.
''' </summary>
Public Class Bradesco


#Region " Propriedades Compartilhadas (Static) "

    ''' <summary>
    ''' These fields are kept separately for each thread. Each call of
    ''' SpsRecuperaDadosPedido overwrites them, and a failed call can leave earlier values in
    ''' place, so read them only right after a call that returned 0.
    ''' </summary>
    <ThreadStatic()> Private Shared m_SpsRecoverPedidoCodigo As String
    <ThreadStatic()> Private Shared m_SpsRecoverPedidoReciboCliente As Boolean
    <ThreadStatic()> Private Shared m_SpsRecoverPedidoClienteID As Integer
    <ThreadStatic()> Private Shared m_SpsRecoverPedidoPagtoFinalizado As Boolean
    ''' <summary>
    ''' This field is assigned before the view lookup, so after a failed call it can hold the id
    ''' that was not found rather than an earlier value.
    ''' </summary>
    <ThreadStatic()> Private Shared m_PedidoId As Int64

    Public Shared ReadOnly Property SpsRecoverPedidoCodigo() As String
        Get
            Return m_SpsRecoverPedidoCodigo
        End Get
    End Property

    Public Shared ReadOnly Property SpsRecoverPedidoReciboCliente() As Boolean
        Get
            Return m_SpsRecoverPedidoReciboCliente
        End Get
    End Property

    Public Shared ReadOnly Property SpsRecoverPedidoClienteID() As Integer
        Get
            Return m_SpsRecoverPedidoClienteID
        End Get
    End Property

    Public Shared ReadOnly Property SpsRecoverPedidoPagtoFinalizado() As Boolean
        Get
            Return m_SpsRecoverPedidoPagtoFinalizado
        End Get
    End Property

    Public Shared ReadOnly Property PedidoId() As Int64
        Get
            Return m_PedidoId
        End Get
    End Property

#End Region

#Region " Métodos públicos "

    ''' <summary>
    ''' Saves a card payment return. Any exception inside the Try, including a null numOrder
    ''' reaching .Length, is logged and turned into the -1 result, so callers only ever see 0 or -1.
    ''' </summary>
    Public Shared Function SpsSalvaRetornoCartoes(ByVal numOrder As String, ByVal spsMerchantId As String, ByVal spsCod As String, ByVal spsCcType As String, _
                                                  ByVal spsCcName As String, ByVal spsCcEmail As String, ByVal spsNumeroParcelas As Int32, ByVal spsValorParcela As Decimal, _
                                                  ByVal spsValorTotal As Decimal, ByVal spsPrazo As Int32, ByVal spsAssinatura As String, ByVal spsTipoPagto As Int32) As Int32


        Dim _numOrder As String = numOrder
        Dim RetVal As Int32 = -1
        Dim metodoPagto As String = String.Empty
        ' Only these nine gateway codes get a readable label; any other spsCcType leaves
        ' metodoPagto as String.Empty, and that is what gets stored.
        Select Case spsCcType
            Case "BradescoVisa"
                metodoPagto = "Bradesco Visa"
            Case "BradescoPoupCard"
                metodoPagto = "Bradesco Poup Card"
            Case "BradescoMasterCard"
                metodoPagto = "Bradesco MasterCard"
            Case "BradescoDebito"
                metodoPagto = "Bradesco Debito"
            Case "102BradescoPoupCardCertless"
                metodoPagto = "Bradesco PoupCard Certless (Pagto Fácil)"
            Case "101BradescoDebitoCertless"
                metodoPagto = "Bradesco Debito Certless (Pagto Fácil)"
            Case "007CartaoPresenteCertless"
                metodoPagto = "Cartão Presente Certless (Pagto Fácil)"
            Case "006BradescoMasterCardCertless"
                metodoPagto = "Bradesco MasterCard Certless (Pagto Fácil)"
            Case "005BradescoVisaCertless"
                metodoPagto = "Bradesco Visa Certless (Pagto Fácil)"

        End Select

        Using dc As New netstoreObjectsDataContext
            Try

                Dim pedidoID As Long

                ' A 22-character value is matched against pedidoCodigoTemp, and FirstOrDefault
                ' yields 0 when nothing matches. Any other length is converted implicitly to Long:
                ' "1234" becomes 1234, while a non-numeric string raises a cast exception that the
                ' Catch logs.
                If _numOrder.Length = 22 Then 'se length=22 então foi passado o CodigoTemp do pedido
                    pedidoID = (From o In dc.Tb_Pedidos _
                                Where o.pedidoCodigoTemp = _numOrder _
                                Select pid = o.pedidoID).FirstOrDefault
                Else 'se foi passado o pedidoID no campo orderNumber
                    pedidoID = _numOrder
                End If

                ' A zero id, whether from a missed lookup or from "0", and any negative id both
                ' end in the "Pedido não localizado" exception.
                If pedidoID > 0 Then
                    'Object to update
                    Dim query As Tb_Pedidos_Pagamento
                    ' Only one payment row is loaded and changed per call, even if the order has
                    ' several.
                    query = (From p In dc.Tb_Pedidos_Pagamentos _
                             Where (p.pedidoID = pedidoID)).FirstOrDefault()


                    If Not query Is Nothing Then
                        ' Updating the record in memory
                        query.pedidoPagtoSPSmerchantid = spsMerchantId
                        query.pedidoPagtoSPScod = spsCod
                        query.pedidoPagtoSPScctype = spsCcType
                        query.pedidoPagtoSPSccname = spsCcName
                        query.pedidoPagtoSPSccemail = spsCcEmail
                        query.pedidoPagtoSPSnumparc = spsNumeroParcelas
                        query.pedidoPagtoSPSvalparc = spsValorParcela
                        query.pedidoPagtoSPSvaltotal = spsValorTotal
                        query.pedidoPagtoSPSprazo = spsPrazo
                        query.pedidoPagtoSPSassinatura = spsAssinatura
                        query.pedidoPagtoSPStipopagto = spsTipoPagto
                        query.pedidoPagtoSPSmetodoPagto = metodoPagto
                        ' The purchase date is the server's local time at save, not a time sent by
                        ' the gateway.
                        query.pedidoPagtoSPSdatacompra = DateTime.Now
                        ' All field changes are written in a single SubmitChanges; RetVal becomes
                        ' 0 only once it returns without throwing.
                        dc.SubmitChanges()
                        RetVal = 0
                    Else
                        Throw New ApplicationException(String.Format("Pagamento não localizado. (Tb_Pedidos_Pagamentos Where p.pedidoID = {0})", pedidoID))
                    End If


                Else
                    Throw New ApplicationException(String.Format("Pedido não localizado. orderNumber={0})", _numOrder))
                End If

            Catch ex As Exception
                ' The exception is reported through ELMAH's signal for the current context and
                ' then swallowed, which leaves RetVal at -1.
                ErrorSignal.FromCurrentContext.Raise(ex)
            End Try

        End Using

        Return RetVal

    End Function

    ''' <summary>
    ''' Saves a financing return. It uses the same order resolution and error handling as the card
    ''' method but writes only protocol, boleto, total and signature, leaving the card-specific
    ''' columns as they were.
    ''' </summary>
    Public Shared Function SpsSalvaRetornoFinanciamento(ByVal numOrder As String, ByVal spsMerchantId As String, ByVal spsProtocoloFinanciamento As String, ByVal spsProtocoloBoleto As String, _
                                                  ByVal spsValorTotal As Decimal, ByVal spsAssinatura As String) As Int32


        Dim _numOrder As String = numOrder
        Dim RetVal As Int32 = -1

        Using dc As New netstoreObjectsDataContext
            Try

                Dim pedidoID As Long

                If _numOrder.Length = 22 Then 'se length=22 então foi passado o CodigoTemp do pedido
                    pedidoID = (From o In dc.Tb_Pedidos _
                                Where o.pedidoCodigoTemp = _numOrder _
                                Select pid = o.pedidoID).FirstOrDefault
                Else 'se foi passado o pedidoID no campo orderNumber
                    pedidoID = _numOrder
                End If

                If pedidoID > 0 Then
                    'Object to update
                    Dim query As Tb_Pedidos_Pagamento
                    query = (From p In dc.Tb_Pedidos_Pagamentos _
                             Where (p.pedidoID = pedidoID)).FirstOrDefault()


                    If Not query Is Nothing Then
                        ' Updating the record in memory
                        query.pedidoPagtoSPSmerchantid = spsMerchantId
                        query.pedidoPagtoSPSprotocoloFin = spsProtocoloFinanciamento
                        query.pedidoPagtoSPSboletoFin = spsProtocoloBoleto
                        ' The type and method columns both get the fixed label "Financiamento
                        ' Bradesco", because the gateway sends no card type for financing.
                        query.pedidoPagtoSPScctype = "Financiamento Bradesco"
                        query.pedidoPagtoSPSvaltotal = spsValorTotal
                        query.pedidoPagtoSPSassinatura = spsAssinatura
                        query.pedidoPagtoSPSmetodoPagto = "Financiamento Bradesco"
                        query.pedidoPagtoSPSdatacompra = DateTime.Now
                        dc.SubmitChanges()
                        RetVal = 0
                    Else
                        Throw New ApplicationException(String.Format("Pagamento não localizado. (Tb_Pedidos_Pagamentos Where p.pedidoID = {0})", pedidoID))
                    End If


                Else
                    Throw New ApplicationException(String.Format("Pedido não localizado. orderNumber={0})", _numOrder))
                End If

            Catch ex As Exception
                ErrorSignal.FromCurrentContext.Raise(ex)
            End Try

        End Using

        Return RetVal

    End Function

    ''' <summary>
    ''' Saves a bank-transfer return with the same lookup and error flow as the card method. There
    ''' is no label mapping here: spsCcType is stored as given.
    ''' </summary>
    Public Shared Function SpsSalvaRetornoTransferencia(ByVal numOrder As String, ByVal spsMerchantId As String, ByVal spsCod As String, ByVal spsCcType As String, ByVal spsNumeroParcelas As Int32, ByVal spsValorParcela As Decimal, _
                                                   ByVal spsValorTotal As Decimal, ByVal spsAssinatura As String, ByVal spsProtocolo As String) As Int32


        Dim _numOrder As String = numOrder
        Dim RetVal As Int32 = -1

        Using dc As New netstoreObjectsDataContext
            Try

                Dim pedidoID As Long

                If _numOrder.Length = 22 Then 'se length=22 então foi passado o CodigoTemp do pedido
                    pedidoID = (From o In dc.Tb_Pedidos _
                                Where o.pedidoCodigoTemp = _numOrder _
                                Select pid = o.pedidoID).FirstOrDefault
                Else 'se foi passado o pedidoID no campo orderNumber
                    pedidoID = _numOrder
                End If

                If pedidoID > 0 Then
                    'Object to update
                    Dim query As Tb_Pedidos_Pagamento
                    query = (From p In dc.Tb_Pedidos_Pagamentos _
                             Where (p.pedidoID = pedidoID)).FirstOrDefault()


                    If Not query Is Nothing Then
                        ' Updating the record in memory
                        query.pedidoPagtoSPSmerchantid = spsMerchantId
                        query.pedidoPagtoSPScod = spsCod
                        query.pedidoPagtoSPScctype = spsCcType
                        query.pedidoPagtoSPSnumparc = spsNumeroParcelas
                        query.pedidoPagtoSPSvalparc = spsValorParcela
                        query.pedidoPagtoSPSvaltotal = spsValorTotal
                        query.pedidoPagtoSPSassinatura = spsAssinatura
                        ' The raw spsCcType doubles as the payment method text, unlike the card
                        ' method's mapped label.
                        query.pedidoPagtoSPSmetodoPagto = spsCcType
                        ' The transfer protocol shares the pedidoPagtoSPSprotocoloFin column with
                        ' the financing protocol.
                        query.pedidoPagtoSPSprotocoloFin = spsProtocolo
                        query.pedidoPagtoSPSdatacompra = DateTime.Now
                        dc.SubmitChanges()
                        RetVal = 0
                    Else
                        Throw New ApplicationException(String.Format("Pagamento não localizado. (Tb_Pedidos_Pagamentos Where p.pedidoID = {0})", pedidoID))
                    End If


                Else
                    Throw New ApplicationException(String.Format("Pedido não localizado. orderNumber={0})", _numOrder))
                End If

            Catch ex As Exception
                ErrorSignal.FromCurrentContext.Raise(ex)
            End Try

        End Using

        Return RetVal

    End Function

    ''' <summary>
    ''' Looks up an order and publishes its client id, code, payment-finished flag and receipt flag
    ''' through the thread-static properties. It returns 0 when they were filled and -1 otherwise.
    ''' </summary>
    Public Shared Function SpsRecuperaDadosPedido(ByVal numOrder As String) As Integer
        Dim _numOrder As String = numOrder

        ' This check sits outside the Try, so a null or empty value throws ArgumentException to
        ' the caller instead of producing -1.
        If String.IsNullOrEmpty(_numOrder) Then
            Throw New ArgumentException("_numOrder está em branco ou é nulo.")
        End If

        ' Valor Padrão de Retorno: 0 é sucesso. 
        Dim retVal As Integer = 0

        Using dc As New netstoreObjectsDataContext

            'Linq far better performance with Objecttracking turned off.
            dc.ObjectTrackingEnabled = False

            Try

                If _numOrder.Length = 22 Then 'se length=22 então foi passado o CodigoTemp do pedido
                    m_PedidoId = (From o In dc.Tb_Pedidos _
                               Where o.pedidoCodigoTemp = _numOrder _
                               Select o.pedidoID).FirstOrDefault

                    ' Only the temporary-code path checks for 0 here. A numeric id that doesn't
                    ' exist is caught instead by the null check on the view result below.
                    If m_PedidoId = 0 Then
                        Throw New ApplicationException(String.Format("Pedido não localizado. (Tb_Pedidos pedidoCodigoTemp={0})", _numOrder))
                    End If

                Else 'se foi passado o pedidoID no campo orderNumber
                    m_PedidoId = _numOrder
                End If

                ' The order's fields are read from the nsvw_Pedidos view, not from Tb_Pedidos.
                Dim m_Pedido As nsvw_Pedido = (From o In dc.nsvw_Pedidos _
                                           Where o.pedidoID = m_PedidoId _
                                           Select o).FirstOrDefault

                If Not m_Pedido Is Nothing Then
                    m_SpsRecoverPedidoClienteID = m_Pedido.clienteID
                    ' pedidoCodigo is turned into a string for the String property.
                    m_SpsRecoverPedidoCodigo = m_Pedido.pedidoCodigo.ToString
                    m_SpsRecoverPedidoPagtoFinalizado = m_Pedido.pedidoPagtoFinalizado
                    m_SpsRecoverPedidoReciboCliente = m_Pedido.pedidoReciboCliente
                    retVal = 0
                Else
                    Throw New ApplicationException(String.Format("Pedido não localizado. (nsvw_Pedidos  numOrder={0})", _numOrder))
                End If


            Catch ex As Exception
                ' On any failure the result is -1. The thread-static fields set by this call, or
                ' left from an earlier one, stay in place.
                retVal = -1
                ErrorSignal.FromCurrentContext.Raise(ex)
            End Try

        End Using

        Return retVal
    End Function


    ''' <summary>
    ''' Records receipt details through the nsp_ReciboPedido stored procedure and returns that
    ''' procedure's result.
    ''' </summary>
    Public Shared Function AtualizaRecibo(ByVal _pedidoId As Int64, ByVal _clienteId As Int32, _
                                          ByVal _reciboCliente As Boolean, ByVal _detalheDescricao As String) As Integer

        Dim retVal As Integer = -1

        Using dc As New netstoreObjectsDataContext
            ' The arguments go in the procedure's order, with the description before the receipt
            ' flag, which differs from this method's parameter order. There is no Try here, so
            ' database errors reach the caller rather than ELMAH.
            retVal = dc.nsp_ReciboPedido(_pedidoId, _clienteId, _detalheDescricao, _reciboCliente)
        End Using

        Return retVal

    End Function


#End Region

End Class
