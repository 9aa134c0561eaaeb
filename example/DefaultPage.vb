Imports Valvadex.Netstore.BusinessLogic
Imports Valvadex.Netstore.Core

''' <summary>
''' The example store page: opens the visitor's order (SID cookie), adds ?add=productID to the cart,
''' and shows the cart and one shelf page.
''' </summary>
Public Class DefaultPage
    Inherits Page

    ''' <summary>
    ''' The same profile value is passed both to ShoppingCart.InsertItem and to the shelf query.
    ''' </summary>
    Private Const Profile As Integer = 0
    Private Const Department As Integer = 1

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        Dim order As New OrderSessionCookie()
        ' Must run before PedidoId or PedidoGuid is read, because it sets the visitor's order.
        order.SessionCookie()

        Dim added As Integer, addMessage As String = String.Empty
        ' A missing or non-numeric add parameter fails TryParse, so nothing is added to the cart.
        If Integer.TryParse(Request.QueryString("add"), added) Then
            ShoppingCart.InsertItem(order.PedidoId, added, 1, Profile)
            ' Read right after InsertItem so the message shown belongs to this insert.
            addMessage = ShoppingCart.ErrorMessage
        End If

        writer.Write("<!DOCTYPE html><html><head><meta charset=""utf-8""><title>Loja exemplo</title></head><body>")
        ' The Guid and all text written to the page are HTML-encoded. Numbers and currency values
        ' are written as they are.
        writer.Write(String.Format("<h1>Loja exemplo</h1><p>Pedido {0} ({1})</p>", order.PedidoId, HttpUtility.HtmlEncode(order.PedidoGuid)))
        If Not String.IsNullOrEmpty(addMessage) Then writer.Write("<p>" & HttpUtility.HtmlEncode(addMessage) & "</p>")

        writer.Write("<h2>Carrinho</h2><ul>")
        ' GetItems may return Nothing, and the loop below then draws an empty list.
        Dim items = ShoppingCart.GetItems(order.PedidoId)
        If items IsNot Nothing Then
            For Each item In items
                writer.Write(String.Format("<li>{0} x {1}: {2:C}</li>", item.itemQuantidade, HttpUtility.HtmlEncode(item.itemDescricao), item.itemPrecoFinalDesconto))
            Next
        End If
        ' The {0:C} format writes the total in the current culture's currency.
        writer.Write(String.Format("</ul><p>Total: {0:C}</p>", ShoppingCart.GetBasketTotal(order.PedidoId)))

        writer.Write("<h2>Produtos</h2><ul>")
        ' Shelf rows come from a cached list, so each link's ?add value is that row's produtoID.
        Dim shelf = ProdutosPrateleira.GetListFromCache(Profile, Department, 145, 0, 12, 1, "produtoNome")
        If shelf IsNot Nothing Then
            For Each product In shelf
                writer.Write(String.Format("<li><a href=""?add={0}"">{1}</a> {2:C}</li>", product.produtoID, HttpUtility.HtmlEncode(product.produtoNome), product.precoComDesconto))
            Next
        End If
        writer.Write("</ul></body></html>")
    End Sub

End Class
