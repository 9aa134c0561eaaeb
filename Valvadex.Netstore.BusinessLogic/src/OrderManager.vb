Imports Valvadex.Netstore.Dal
Imports Valvadex.Netstore.Common
Imports Elmah

''' <summary>
''' All members are Shared. Results are passed back through ThreadStatic fields, so the properties
''' return whatever the last call on the same thread stored. Each method opens its own
''' NetstoreObjectsDataContext and disposes it before returning, except LoadRegrasParcelamento.
''' Failures are handled in several ways: CreateNew, Recover and CheckOrderItemsStatusClosed log
''' through ErrorSignal and swallow the exception; most other methods set m_ErrorMessage and
''' rethrow; Fechamento and SaveCreditCardInfo swallow the exception without logging it.
''' </summary>
Public Class OrderManager
	''' <summary>
	''' ThreadStatic gives each thread its own copy of these fields. A field initializer runs only
	''' on the thread that initializes the class, so on other threads the fields start at 0, Nothing
	''' or False. Pooled threads keep their values from one use to the next.
	''' </summary>
	<ThreadStatic()> Private Shared m_orderID As Int64
	''' <summary>
	''' Many methods clear this at the start and set a Portuguese message on failure. GetOrder,
	''' LoadTotal and the Get lists do not clear it, so after those calls it can still hold an older
	''' message.
	''' </summary>
	<ThreadStatic()> Private Shared m_ErrorMessage As String = String.Empty
    ''' <summary>
    ''' Holds the order's Guid as text. Only CreateNew and Recover write it.
    ''' </summary>
    <ThreadStatic()> Private Shared m_orderGuid As String = String.Empty
	<ThreadStatic()> Private Shared m_customerID As Integer = 0
	''' <summary>
	''' Only Recover writes this field. It copies pedidoPagtoFinalizado from the recovery view.
	''' </summary>
	<ThreadStatic()> Private Shared m_orderFinished As Boolean = False
    <ThreadStatic()> Private Shared m_pedidoCodigoTemp As String = String.Empty
    <ThreadStatic()> Private Shared m_customerAccessControler As String = String.Empty

#Region "Properties"

	Public Shared ReadOnly Property ErrorMessage() As String
		Get
			Return m_ErrorMessage
		End Get
	End Property

	''' <summary>
	''' Becomes nonzero only after a successful CreateNew or Recover on this thread.
	''' </summary>
	Public Shared ReadOnly Property OrderID() As Int64
		Get
			Return m_orderID
		End Get
	End Property

    Public Shared ReadOnly Property OrderGuid() As String
        Get
            Return m_orderGuid
        End Get
    End Property

    ''' <summary>
    ''' Only Recover sets this field, so it stays at its previous value after CreateNew.
    ''' </summary>
    Public Shared ReadOnly Property CustomerID() As Integer
		Get
			Return m_customerID
		End Get
	End Property

	Public Shared ReadOnly Property OrderFinished() As Boolean
		Get
			Return m_orderFinished
		End Get
	End Property

    Public Shared ReadOnly Property PedidoCodigoTemp() As String
        Get
            Return m_pedidoCodigoTemp
        End Get
    End Property

    Public Shared ReadOnly Property CustomerAccessControler() As String
        Get
            Return m_customerAccessControler
        End Get
    End Property

#End Region


