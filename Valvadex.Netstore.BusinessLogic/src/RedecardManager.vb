' Records and reads Redecard card-payment results for an order through LINQ to SQL data contexts,
' one context per call. Two update methods write gateway return fields onto the order's payment
' row. SelectRetornoRedecard copies order and payment fields from a view into fields exposed by
' the read-only properties. A caller must therefore call it and then read ValorRetorno and the
' other properties on the same thread, before another select on that thread replaces them.
' UpdateReciboRedecard delegates to a stored procedure, and UpdateRedecardNegado resets payment
' and item finalization flags. Each method reports its outcome through its own result (-1, 0 or
' False), and two of them also set ErrorMessage.
#Region " Imports "
Imports System
Imports Valvadex.Netstore.Dal
Imports System.Linq
Imports Valvadex.Netstore.Common
Imports Elmah
Imports Valvadex.Netstore.VbLinqExtensions
#End Region

''' <summary>
''' All members are Shared. The Retorno fields are kept per thread; ErrorMessage holds the result of
''' the last call made by any caller in the process, not per request.
''' </summary>
Public NotInheritable Class RedecardManager
#Region " Properties & Attributes "

    ''' <summary>
    ''' Only UpdateRetornoRedecard and UpdateRedecardCodigoRetorno assign this, so after any other
    ''' method it still holds whatever message the last of those two left.
    ''' </summary>
    Private Shared m_ErrorMessage As String = String.Empty
    <ThreadStatic()> Private Shared m_Ret_RC_TOTAL As String = String.Empty
    <ThreadStatic()> Private Shared m_Ret_RC_DISTRIBUIDOR As String = String.Empty
    <ThreadStatic()> Private Shared m_Ret_RC_PARCELAS As String = String.Empty
    <ThreadStatic()> Private Shared m_Ret_RC_TRANSORIG As String = String.Empty
    <ThreadStatic()> Private Shared m_Ret_RC_DATA_TRAN As String = String.Empty
    <ThreadStatic()> Private Shared m_Ret_RC_PedidoCodigo As String = String.Empty
    ''' <summary>
    ''' Set by SelectRetornoRedecard alone: 0 when the order row was found, -1 when it was not; the
    ''' other methods return their status directly instead.
    ''' </summary>
    <ThreadStatic()> Private Shared m_valorRetorno As Integer
    <ThreadStatic()> Private Shared m_Ret_RC_ReciboCliente As Boolean
    <ThreadStatic()> Private Shared m_Ret_RC_ClienteID As Integer
    <ThreadStatic()> Private Shared m_Ret_RC_PedidoFinalizado As Boolean
    <ThreadStatic()> Private Shared m_Ret_PagtoID As Integer

    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property
    Public Shared ReadOnly Property RetornoRedecardPedidoCodigo() As String
        Get
            Return m_Ret_RC_PedidoCodigo
        End Get
    End Property
    Public Shared ReadOnly Property RetornoRedecardPedidoFinalizado() As Boolean
        Get
            Return m_Ret_RC_PedidoFinalizado
        End Get
    End Property
    Public Shared ReadOnly Property RetornoRedecardClienteId() As Integer
        Get
            Return m_Ret_RC_ClienteID
        End Get
    End Property
    Public Shared ReadOnly Property RetornoRedecardDataTran() As String
        Get
            Return m_Ret_RC_DATA_TRAN
        End Get
    End Property
    Public Shared ReadOnly Property RetornoRedecardTransOrig() As String
        Get
            Return m_Ret_RC_TRANSORIG
        End Get
    End Property
    Public Shared ReadOnly Property RetornoRedecardParcelas() As String
        Get
            Return m_Ret_RC_PARCELAS
        End Get
    End Property
    Public Shared ReadOnly Property RetornoRedecardDistribuidor() As String
        Get
            Return m_Ret_RC_DISTRIBUIDOR
        End Get
    End Property
    Public Shared ReadOnly Property RetornoRedecardTotal() As String
        Get
            Return m_Ret_RC_TOTAL
        End Get
    End Property
    Public Shared ReadOnly Property RetornoRedecardReciboCliente() As Boolean
        Get
            Return m_Ret_RC_ReciboCliente
        End Get
    End Property
    Public Shared ReadOnly Property ValorRetorno() As Integer
        Get
            Return m_valorRetorno
        End Get
    End Property
    Public Shared ReadOnly Property PagtoID() As Integer
        Get
            Return m_Ret_PagtoID
        End Get
    End Property

#End Region

