Imports Valvadex.Netstore.BusinessLogic
Imports Valvadex.Netstore.Core

''' <summary>
''' Drives OrderSessionCookie.SessionCookie inside a request built by NewRequest. The call finds or
''' creates the visitor's order and writes its GUID to the 12SID cookie. It also puts the order's id
''' and GUID in the session and records the partner named by the 12PID cookie. Each test sets
''' HttpContext.Current through NewRequest and clears it in Finally, so later tests see no request.
''' </summary>
Public Class OrderSessionTests
    Inherits OrdersTestBase

    <Fact>
    Public Sub NewVisitorGetsAnOrderKeptInTheCookie()
        ClearOrderTables()
        Dim context = NewRequest()
        Try
            Dim session As New OrderSessionCookie()
            ' With no cookie, a new order row is created and its access data stored.
            session.SessionCookie()

            Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Tb_Pedidos WHERE pedidoID = @p0 AND pedidoCodigo = @p1", session.PedidoId, New Guid(session.PedidoGuid))))
            Assert.Equal(session.PedidoGuid, context.Response.Cookies("12SID").Value)
            Assert.Equal(session.PedidoId, CLng(context.Session("idp")))
            Assert.Equal(session.PedidoGuid, CStr(context.Session("pid")))
            Assert.Contains("Client Tracer Information", CStr(Scalar("SELECT dadosAcesso FROM Tb_Pedidos_Dados_Acesso WHERE pedidoID = @p0", session.PedidoId)))
        Finally
            HttpContext.Current = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub ReturningVisitorKeepsTheOrderUntilItIsPaid()
        ClearOrderTables("Tb_Parceiros")
        InsertRow("Tb_Parceiros", "parceiroID", 7, "parceiroRazaoSocial", "Parceiro", "parceiroAtivo", True)
        Try
            ' A cookie too short for a GUID starts an order; the PID cookie names the partner (an active one is kept).
            NewRequest("12SID=abc", "12PID=7")
            Dim first As New OrderSessionCookie()
            first.SessionCookie()
            Assert.Equal(7, CInt(Scalar("SELECT parceiroID FROM Tb_Pedidos WHERE pedidoID = @p0", first.PedidoId)))

            Dim context = NewRequest("12SID=" & first.PedidoGuid, "12PID=7")
            ' A partner number in the session wins over the 7 in the cookie.
            context.Session("prt") = "8"
            Dim again As New OrderSessionCookie()
            again.SessionCookie()
            Assert.Equal(first.PedidoId, again.PedidoId)
            Assert.Equal(8, again.PartNumber)
            ' The cookie is written again with the same GUID.
            Assert.Equal(first.PedidoGuid, context.Response.Cookies("12SID").Value)

            ' An order nobody knows, or a paid one, gives a new order (a partner that does not exist is not kept).
            NewRequest("12SID=" & Guid.NewGuid().ToString(), "12PID=8")
            Dim unknown As New OrderSessionCookie()
            unknown.SessionCookie()
            Assert.NotEqual(first.PedidoId, unknown.PedidoId)
            ' Partner 8 does not exist, so the new order keeps partner 0.
            Assert.Equal(0, CInt(Scalar("SELECT parceiroID FROM Tb_Pedidos WHERE pedidoID = @p0", unknown.PedidoId)))

            ' Another request reading its own order meanwhile leaves this request's order in place.
            OrderManager.Recover(first.PedidoGuid)
            Dim other As New Threading.Thread(Sub() OrderManager.Recover(unknown.PedidoGuid))
            other.Start()
            other.Join()
            Assert.Equal(first.PedidoId, OrderManager.OrderID)

            ' Once the payment is finalised, the old GUID no longer names a usable order: a new
            ' one is created and the cookie carries its GUID.
            Execute("UPDATE Tb_Pedidos_Pagamentos SET pedidoPagtoFinalizado = 1 WHERE pedidoID = @p0", first.PedidoId)
            context = NewRequest("12SID=" & first.PedidoGuid)
            Dim paid As New OrderSessionCookie()
            paid.SessionCookie()
            Assert.NotEqual(first.PedidoId, paid.PedidoId)
            Assert.Equal(paid.PedidoGuid, context.Response.Cookies("12SID").Value)
            ' Three orders now exist: the first, the one for the unknown GUID and the one
            ' replacing the paid order.
            Assert.Equal(3, CInt(Scalar("SELECT COUNT(*) FROM Tb_Pedidos")))
        Finally
            HttpContext.Current = Nothing
        End Try
    End Sub

End Class