#Region "Methods"

	''' <summary>
	''' Opens a new order through nsp_Pedido_Abrir. Only the ID and the Guid are stored; the
	''' customer fields keep whatever earlier calls left in them. No exception reaches the caller,
	''' so check ErrorMessage after the call.
	''' </summary>
	Public Shared Sub CreateNew(ByVal _partNumber As Integer, ByVal _accessData As String)
		m_ErrorMessage = String.Empty
		
        Using dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
			Dim abrirResult As nsp_Pedido_AbrirResult

			Try
                ' The procedure returns at most one useful row. FirstOrDefault gives Nothing when
                ' it returns none.
                abrirResult = dc.nsp_Pedido_Abrir(_partNumber, _accessData).FirstOrDefault()
				If abrirResult IsNot Nothing Then
					' An ErrorCode of 0 is treated as success. Any other code, or no row at all,
					' raises an exception that the local Catch turns into ErrorMessage and a
					' logged error.
					Select Case abrirResult.ErrorCode
						Case 0
                            m_orderID = abrirResult.PedidoID
                            m_orderGuid = abrirResult.PedidoCodigo.ToString()
						Case Else
							Throw New ApplicationException("Erro ao abrir novo pedido.")
					End Select
				Else
					Throw New ApplicationException("Erro ao abrir novo pedido.")
				End If
				If abrirResult IsNot Nothing Then
					abrirResult = Nothing
				End If
			Catch ex As Exception
				m_ErrorMessage = "Erro ao abrir novo pedido."
                ' The exception is logged but not rethrown, so m_orderID and m_orderGuid keep
                ' their previous values.
                ErrorSignal.FromCurrentContext().Raise(ex)
			End Try

		End Using

	End Sub

    ''' <summary>
    ''' Recupera o pedido pelo seu código (nsvw_PedidoRecuperar).
    ''' </summary>
    Public Shared Sub Recover(ByVal orderGuid As String)
        ' The customer and payment fields are filled only when the order is found. A lookup that
        ' fails leaves every field as an earlier call left it.
        m_ErrorMessage = String.Empty

        Using dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
            Try
                ' A Nothing or malformed orderGuid throws here. The Catch below reports it as
                ' "Erro ao recuperar pedido."
                Dim pedidoCodigo As New Guid(orderGuid)
                Dim pedido As nsvw_PedidoRecuperar = (From p In dc.nsvw_PedidoRecuperars Where p.pedidoCodigo = pedidoCodigo Select p).FirstOrDefault()
                If pedido IsNot Nothing Then
                    m_orderID = pedido.pedidoID
                    m_orderGuid = pedido.pedidoCodigo.ToString()
                    m_pedidoCodigoTemp = pedido.pedidoCodigoTemp
                    m_customerID = pedido.clienteID
                    ' A missing clienteAccessControler becomes an empty string, so the property
                    ' never returns Nothing after a successful recovery.
                    m_customerAccessControler = If(pedido.clienteAccessControler.HasValue, pedido.clienteAccessControler.Value.ToString(), String.Empty)
                    m_orderFinished = pedido.pedidoPagtoFinalizado
                Else
                    m_ErrorMessage = "Pedido não localizado."
                End If
            Catch ex As Exception
                m_ErrorMessage = "Erro ao recuperar pedido."
                ErrorSignal.FromCurrentContext().Raise(ex)
            End Try
        End Using

    End Sub

	''' <summary>
	''' Verifica se todos os itens do pedido foram finalizados
	''' </summary>
    Public Shared Function CheckOrderItemsStatusClosed(ByVal _orderID As Int64) As Boolean
        ' Returns True only when the order has at least one item and every item is finished. For
        ' example, 3 of 3 gives True, 2 of 3 gives False, and an order with no items gives False.
        m_ErrorMessage = String.Empty

        Using dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
            Dim finishedItems As Int64

            Try
                ' This query and the next each run as a separate COUNT against the database. Items
                ' added or closed between the two queries can make the counts disagree.
                finishedItems = (From p In dc.Tb_Pedidos_Itens Where p.pedidoID = _orderID And p.itemPedidoFinalizado = True Select foundItemID = p.itemID).Count()
                Dim totalItems As Int64 = (From p In dc.Tb_Pedidos_Itens Where p.pedidoID = _orderID Select p).Count()
                If finishedItems > 0 AndAlso finishedItems = totalItems Then
                    Return True
                Else
                    Return False
                End If
            Catch ex As Exception
                m_ErrorMessage = "Erro ao ler dados do carrinho de compras."
                ErrorSignal.FromCurrentContext().Raise(ex)
                ' Errors are logged and reported as False, the same answer as "not all closed."
                ' ErrorMessage is the only way to tell the two cases apart.
                Return False
            End Try
        End Using

    End Function

	''' <summary>
	''' Copies a saved delivery address, plus the chosen transID and delivery term, onto the order.
	''' It returns True only after SubmitChanges succeeds.
	''' </summary>
	Public Shared Function UpdateOrderDeliveryAddress(ByVal _orderID As Int64, ByVal _deliveryAddressID As Integer, _
	ByVal _transID As Integer, ByVal _pedidoEntregaPrazo As Integer) As Boolean

		Dim returnValue As Boolean = False

		Using dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
			Dim anyChecked As Boolean?
            Dim deliveryAddress As Tb_Clientes_Enderecos_Entrega
			Dim dbOrder As Tb_Pedido = Nothing

			Try
				' Only payment rows already marked finalized are selected. A value here therefore
				' means the order was paid, and the order is left unchanged.
				anyChecked = (From pp In dc.Tb_Pedidos_Pagamentos Where pp.pedidoID = _orderID AndAlso pp.pedidoPagtoFinalizado = True Select pp.pedidoPagtoFinalizado).FirstOrDefault()

				If anyChecked.HasValue Then
					m_ErrorMessage = "Pedido já foi finalizado."
					' Exit Try jumps past End Try to the Return, so the method returns False with
					' the message set above.
					Exit Try
				End If

                ' The address is looked up by its ID alone; the query does not check which
                ' customer owns it.
                deliveryAddress = (From a In dc.Tb_Clientes_Enderecos_Entregas Where a.clienteEnderecoEntregaID = _deliveryAddressID Select a).FirstOrDefault()

				If deliveryAddress IsNot Nothing Then
					dbOrder = (From p In dc.Tb_Pedidos Where p.pedidoID = _orderID Select p).FirstOrDefault()
					If dbOrder IsNot Nothing Then
                        ' The thirteen copied fields are saved together by the single
                        ' SubmitChanges below, so either all of them are written or none are.
                        dbOrder.endEntregaBairro = deliveryAddress.clienteEndEntregaBairro
                        dbOrder.endEntregaCEP = deliveryAddress.clienteEndEntregaCEP
                        dbOrder.endEntregaCEPvalido = deliveryAddress.clienteEndEntregaCEPvalido
                        dbOrder.endEntregaCidade = deliveryAddress.clienteEndEntregaCidade
                        dbOrder.endEntregaCompl = deliveryAddress.clienteEndEntregaCompl
                        dbOrder.endEntregaNome = deliveryAddress.clienteEndEntregaNome
                        dbOrder.endEntregaNumero = deliveryAddress.clienteEndEntregaNumero
                        dbOrder.endEntregaPais = deliveryAddress.clienteEndEntregaPais
                        dbOrder.endEntregaReferencia = deliveryAddress.clienteEndEntregaReferencia
                        ' The entity names differ here: the address's Logradouro field fills the
                        ' order's Rua field.
                        dbOrder.endEntregaRua = deliveryAddress.clienteEndEntregaLogradouro
                        dbOrder.endEntregaTelefone = deliveryAddress.clienteEndEntregaTelefone
                        dbOrder.endEntregaTipo = deliveryAddress.clienteEndEntregaTipo
                        dbOrder.endEntregaUF = deliveryAddress.clienteEndEntregaEstado

						dbOrder.transID = _transID
						dbOrder.pedidoEntregaPrazo = _pedidoEntregaPrazo

						dc.SubmitChanges()
						m_ErrorMessage = String.Empty
						returnValue = True
					Else
						m_ErrorMessage = "Pedido não localizado."
					End If
				Else
					m_ErrorMessage = "Endereço de entrega não localizado."
				End If
			Catch ex As Exception
				m_ErrorMessage = "Erro ao atualizar dados da entrega do pedido."
				' Unlike CreateNew, this method sets the message and also rethrows. Callers need
				' their own Try block.
				Throw
			End Try

			Return returnValue

		End Using

	End Function

	''' <summary>
	''' Fills the order's delivery fields from the customer's registration record instead of a saved
	''' delivery address. It uses the same finalized-payment guard and the same rules for the return
	''' value as UpdateOrderDeliveryAddress.
	''' </summary>
	Public Shared Function UpdateOrderDefaultDeliveryAddress(ByVal _orderID As Int64, ByVal clienteID As Integer) As Boolean
		Dim returnValue As Boolean = False
		m_ErrorMessage = String.Empty

		Using dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
			Dim anyChecked As Boolean?
			Dim cliente As Tb_Cliente
			Dim dbOrder As Tb_Pedido = Nothing

			Try
				anyChecked = (From pp In dc.Tb_Pedidos_Pagamentos Where pp.pedidoID = _orderID AndAlso pp.pedidoPagtoFinalizado = True Select pp.pedidoPagtoFinalizado).FirstOrDefault()

				If anyChecked.HasValue Then
					m_ErrorMessage = "Pedido já foi finalizado."
					Exit Try
				End If

				cliente = (From a In dc.Tb_Clientes Where a.clienteID = clienteID Select a).FirstOrDefault()

				If cliente IsNot Nothing Then
					dbOrder = (From p In dc.Tb_Pedidos Where p.pedidoID = _orderID Select p).FirstOrDefault()
					If dbOrder IsNot Nothing Then
						dbOrder.endEntregaBairro = cliente.clienteEndBairro
						dbOrder.endEntregaCEP = cliente.clienteEndCEP
						dbOrder.endEntregaCEPvalido = cliente.clienteEndCEPvalido
						dbOrder.endEntregaCidade = cliente.clienteEndCidade
						dbOrder.endEntregaCompl = cliente.clienteEndCompl
						dbOrder.endEntregaNome = cliente.clienteNome
						dbOrder.endEntregaNumero = cliente.clienteEndNumero
						dbOrder.endEntregaPais = cliente.clienteEndPais
						' The customer record has no reference field, so the order gets an empty
						' reference.
						dbOrder.endEntregaReferencia = String.Empty
						dbOrder.endEntregaRua = cliente.clienteEndRua
						dbOrder.endEntregaTelefone = cliente.clienteFoneRes
						dbOrder.endEntregaTipo = "C"c
						dbOrder.endEntregaUF = cliente.clienteEndUF

						' The delivery choice is reset to fixed values: transID 0, a delivery term
						' of 1, and endEntregaTipo "C" on the line above.
						dbOrder.transID = 0
						dbOrder.pedidoEntregaPrazo = 1

						dc.SubmitChanges()
						m_ErrorMessage = String.Empty
						returnValue = True
					Else
						m_ErrorMessage = "Pedido não localizado."
					End If
				Else
					m_ErrorMessage = "Dados do cliente não localizado."
				End If
			Catch ex As Exception
				m_ErrorMessage = "Erro ao atualizar dados da entrega do pedido."
				Throw
			End Try

			Return returnValue
		End Using
	End Function

    Public Shared Function GetOrder(ByVal _orderID As Int64) As Tb_Pedido
        Dim returnValue As Tb_Pedido = Nothing

        Using dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
            ' Tracking must be switched off before the first query runs on the context. With it
            ' off, LINQ to SQL also turns off deferred loading, so the order's associations are
            ' not filled in after the context is disposed.
            dc.ObjectTrackingEnabled = False
            Dim order As Tb_Pedido

            Try
                order = (From p In dc.Tb_Pedidos Where p.pedidoID = _orderID Select p).FirstOrDefault()

                If order IsNot Nothing Then
                    returnValue = order
                Else
                    ' When the order is not found, the method returns Nothing and sets the
                    ' message. It does not throw.
                    m_ErrorMessage = "Pedido não localizado."
                End If
            Catch ex As Exception
                m_ErrorMessage = "Erro ao ler dados do pedido."
                Throw
            End Try

        End Using

        Return returnValue

    End Function

    ''' <summary>
    ''' Works like GetOrder but reads the nsvw_Pedidos view by the order's Guid. It returns an
    ''' untracked, read-only row, or Nothing.
    ''' </summary>
    Public Shared Function GetFullOrderByGuid(ByVal orderGuid As System.Guid) As nsvw_Pedido
          Dim returnValue As nsvw_Pedido = Nothing

        Using dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
            dc.ObjectTrackingEnabled = False

            Dim order As nsvw_Pedido

            Try
                order = (From p In dc.nsvw_Pedidos Where p.pedidoCodigo = orderGuid Select p).FirstOrDefault()

                If order IsNot Nothing Then
                    returnValue = order
                Else
                    m_ErrorMessage = "Pedido não localizado."
                End If
            Catch ex As Exception
                m_ErrorMessage = "Erro ao ler dados do pedido."
                Throw
            End Try

        End Using

        Return returnValue
    End Function

	''' <summary>
	''' Pega todos os adicionais do pedido
	''' </summary>
	Public Shared Function GetOrderAdditions(ByVal mOrderID As Int64) As IList(Of Tb_Pedidos_Adicionai)
		Dim returnValue As IList(Of Tb_Pedidos_Adicionai) = Nothing

		Using dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
            dc.ObjectTrackingEnabled = False

			Dim adicionais As IQueryable(Of Tb_Pedidos_Adicionai)

			Try
                ' A query expression is never Nothing, so the check below always passes. ToList is
                ' what runs the query, and it must run before the context is disposed. An order
                ' with no additions gives an empty list.
                adicionais = From a In dc.Tb_Pedidos_Adicionais Where a.pedidoID = mOrderID Select a
				If adicionais IsNot Nothing Then
					returnValue = adicionais.ToList()
					adicionais = Nothing
				End If
			Catch ex As Exception
				m_ErrorMessage = "Erro ao ler adicionais do pedido."
				Throw
			End Try

		End Using

		Return returnValue

	End Function

	''' <summary>
	''' Pega todos os descontos do pedido
	''' </summary>
	Public Shared Function GetOrderDiscounts(ByVal mOrderID As Int64) As IList(Of Tb_Pedidos_Desconto)
		Dim returnValue As IList(Of Tb_Pedidos_Desconto) = Nothing

		Using dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
            dc.ObjectTrackingEnabled = False

			Dim descontos As IQueryable(Of Tb_Pedidos_Desconto)

			Try
                ' As in GetOrderAdditions, ToList runs the query inside the Using block. No
                ' discounts gives an empty list, not Nothing.
                descontos = From a In dc.Tb_Pedidos_Descontos Where a.pedidoID = mOrderID Select a
				If descontos IsNot Nothing Then
					returnValue = descontos.ToList()
					descontos = Nothing
				End If
			Catch ex As Exception
				m_ErrorMessage = "Erro ao ler descontos do pedido."
				Throw
			End Try

		End Using

		Return returnValue

	End Function

	''' <summary>
	''' When deleteFirst is True, the row for the same order and addition is replaced. A value of 0
	''' or less inserts nothing. For example, deleteFirst=True with _adicionalValor=0 just removes
	''' the existing addition.
	''' </summary>
	Public Shared Sub InsertAdicional(ByVal _pedidoID As Int64, ByVal deleteFirst As Boolean, ByVal _adicionalID As Integer, ByVal _adicionalPercentual As [Decimal], ByVal _adicionalValor As [Decimal], ByVal _adicionalDescr As String)
		Using dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
			Dim dbAdicional As Tb_Pedidos_Adicionai

			Try
				If deleteFirst Then
					' The {0} and {1} placeholders are sent as SQL parameters. The DELETE runs at
					' once, separately from SubmitChanges, so an insert that fails afterwards
					' leaves the delete already done.
					dc.ExecuteCommand("DELETE FROM Tb_Pedidos_Adicionais WHERE pedidoID={0} AND adicionalID={1}", _pedidoID, _adicionalID)
				End If

				If _adicionalValor > 0D Then
                    dbAdicional = New Tb_Pedidos_Adicionai With {.adicionalDescr = _adicionalDescr, .adicionalID = _adicionalID, .adicionalPercentual = _adicionalPercentual, _
                    .adicionalValor = _adicionalValor, .pedidoID = _pedidoID}
                    dc.Tb_Pedidos_Adicionais.InsertOnSubmit(dbAdicional)
					dc.SubmitChanges()
				End If
				m_ErrorMessage = String.Empty

			Catch ex As Exception
				m_ErrorMessage = "Erro ao inserir adicional do pedido."
				Throw
			End Try
		End Using
	End Sub

	''' <summary>
	''' Follows the same delete-then-insert rules as InsertAdicional, applied to
	''' Tb_Pedidos_Descontos and keyed by descontoID.
	''' </summary>
	Public Shared Sub InsertDesconto(ByVal _pedidoID As Int64, ByVal deleteFirst As Boolean, ByVal _descontoID As Integer, ByVal _descontoPercentual As [Decimal], ByVal _descontoValor As [Decimal], _
         ByVal _descontoDescr As String)
		Using dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
			Dim dbDesconto As Tb_Pedidos_Desconto

			Try
				If deleteFirst Then
					dc.ExecuteCommand("DELETE FROM Tb_Pedidos_Descontos WHERE pedidoID={0} AND descontoID={1}", _pedidoID, _descontoID)
				End If

				If _descontoValor > 0D Then
                    dbDesconto = New Tb_Pedidos_Desconto With {.descontoDescr = _descontoDescr, .descontoID = _descontoID, .descontoPercentual = _descontoPercentual, _
                    .descontoValor = _descontoValor, .pedidoID = _pedidoID}
                    dc.Tb_Pedidos_Descontos.InsertOnSubmit(dbDesconto)
					dc.SubmitChanges()
				End If
				m_ErrorMessage = String.Empty

			Catch ex As Exception
				m_ErrorMessage = "Erro ao inserir adicional do pedido."
				Throw
			End Try
		End Using
	End Sub

	''' <summary>
	''' Recupera o total de embalagem de um pedido
	''' </summary>
    Public Shared Function GetOrderTotalEmbalagem(ByVal _orderID As Int64) As Decimal
        Using dc As New NetstoreObjectsDataContext()

            Try
                Dim totalDecimal As Nullable(Of Decimal)
                Dim totalValue As Decimal
                ' No view row for the order, or a null packaging value, gives a total of 0.
                totalDecimal = (From t In dc.nsvw_TotalEmbalagems Where t.pedidoID = _orderID Select t.embalagemValor).FirstOrDefault()
                If totalDecimal.HasValue Then
                    totalValue = CType(totalDecimal, Decimal)
                Else
                    totalValue = New Decimal(0)
                End If

                m_ErrorMessage = ""
                Return totalValue
            Catch ex As Exception
                m_ErrorMessage = "Erro ao ler total de embalagem."
                Throw
            End Try

        End Using

    End Function

	''' <summary>
	''' Runs the closing procedure and turns its integer result into a StatusPedido. The
	''' DadosFechamento values are passed positionally, in the procedure's parameter order.
	''' </summary>
	Public Shared Function Fechamento(ByVal _dadosFechamento As DadosFechamento) As StatusPedido

        Dim returnValue As Integer
        Using dc As New NetstoreObjectsDataContext()
            Try
                returnValue = dc.nsp_PedidosUpdateFechamento(_dadosFechamento.PedidoId, _
                                                             _dadosFechamento.DadosAcesso, _
                                                             _dadosFechamento.PagamentoId, _
                                                             _dadosFechamento.PagtoDepositoBanco, _
                                                             _dadosFechamento.AdValorem, _
                                                             _dadosFechamento.UpdateRecibo, _
                                                             _dadosFechamento.PedidoPagtoParcelas, _
                                                             _dadosFechamento.PedidoPagtoParcelaValor, _
                                                             _dadosFechamento.PedidoPagtoTaxaJuros, _
                                                             _dadosFechamento.PedidoPagtoDesconto, _
                                                             _dadosFechamento.PedidoPagtoPercentualDesconto, _
                                                             _dadosFechamento.PedidoIPAddress)
            Catch ex As Exception
                ' Any exception is swallowed without logging and mapped to -10, which falls into
                ' Case Else.
                returnValue = -10
            End Try
            ' The procedure codes do not match the enum's numeric values. For example, 0 becomes
            ' FechadoComSucesso, whose value is 4, and any code not listed here, such as 1,
            ' becomes ErroExcecao.
            Select Case returnValue
                Case -4
                    Return StatusPedido.ErroAtualizacaoRecibo
                Case -3
                    Return StatusPedido.ErroAtualizacao
                Case -2
                    Return StatusPedido.Finalizado
                Case -1
                    Return StatusPedido.CodigoInvalido
                Case 0
                    Return StatusPedido.FechadoComSucesso
                Case Else
                    Return StatusPedido.ErroExcecao
            End Select
        End Using
	End Function

	Public Shared Function LoadRegrasDescontoVista(ByVal _regraPagtoID As Integer, ByVal _totalCompra As Decimal) As List(Of nsp_GetRegrasDescontoVistaResult)
        Using dc As New NetstoreObjectsDataContext()
            dc.ObjectTrackingEnabled = False
            ' An ISingleResult can be enumerated only once and needs an open context. ToList reads
            ' it fully before the Using block disposes the context.
            Dim rules As System.Data.Linq.ISingleResult(Of nsp_GetRegrasDescontoVistaResult) = dc.nsp_GetRegrasDescontoVista(_regraPagtoID, _totalCompra)
            If rules IsNot Nothing Then
                Return rules.ToList()
            Else
                Return Nothing
            End If
        End Using
    End Function

	Public Shared Function LoadRegrasParcelamento(ByVal _regraPagtoID As Integer, ByVal _totalCompra As Decimal) As System.Data.Linq.ISingleResult(Of nsp_GetRegrasParcelamentoResult)

		' The caller reads the rows after this returns: the context stays undisposed so its reader is still open then.
		Dim dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
			' The caller gets the live result stream, which can be enumerated only once.
			Dim regrasParcelas As System.Data.Linq.ISingleResult(Of nsp_GetRegrasParcelamentoResult) = dc.nsp_GetRegrasParcelamento(_regraPagtoID, _totalCompra)
			Return regrasParcelas

	End Function

	''' <summary>
	''' Carrega o valor do total do pedido
	''' </summary>
    Public Shared Function LoadTotal(ByVal _pedidoID As Int64, ByVal _clienteID As Integer) As Nullable(Of Decimal)
        Using dc As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
            ' Both the order and the customer must match. If they don't, the result is Nothing
            ' rather than 0. There is no Try block, so errors reach the caller and ErrorMessage is
            ' left unchanged.
            Dim totalResult As Nullable(Of Decimal) = (From t In dc.nsvw_Totais Where t.pedidoID = _pedidoID AndAlso t.clienteID = _clienteID Select t.total).FirstOrDefault()
            Return totalResult
        End Using
    End Function

	Public Shared Function GeraDepositoIdentificado(ByVal _pedidoID As Int64) As Integer

        Using dc As New NetstoreObjectsDataContext()
            Dim depositoIdentificadoResult As nsp_GeraDepositoIdentificadoResult

            ' The procedure is called for its returned value. An empty result makes the method
            ' return 0.
            depositoIdentificadoResult = dc.nsp_GeraDepositoIdentificado(_pedidoID).FirstOrDefault()
            If depositoIdentificadoResult IsNot Nothing Then
                ' Returning from inside the Using block still disposes the context.
                Return depositoIdentificadoResult.DepositoIdentificado
            End If
        End Using

		Return 0
	End Function

	''' <summary>
	''' The outer join through DefaultIfEmpty keeps the order row even when it has no payment row.
	''' The finalized flag is then read from whatever row the join gives first.
	''' </summary>
	Public Shared Function CheckOrderStatusClosed(ByVal _pedidoID As Int64) As Boolean
        Using dc As New NetstoreObjectsDataContext()
            dc.ObjectTrackingEnabled = False
            Dim finalizadoNullable As Nullable(Of Boolean)
            Try
                finalizadoNullable = (From p In dc.Tb_Pedidos From pg In p.Tb_Pedidos_Pagamentos.DefaultIfEmpty()
                       Where p.pedidoID = _pedidoID Select pg.pedidoPagtoFinalizado).FirstOrDefault()
                ' A result with no value, including the case where the order is not found, is
                ' reported as "Pedido não encontrado." and returns False.
                If finalizadoNullable.HasValue Then
                    m_ErrorMessage = String.Empty
                    Return CType(finalizadoNullable, Boolean)
                Else
                    m_ErrorMessage = "Pedido não encontrado."
                    Return False
                End If

            Catch ex As Exception
                m_ErrorMessage = "Erro ao recuperar pedido."
                Throw
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Same as the overload above, but the order must also belong to _clienteID. An order owned by
    ''' another customer is treated as not found.
    ''' </summary>
    Public Shared Function CheckOrderStatusClosed(ByVal _pedidoID As Int64, ByVal _clienteID As Integer) As Boolean
        Using dc As New NetstoreObjectsDataContext()
            dc.ObjectTrackingEnabled = False
            Dim finalizadoNullable As Nullable(Of Boolean)
            Try
                finalizadoNullable = (From p In dc.Tb_Pedidos From pg In p.Tb_Pedidos_Pagamentos.DefaultIfEmpty()
                                      Where p.pedidoID = _pedidoID AndAlso p.clienteID = _clienteID Select pg.pedidoPagtoFinalizado).FirstOrDefault()
                If finalizadoNullable.HasValue Then
                    m_ErrorMessage = String.Empty
                    Return CType(finalizadoNullable, Boolean)
                Else
                    m_ErrorMessage = "Pedido do cliente não encontrado."
                    Return False
                End If

            Catch ex As Exception
                m_ErrorMessage = "Erro ao recuperar pedido do cliente."
                Throw
            End Try
        End Using
    End Function

	''' <summary>
	''' Assigns the order to another customer unless a finalized payment exists. It returns True
	''' only after SubmitChanges succeeds.
	''' </summary>
	Public Shared Function UpdateOrderClienteID(ByVal _pedidoID As Int64, ByVal _clienteID As Integer) As Boolean
		Dim returnValue As Boolean = False

        Using dc As New NetstoreObjectsDataContext()
            Dim anyChecked As Boolean?
            Dim dbOrder As Tb_Pedido = Nothing

            Try
                anyChecked = (From pp In dc.Tb_Pedidos_Pagamentos Where pp.pedidoID = _pedidoID AndAlso pp.pedidoPagtoFinalizado = True Select pp.pedidoPagtoFinalizado).FirstOrDefault()

                If anyChecked.HasValue Then
                    m_ErrorMessage = "Pedido já foi finalizado."
                    ' Leaves the Try block and returns False with the finalized message set.
                    Exit Try
                End If

                dbOrder = (From p In dc.Tb_Pedidos Where p.pedidoID = _pedidoID Select p).FirstOrDefault()
                If dbOrder IsNot Nothing Then

                    dbOrder.clienteID = _clienteID
                    dc.SubmitChanges()
                    m_ErrorMessage = String.Empty
                    returnValue = True
                Else
                    m_ErrorMessage = "Pedido não localizado."
                End If

            Catch ex As Exception
                m_ErrorMessage = "Erro ao atualizar dados do cliente no pedido."
                Throw
            End Try

            Return returnValue

        End Using

    End Function

	''' <summary>
	''' A missing payment throws inside the Try block. The Catch replaces ErrorMessage and rethrows
	''' the same exception, so the caller sees "Pagamento do pedido não localizado."
	''' </summary>
	Public Shared Function GetPayment(ByVal _pedidoID As Int64) As Tb_Pedidos_Pagamento

        Using dc As New NetstoreObjectsDataContext()
            ' The returned entity outlives its disposed context, so changes made to it are not
            ' saved through this method.
            dc.ObjectTrackingEnabled = True
            Try
                Dim pagto As Tb_Pedidos_Pagamento = (From p In dc.Tb_Pedidos_Pagamentos Where p.pedidoID = _pedidoID Select p).FirstOrDefault()
                If pagto Is Nothing Then
                    Throw New Exception("Pagamento do pedido não localizado.")
                End If

                Return pagto
            Catch ex As Exception
                m_ErrorMessage = "Erro ao recuperar dados do pedido."
                Throw
            End Try

        End Using
    End Function

	''' <summary>
	''' Salva dados do cartão de crédito no pedido
	''' </summary>
    Public Shared Function SaveCreditCardInfo(ByVal _pedidoID As Int64, ByVal _pagtoID As Integer, _
    ByVal _ccParcelas As Integer, ByVal _ccValParcela As [Decimal], ByVal _ccTaxaJuros As [Decimal], _
    ByVal _ccHolder As String, ByVal _ccType As String, ByVal _ccDate As String, _
    ByVal _ccNumber As String, ByVal _ccCVV As String, ByVal _ccEmissor As String, _
    ByVal _ccCpf As String, ByVal _ipAddress As String) As Boolean
        m_ErrorMessage = String.Empty
        Using dc As New NetstoreObjectsDataContext()
            Try
                ' The procedure's return value is stored here, and 0 is treated as success. Any
                ' other value returns False with the internal-error message.
                Dim rowsAffected As Integer = dc.nsp_SaveCreditCardInfo(_pedidoID, _pagtoID, _ccParcelas, _ccValParcela, _ccTaxaJuros, _ccHolder, _ccType, _ccDate, _ccNumber, _ccCVV, _ccEmissor, _ccCpf, _ipAddress)
                If rowsAffected.Equals(0) Then
                    Return True
                Else
                    m_ErrorMessage = "Erro interno no procedimento ao salvar dados do pedido."
                    Return False
                End If

            Catch ex As Exception
                ' The exception is neither rethrown nor logged. Execution leaves the function
                ' without a Return, so it returns False, the default Boolean.
                m_ErrorMessage = "Erro de exceção ao salvar dados do pedido."
            End Try
        End Using
    End Function
#End Region


    ''' <summary>
    ''' The members take the values 0 to 5 in the order declared, for example CodigoInvalido = 0 and
    ''' Finalizado = 5. Fechamento maps the procedure codes onto these names.
    ''' </summary>
    Public Enum StatusPedido
        CodigoInvalido
        ErroAtualizacao
        ErroAtualizacaoRecibo
        ErroExcecao
        FechadoComSucesso
        Finalizado
    End Enum
End Class