#Region " Constructors "

    ''' <summary>
    ''' Private so the class cannot be instantiated; every member is reached through the type.
    ''' </summary>
    Private Sub New()
    End Sub

#End Region

#Region " Methods "

    ''' <summary>
    ''' Loads the order's payment row, copies every gateway argument onto it and submits. It returns
    ''' True and clears ErrorMessage on success, or returns False and sets ErrorMessage when the row
    ''' is missing. Exceptions from the query or SubmitChanges propagate to the caller.
    ''' </summary>
    Public Shared Function UpdateRetornoRedecard(ByVal orderId As Int64, ByVal numeroAutorizacao As String, ByVal numCv As String, ByVal numAutent As String, _
                    ByVal numDoc2 As String, ByVal msgRet As String, ByVal dataTrans As String, ByVal numeroCartao As String, ByVal numSqn As String, ByVal origemBin As String, _
                    ByVal dataExp As String, ByVal respAvs As String, ByVal msgAvs As String) As Boolean
        Dim retorno As Boolean = False

        Using dc As New NetstoreObjectsDataContext
            ' FirstOrDefault means that if several payment rows share this pedidoID, only the
            ' first one returned is updated.
            Dim qPgto As Tb_Pedidos_Pagamento = (From o In dc.Tb_Pedidos_Pagamentos _
                    Where o.pedidoID = orderId _
                    Select o).FirstOrDefault

            If Not qPgto Is Nothing Then
                With qPgto
                    .pedidoPagtoRC_NUMAUTOR = numeroAutorizacao
                    .pedidoPagtoRC_NUMCV = numCv
                    .pedidoPagtoRC_NUMAUTENT = numAutent
                    ' numDoc2 is stored in the CODRET column, the same column
                    ' UpdateRedecardCodigoRetorno overwrites with its codRet argument.
                    .pedidoPagtoRC_CODRET = numDoc2
                    .pedidoPagtoRC_MSGRET = msgRet
                    .pedidoPagtoRC_DATA_TRAN = dataTrans
                    .pedidoPagtoRC_NRCARTAO = numeroCartao
                    .pedidoPagtoRC_NUMSQN = numSqn
                    .pedidoPagtoRC_ORIGEM_BIN = origemBin
                    .pedidoPagtoRC_DATA_EXPI = dataExp
                    .pedidoPagtoRC_RESPAVS = respAvs
                    .pedidoPagtoRC_MSGAVS = msgAvs
                End With

                dc.SubmitChanges()
                m_ErrorMessage = String.Empty
                retorno = True
            Else
                m_ErrorMessage = "Pagamento do pedido não localizado."
            End If
        End Using

        Return retorno
    End Function

    ''' <summary>
    ''' Reads one row from the nsvw_Pedidos view and caches its fields, setting ValorRetorno to 0
    ''' when found. Nothing is returned directly, so callers check ValorRetorno before trusting the
    ''' other properties.
    ''' </summary>
    Public Shared Sub SelectRetornoRedecard(ByVal orderId As Int64)
        Dim valorRetorno As Integer = -1

        Dim dc As New NetstoreObjectsDataContext
        Try

            ' The context is only read here, so change tracking is switched off and no
            ' SubmitChanges follows.
            dc.ObjectTrackingEnabled = False

            Dim qPed = (From p In dc.nsvw_Pedidos _
                        Where p.pedidoID = orderId _
                        Select p.pedidoCodigo, p.clienteID, p.pedidoPagtoFinalizado, p.pedidoReciboCliente, p.pedidoPagtoRC_DATA_TRAN, p.pedidoPagtoRC_TRANSORIG, p.pedidoPagtoRC_PARCELAS, p.pedidoPagtoRC_DISTRIBUIDOR, p.pedidoPagtoRC_TOTAL, p.pagtoID).FirstOrDefault

            If Not qPed Is Nothing Then
                m_Ret_RC_ReciboCliente = qPed.pedidoReciboCliente
                m_Ret_RC_TOTAL = qPed.pedidoPagtoRC_TOTAL
                m_Ret_RC_DISTRIBUIDOR = qPed.pedidoPagtoRC_DISTRIBUIDOR
                m_Ret_RC_PARCELAS = qPed.pedidoPagtoRC_PARCELAS
                m_Ret_RC_TRANSORIG = qPed.pedidoPagtoRC_TRANSORIG
                m_Ret_RC_DATA_TRAN = qPed.pedidoPagtoRC_DATA_TRAN
                m_Ret_RC_ClienteID = qPed.clienteID
                m_Ret_RC_PedidoFinalizado = qPed.pedidoPagtoFinalizado
                ' pedidoCodigo is turned into text because RetornoRedecardPedidoCodigo is a String
                ' property.
                m_Ret_RC_PedidoCodigo = qPed.pedidoCodigo.ToString
                m_Ret_PagtoID = qPed.pagtoID
                valorRetorno = 0
            Else
                ' The cached fields are not cleared here, so after a miss they still hold values
                ' from an earlier successful call on this thread.
                valorRetorno = -1
            End If

            m_valorRetorno = valorRetorno

        Finally
            ' Disposes the context even when the query throws; in that case m_valorRetorno is
            ' never assigned and keeps its previous value.
            If Not dc Is Nothing Then dc.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Passes the order, client, a fixed status text and the receipt flag to nsp_ReciboPedido and
    ''' returns the integer the procedure yields. If the call throws, the exception propagates after
    ''' the context is disposed.
    ''' </summary>
    Public Shared Function UpdateReciboRedecard(ByVal orderId As Int64, ByVal clienteId As Integer, ByVal reciboCliente As Boolean) As Integer
        Dim valorRetorno As Integer = -1

        Dim dc As New NetstoreObjectsDataContext
        Try
            valorRetorno = dc.nsp_ReciboPedido(orderId, clienteId, "Pedido recebido. Enviado para análise de cadastro.", reciboCliente)
            Return valorRetorno
        Finally
            If Not dc Is Nothing Then dc.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Marks the order's payment and items as not finalized, stamping the order date, payment
    ''' registration date and item dates with one shared Date.Now. It returns 0 on success and -1
    ''' when the order or payment row is missing.
    ''' </summary>
    Public Shared Function UpdateRedecardNegado(ByVal orderId As Int64) As Integer
        Dim valorRetorno = 0
        Dim pedidoData As Date = Date.Now

        Using dc As New NetstoreObjectsDataContext
            Dim qPed As Tb_Pedido = (From o In dc.Tb_Pedidos _
                Where o.pedidoID = orderId _
                Select o).FirstOrDefault

            If qPed IsNot Nothing Then
                ' This change to the order is saved only if the payment row is found, because
                ' SubmitChanges is reached only inside that branch.
                qPed.pedidoData = pedidoData
                Dim qPgto As Tb_Pedidos_Pagamento = (From op In dc.Tb_Pedidos_Pagamentos _
                    Where op.pedidoID = orderId _
                    Select op).FirstOrDefault

                If qPgto IsNot Nothing Then
                    qPgto.pedidoPagtoFinalizado = False
                    ' The payment stays flagged as online while being marked not finalized.
                    qPgto.pedidoPagtoOnline = True
                    qPgto.pedidoPagtoDataCad = pedidoData

                    Dim qItens = From i In dc.Tb_Pedidos_Itens _
                        Where i.pedidoID = orderId _
                        Select i
                    If Not qItens Is Nothing Then
                        ' An order with no item rows skips this loop but still submits the order
                        ' and payment changes and returns 0.
                        For Each Item As Tb_Pedidos_Iten In qItens
                            Item.itemPedidoFinalizado = False
                            Item.itemDataPedido = pedidoData
                        Next

                        ' One SubmitChanges saves the order, payment and item changes together.
                        dc.SubmitChanges()
                    Else
                        valorRetorno = -1
                    End If
                Else
                    valorRetorno = -1
                End If
            Else
                valorRetorno = -1
            End If

            Return valorRetorno
        End Using
    End Function

    ''' <summary>
    ''' Overwrites only the return code and message on the payment row. It returns 0 on success and
    ''' -1 when the row is missing or any step throws, setting ErrorMessage in both failure cases.
    ''' </summary>
    Public Shared Function UpdateRedecardCodigoRetorno(ByVal orderId As Int64, ByVal msgRet As String, ByVal codRet As String) As Integer
        Dim valorRetorno As Integer = -1
        Dim pagamento As Tb_Pedidos_Pagamento
        ' Cleared up front so a success leaves no message from an earlier call.
        m_ErrorMessage = String.Empty

        Using dc As New NetstoreObjectsDataContext
            Try

                pagamento = (From o In dc.Tb_Pedidos_Pagamentos _
                        Where o.pedidoID = orderId _
                        Select o).FirstOrDefault

                If Not pagamento Is Nothing Then
                    pagamento.pedidoPagtoRC_CODRET = codRet
                    pagamento.pedidoPagtoRC_MSGRET = msgRet
                    dc.SubmitChanges()

                    valorRetorno = 0
                Else
                    m_ErrorMessage = "Pagamento do pedido não localizado."
                End If

            Catch ex As Exception
                m_ErrorMessage = "Erro ao salvar dados de retorno da Redecard."
                ' The exception is reported through Elmah and not rethrown, so callers see only
                ' the -1 result and ErrorMessage.
                ErrorSignal.FromCurrentContext.Raise(ex)

            End Try
        End Using

        Return valorRetorno
    End Function

#End Region

End Class
