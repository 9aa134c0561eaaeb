' Shared cart operations for an order (pedido), each opening its own data context, querying or
' changing the order's item rows, and closing the context before returning. Reads use views or
' aggregates with change tracking off; writes look up the item row by order and product and then
' submit. Failures are caught and their text goes into the per-thread message behind ErrorMessage,
' while the return value signals failure as Nothing, False, zero or a negative code. The last
' three methods turn the cart rows into hidden form fields for two payment gateways or into
' tracking script, and formatting money there depends on the thread's current culture.
Imports Microsoft.VisualBasic
Imports System
Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Math
Imports System.Globalization
Imports Valvadex.Netstore.Common
Imports Valvadex.Netstore.Common.Extensions
Imports Valvadex.Netstore.Dal

Public Class ShoppingCart

  ''' <summary>
  ''' Kept per thread, so it holds the last message written by any method on the calling thread.
  ''' Only some methods clear it on success, so read it right after a call that returned a failure
  ''' value.
  ''' </summary>
  <ThreadStatic()> Private Shared m_ErrorMessage As String

  ''' <summary>
  ''' Never returns Nothing: when no message has been written on this thread yet, an empty string
  ''' comes back.
  ''' </summary>
  Public Shared ReadOnly Property ErrorMessage() As String
    Get
      Return If(m_ErrorMessage, String.Empty)
    End Get
  End Property

  Private Shared Function EncodeJsString(ByVal value As String) As String
    If String.IsNullOrEmpty(value) Then
      Return String.Empty
    End If
    Dim sb As New StringBuilder(value.Length)
    For Each c As Char In value
      Dim code As Integer = AscW(c)
      If code < 32 OrElse c = """"c OrElse c = "'"c OrElse c = "\"c OrElse c = "<"c OrElse c = ">"c OrElse c = "&"c OrElse code = &H2028 OrElse code = &H2029 Then
        sb.AppendFormat(CultureInfo.InvariantCulture, "\u{0:x4}", code)
      Else
        sb.Append(c)
      End If
    Next
    Return sb.ToString()
  End Function

  ''' <summary>
  ''' Returns the cart view rows for the order as a materialized list, or Nothing for an id of zero
  ''' or less or when the query fails. An existing order with no rows gives an empty list, not
  ''' Nothing.
  ''' </summary>
  Public Shared Function GetItems(ByVal m_pedidoID As Long) As IList(Of nsvw_ProdutosCarrinho)
    If m_pedidoID <= 0 Then
      Return Nothing
    End If
    Dim result As IList(Of nsvw_ProdutosCarrinho) = Nothing
    Using db As New NetstoreObjectsDataContext
      ' Tracking is off because the rows are only read; ToList pulls them before the context is
      ' disposed.
      db.ObjectTrackingEnabled = False
      Try
        Dim query = (From i In db.nsvw_ProdutosCarrinhos _
                     Where i.pedidoID = m_pedidoID _
                     Select i)
        If Not query Is Nothing Then
          result = query.ToList
          query = Nothing
        End If
      Catch ex As Exception
        m_ErrorMessage = ex.Message
        result = Nothing
      End Try
      Return result
    End Using
  End Function

  ''' <summary>
  ''' Like GetItems, but reads the gift view and keeps only rows whose itemGift flag is True.
  ''' </summary>
  Public Shared Function GetGiftItems(ByVal m_pedidoID As Long) As IList(Of nsvw_GiftsCarrinho)
    If m_pedidoID <= 0 Then
      Return Nothing
    End If
    Dim result As IList(Of nsvw_GiftsCarrinho) = Nothing
    Using db As New NetstoreObjectsDataContext
      db.ObjectTrackingEnabled = False
      Try
        Dim query = (From i In db.nsvw_GiftsCarrinhos _
                     Where i.pedidoID = m_pedidoID _
                     And i.itemGift = True _
                     Select i)
        If Not query Is Nothing Then
          result = query.ToList
          query = Nothing
        End If
      Catch ex As Exception
        m_ErrorMessage = ex.Message
        result = Nothing
      End Try
      Return result
    End Using
  End Function

  ''' <summary>
  ''' Returns the count from the nsp_ShopCart_CountItems procedure. Zero comes back for an invalid
  ''' id and also after an error, so callers can't tell an empty cart from a failure by the number
  ''' alone.
  ''' </summary>
  Public Shared Function GetTotalItems(ByVal m_pedidoID As Long) As Integer
    Dim result As Integer = Nothing
    If m_pedidoID <= 0 Then
      Return result
    End If
    Using db As New NetstoreObjectsDataContext
      db.ObjectTrackingEnabled = False
      Try
        result = db.nsp_ShopCart_CountItems(m_pedidoID)
      Catch ex As Exception
        m_ErrorMessage = ex.Message
      End Try
    End Using
    Return result
  End Function

  ''' <summary>
  ''' Sums itemPrecoFinalDesconto over the order's item table rows.
  ''' </summary>
  Public Shared Function GetBasketTotal(ByVal m_pedidoID As Long) As Decimal
    Dim result As Decimal = Nothing
    If m_pedidoID <= 0 Then
      Return Decimal.Zero
    End If
    Using db As New NetstoreObjectsDataContext
      db.ObjectTrackingEnabled = False
      Try

        Dim x As Decimal? = (From c In db.Tb_Pedidos_Itens _
                              Where c.pedidoID = m_pedidoID _
                              Select c.itemPrecoFinalDesconto).Sum

        ' When the sum has no value, as SQL gives for no matching rows, the result stays zero.
        If x.HasValue Then result = CDec(x)
      Catch ex As Exception
        m_ErrorMessage = ex.Message
      End Try
    End Using
    Return result
  End Function

  ''' <summary>
  ''' Adds one new row for a product to the order at the customer profile's price, after fitting the
  ''' quantity to the product's limits and stock. It returns True only after the insert is
  ''' submitted; on every refusal it leaves a message and returns False.
  ''' </summary>
  Public Shared Function InsertItem(ByVal m_pedidoId As Long, ByVal m_produtoId As Integer, ByVal m_quantidade As Integer, ByVal m_clientePerfilId As Integer) As Boolean
    m_ErrorMessage = String.Empty
    ' Only a quantity of exactly zero is rejected here. A negative request passes and is later
    ' raised to produtoMinCompra.
    If m_pedidoId <= 0 OrElse m_produtoId <= 0 OrElse m_quantidade = 0 Then
      Return False
    End If
    Dim result As Boolean = False
    Using db As New NetstoreObjectsDataContext
      db.ObjectTrackingEnabled = True
      Try

        ' A Long from FirstOrDefault is 0 when no row matches, so a non-zero id means the product
        ' is already in this order. Duplicates are refused rather than merged, and changing the
        ' amount is left to UpdateItemQuantity.
        Dim itemId As Long = (From i In db.Tb_Pedidos_Itens _
                              Where i.pedidoID = m_pedidoId _
                              And i.produtoID = m_produtoId _
                              Select id = i.itemID).FirstOrDefault

        If itemId.Equals(0) Then

          ' The product must be active and have a price row for the given customer profile.
          ' Without either, the query is Nothing and the add fails.
          Dim query = (From p In db.Tb_Produtos Join s In db.Tb_Produtos_Precos On p.produtoID Equals s.produtoID _
                       Where p.produtoID = m_produtoId _
                       And p.produtoStatus = True _
                       And s.clientePerfilID = m_clientePerfilId _
                       Select p, s).FirstOrDefault

          If Not query Is Nothing Then

            Dim precoFinal As Decimal = CDec(query.s.precoSemDesconto)
            Dim IPI As Decimal = query.s.produtoIPI
            Dim adicional As Decimal = query.s.precoMarkup1

            ' verifica se há preço em promoção 
            If query.s.precoComDesconto > Decimal.Zero AndAlso query.s.precoComDesconto < precoFinal Then
              precoFinal = query.s.precoComDesconto
            End If

            Dim produtoEstoque As Integer = query.p.produtoEstoque

            ' Clamping order: cap at the maximum, raise to the minimum, cap stock at the maximum,
            ' then cap quantity at stock. With max 5, min 2, stock 3 and a request of 10: 10→5, 5
            ' stays, stock stays 3, and the quantity ends at 3. Stock limits last, so it can drop
            ' the quantity below the minimum.
            If m_quantidade > query.p.produtoMaxCompra Then
              m_quantidade = query.p.produtoMaxCompra
            End If
            If m_quantidade < query.p.produtoMinCompra Then
              m_quantidade = query.p.produtoMinCompra
            End If
            If produtoEstoque > query.p.produtoMaxCompra Then
              produtoEstoque = query.p.produtoMaxCompra
            End If
            If m_quantidade > produtoEstoque Then
              m_quantidade = produtoEstoque
            End If

            ' Zero stock forces the quantity to 0 through the last cap, so an out-of-stock product
            ' fails here with the price message rather than inserting a zero line.
            If precoFinal > Decimal.Zero AndAlso produtoEstoque > 0 AndAlso m_quantidade > 0 Then

              ' Product data is copied into the row at insert time. itemEstoqueAtual gets the raw
              ' stock figure, not the capped one, and the three date fields are set ten years
              ' before now instead of being left empty.
              Dim item As New Tb_Pedidos_Iten _
              With {.itemAssinaturaFim = Date.Now.AddYears(-10), .itemAssinaturaInicio = Date.Now.AddYears(-10), .itemDownloadDate = Date.Now.AddYears(-10), _
                    .descontoTipo = 0, .embalagemID = 0, .itemDesconto = Decimal.Zero, .itemBaixadoEstoque = False, _
                    .itemPedidoCancelado = False, .itemPedidoFinalizado = False, .itemGift = False, .itemGiftMsg = String.Empty, .freteRegiaoID = query.p.freteRegiaoID, _
                    .itemAlturaEmb = query.p.produtoAltura, .itemCanBuyAlone = query.p.produtoCanBuyAlone, .itemComprimentoEmb = query.p.produtoComprimento, _
                    .itemDataPedido = Date.Now, .itemDescricao = query.p.produtoNome, .itemEstoqueAtual = query.p.produtoEstoque, .itemFileNameOrUrl = query.p.produtoFileName, _
                    .itemGrupoDesconto = query.p.produtoGrupoDesconto, .itemLarguraEmb = query.p.produtoLargura, .itemPeso = query.p.produtoPeso, _
                    .itemPrecoVenda = precoFinal, .itemQuantidade = m_quantidade, .itemTipo = query.p.produtoTipo, .itemIPI = IPI, _
                    .itemMarkup = adicional, .pedidoID = m_pedidoId, .produtoID = m_produtoId, .produtoRegiaoID = query.p.produtoRegiaoID, _
                    .produtoSKU = query.p.produtoSKU, .regraPagtoID = query.p.regraPagtoID}

              db.Tb_Pedidos_Itens.InsertOnSubmit(item)
              db.SubmitChanges()
              result = True

            Else
              m_ErrorMessage = "Preço de venda zerado ou estoque do produto esgotado."
            End If
            query = Nothing
          Else
            m_ErrorMessage = "Produto não localizado ou indisponível para venda no momento."
          End If
        Else
          m_ErrorMessage = "Produto já existe no carrinho de compras."
        End If
      Catch ex As Exception
        m_ErrorMessage = ex.Message
      End Try
    End Using
    Return result
  End Function

  ''' <summary>
  ''' Deletes every item row of the order. It returns True also when there was nothing to delete,
  ''' and False only on an invalid id or an exception.
  ''' </summary>
  Public Shared Function RemoveAllItems(ByVal m_pedidoID As Long) As Boolean
    If m_pedidoID <= 0 Then
      Return False
    End If
    ' Tracking stays at the context default here because DeleteAllOnSubmit and SubmitChanges work
    ' on tracked rows.
    Using db As New NetstoreObjectsDataContext

      Try
        Dim query = (From i In db.Tb_Pedidos_Itens _
                    Where i.pedidoID = m_pedidoID _
                    Select i)

        ' Count runs a separate query before the delete, so an empty order submits nothing.
        If query.Count > 0 Then
          db.Tb_Pedidos_Itens.DeleteAllOnSubmit(query)
          db.SubmitChanges()
        End If
        Return True
      Catch ex As Exception
        m_ErrorMessage = ex.Message
        Return False
      End Try
    End Using
  End Function

  ''' <summary>
  ''' Deletes the order's row for one product. A product not in the cart still returns True, so True
  ''' means only that no error occurred.
  ''' </summary>
  Public Shared Function RemoveItem(ByVal m_produtoID As Integer, ByVal m_pedidoID As Long) As Boolean
    If m_pedidoID <= 0 OrElse m_produtoID <= 0 Then
      Return False
    End If
    Using db As New NetstoreObjectsDataContext
      Try
        Dim item = (From i In db.Tb_Pedidos_Itens _
                    Where i.pedidoID = m_pedidoID _
                    AndAlso i.produtoID = m_produtoID _
                    Select i).FirstOrDefault

        If Not item Is Nothing Then
          db.Tb_Pedidos_Itens.DeleteOnSubmit(item)
          db.SubmitChanges()
          item = Nothing
        End If
        Return True
      Catch ex As Exception
        m_ErrorMessage = ex.Message
        Return False
      End Try
    End Using
  End Function

  ''' <summary>
  ''' Sets or clears the itemGift flag on one cart row. A missing row is not an error and returns
  ''' True without changes.
  ''' </summary>
  Public Shared Function UpdateItemGift(ByVal m_produtoID As Integer, ByVal m_isItemGift As Boolean, ByVal m_pedidoID As Long) As Boolean
    If m_pedidoID <= 0 OrElse m_produtoID <= 0 Then
      Return False
    End If
    Using db As New NetstoreObjectsDataContext
      Try
        Dim item = (From i In db.Tb_Pedidos_Itens _
                    Where i.pedidoID = m_pedidoID _
                    AndAlso i.produtoID = m_produtoID _
                    Select i).FirstOrDefault

        If Not item Is Nothing Then
          item.itemGift = m_isItemGift
          db.SubmitChanges()
          item = Nothing
        End If
        Return True
      Catch ex As Exception
        m_ErrorMessage = ex.Message
        Return False
      End Try
    End Using
  End Function

  ''' <summary>
  ''' Sets one item's quantity, or deletes the row when the new quantity is zero or less. The ByRef
  ''' outputs tell the caller which limits applied: m_maxPerOrder gets the capped quantity (or 0
  ''' when stock didn't cap it), and m_minPerOrder gets the product minimum. Both are written only
  ''' when the row exists and the quantity is positive.
  ''' </summary>
  Public Shared Function UpdateItemQuantity(ByVal m_pedidoId As Long, ByVal m_produtoId As Integer, ByVal m_quantity As Integer, ByRef m_maxPerOrder As Integer, ByRef m_minPerOrder As Integer) As Boolean
    If m_pedidoId <= 0 OrElse m_produtoId <= 0 Then
      Return False
    End If
    Dim produtoEstoque As Integer = 0
    Dim produtoEstoqueManager As Boolean = True
    Dim produtoEstoqueMinimo As Integer = 0
    Dim produtoMaxCompra As Integer = 0
    Dim produtoMinCompra As Integer = 0
    Using db As New NetstoreObjectsDataContext

      Try

        ' The product is looked up only for a positive quantity; a delete request skips it and
        ' needs no product row.
        If m_quantity > 0 Then

          Dim query = (From s In db.Tb_Produtos _
                       Where s.produtoID = m_produtoId _
                       Select New With {s.produtoEstoque, s.produtoEstoqueManager, _
                                        s.produtoEstoqueMinimo, s.produtoMaxCompra, _
                                        s.produtoMinCompra}).FirstOrDefault
          If Not query Is Nothing Then
            produtoEstoque = query.produtoEstoque
            produtoEstoqueManager = query.produtoEstoqueManager
            produtoEstoqueMinimo = query.produtoEstoqueMinimo
            produtoMaxCompra = query.produtoMaxCompra
            produtoMinCompra = query.produtoMinCompra
            query = Nothing
          Else
            ' Thrown to jump to the catch, which records the message and returns False.
            Throw New NetstoreException("Produto ID não localizado.")
          End If
        End If
        ' When the order has no row for this product, nothing is written and the method still
        ' returns True.
        Dim item = (From i In db.Tb_Pedidos_Itens _
                    Where i.pedidoID = m_pedidoId _
                    AndAlso i.produtoID = m_produtoId _
                    Select i).FirstOrDefault

        If Not item Is Nothing Then

          If m_quantity <= 0 Then
            db.Tb_Pedidos_Itens.DeleteOnSubmit(item)
          Else
            Dim tempQuantity As Integer = produtoEstoque
            ' Stock caps the request only when stock is managed and the stock figure is positive
            ' and below the request. Managed stock 4 with a request of 6 gives 4 and m_maxPerOrder
            ' 4; zero or unmanaged stock leaves the request alone.
            If produtoEstoqueManager AndAlso tempQuantity > 0 AndAlso tempQuantity < m_quantity Then
              m_quantity = tempQuantity
              m_maxPerOrder = m_quantity
            Else
              m_maxPerOrder = 0
            End If
            ' The purchase maximum applies after stock. With max 0 the quantity becomes 0, the
            ' row's quantity is left as it was, and True is still returned.
            If m_quantity > produtoMaxCompra Then
              m_quantity = produtoMaxCompra
              m_maxPerOrder = m_quantity
            End If
            m_minPerOrder = produtoMinCompra
            If m_quantity > 0 Then
              ' Raise to the minimum only when it is above 1 and not above the stock figure.
              ' With min 3 and stock 10 a request of 2 becomes 3; with min 3 and stock 2 it
              ' stays 2.
              If m_quantity < m_minPerOrder AndAlso m_minPerOrder > 1 AndAlso m_minPerOrder <= tempQuantity Then m_quantity = m_minPerOrder
              item.itemQuantidade = m_quantity
            End If
          End If
          db.SubmitChanges()
        End If
        Return True
      Catch ex As Exception
        m_ErrorMessage = ex.Message
        Return False
      End Try
    End Using
  End Function

  ''' <summary>
  ''' Stores the gift message and packaging id on a cart row, but only on rows already flagged as
  ''' gifts. For any other row nothing changes and True is returned.
  ''' </summary>
  Public Shared Function UpdateItemGiftPackage(ByVal m_pedidoID As Long, ByVal m_produtoID As Integer, ByVal m_embalagemID As Integer, ByVal m_itemGiftMsg As String) As Boolean
    If m_pedidoID <= 0 OrElse m_produtoID <= 0 Then
      Return False
    End If
    Using db As New NetstoreObjectsDataContext
      Try
        Dim item = (From i In db.Tb_Pedidos_Itens _
                    Where i.pedidoID = m_pedidoID _
                    AndAlso i.produtoID = m_produtoID _
                    AndAlso i.itemGift = True _
                    Select i).FirstOrDefault

        If Not item Is Nothing Then
          item.itemGiftMsg = m_itemGiftMsg
          item.embalagemID = m_embalagemID
          db.SubmitChanges()
          item = Nothing
        End If
        Return True
      Catch ex As Exception
        ' Reports the exception to ELMAH through the current HTTP context before recording the
        ' message.
        Elmah.ErrorSignal.FromCurrentContext().Raise(ex)
        m_ErrorMessage = ex.Message
        Return False
      End Try
    End Using
  End Function

  ''' <summary>
  ''' Runs the nsp_CheckStockPriceBasket procedure for the order and customer profile and returns
  ''' its code. 0 clears the message, -1 and -2 set specific messages, and any other value sets a
  ''' generic one but is returned unchanged. An invalid id returns -10 without calling the database.
  ''' </summary>
  Public Shared Function CheckStockAndPrice(ByVal m_pedidoID As Long, ByVal _clientePerfilID As Integer) As Integer
    If m_pedidoID <= 0 Then
      m_ErrorMessage = "Código de pedido inválido."
      Return -10
    End If
    Dim result As Integer
    Using db As New NetstoreObjectsDataContext
      Try
        result = db.nsp_CheckStockPriceBasket(m_pedidoID, _clientePerfilID)
        Select Case result
          Case -2
            m_ErrorMessage = "Erro ao atualizar dados da cesta de compras."
          Case -1
            m_ErrorMessage = "O pedido já foi finalizado."
          Case 0
            m_ErrorMessage = String.Empty
          Case Else
            m_ErrorMessage = "Erro indefinido."
        End Select
      Catch ex As Exception
        m_ErrorMessage = "Erro na execução do procedimento CheckStockPriceBasket."
        result = -20
        Throw New ApplicationException(m_ErrorMessage, ex)
      End Try
      Return result
    End Using
  End Function

  ''' <summary>
  ''' Builds hidden HTML inputs for PagSeguro, numbered from 1 per cart row, with SKU, description,
  ''' quantity and unit value. An empty cart or any failure is logged to ELMAH and rethrown, so the
  ''' caller gets an exception, not an empty string.
  ''' </summary>
  Public Shared Function GetItemsPagSeguro(ByVal m_pedidoID As Long) As String
    If m_pedidoID <= 0 Then
      Return String.Empty
    End If
    Dim result As String = String.Empty
    Using db As New NetstoreObjectsDataContext
      db.ObjectTrackingEnabled = False
      Dim str As New StringBuilder()
      Try
        Dim query = (From i In db.nsvw_ProdutosCarrinhos _
                      Where i.pedidoID = m_pedidoID _
                      Select i.produtoSKU, i.itemDescricao, i.itemQuantidade, _
                              i.itemPrecoFinalDesconto)

        If Not query Is Nothing AndAlso query.Count > 0 Then
          Dim i As Integer = 1
          For Each item In query
            str.AppendFormat(CultureInfo.InvariantCulture, "<input type=""hidden"" name=""item_id_{0}"" value=""{1}"" />{2}", i, item.produtoSKU.EncodeForXml(), Environment.NewLine)
            ' The description has its HTML tags removed and is cut to 100 characters before XML
            ' encoding, so the encoded value can be longer than 100.
            str.AppendFormat(CultureInfo.InvariantCulture, "<input type=""hidden"" name=""item_descr_{0}"" value=""{1}"" />{2}", i, Left(item.itemDescricao.RemoveHtmlTags(), 100).EncodeForXml(), Environment.NewLine)
            str.AppendFormat(CultureInfo.InvariantCulture, "<input type=""hidden"" name=""item_quant_{0}"" value=""{1}"" />{2}", i, item.itemQuantidade, Environment.NewLine)
            ' Unit value = line total / quantity, formatted to 2 decimals in the current culture,
            ' then stripped of both separators to give whole cents. In a culture with ','
            ' decimals, a 30.00 line of 2 units gives "15,00" and then "1500".
            str.AppendFormat(CultureInfo.InvariantCulture, "<input type=""hidden"" name=""item_valor_{0}"" value=""{1}"" />{2}", i, FormatNumber(item.itemPrecoFinalDesconto / item.itemQuantidade, 2).Replace(".", "").Replace(",", ""), Environment.NewLine)
            ' A zero freight field is written only for the second item onward; item 1 gets none.
            If i > 1 Then
              str.AppendFormat(CultureInfo.InvariantCulture, "<input type=""hidden"" name=""item_frete_{0}"" value=""0"" />{1}", i, Environment.NewLine)
            End If
            i += 1
          Next
          result = str.ToString()
          m_ErrorMessage = String.Empty
          query = Nothing
        Else
          result = String.Empty
          m_ErrorMessage = "Carrinho de compras vazio!"
          ' Thrown so the empty-cart case passes through the same log-and-rethrow path as database
          ' errors.
          Throw New ApplicationException("Carrinho de compras vazio!")
        End If
      Catch ex As Exception
        m_ErrorMessage = ex.Message
        result = String.Empty
        Elmah.ErrorSignal.FromCurrentContext().Raise(ex)
        Throw
      Finally
        str = Nothing
      End Try
      Return result
    End Using
  End Function

  ''' <summary>
  ''' Same shape as GetItemsPagSeguro but with the field names the other gateway uses. It also
  ''' removes accents from descriptions, writes no freight fields, and keeps a decimal point in
  ''' values.
  ''' </summary>
  Public Shared Function GetItemsPagamentoDigital(ByVal m_pedidoID As Long) As String
    If m_pedidoID <= 0 Then
      Return String.Empty
    End If
    Dim result As String = String.Empty
    Using db As New NetstoreObjectsDataContext
      db.ObjectTrackingEnabled = False
      Dim str As New StringBuilder()
      Try
        Dim query = (From i In db.nsvw_ProdutosCarrinhos _
                      Where i.pedidoID = m_pedidoID _
                      Select i.produtoSKU, i.itemDescricao, i.itemQuantidade, i.itemPrecoFinalDesconto)
        If query.Count > 0 Then
          Dim i As Integer = 1
          For Each item In query
            str.AppendFormat(CultureInfo.InvariantCulture, "<input type=""hidden"" name=""produto_codigo_{0}"" value=""{1}"">{2}", i, item.produtoSKU.EncodeForXml(), Environment.NewLine)
            str.AppendFormat(CultureInfo.InvariantCulture, "<input type=""hidden"" name=""produto_descricao_{0}"" value=""{1}"">{2}", i, Left(item.itemDescricao.RemoveHtmlTags().RemoveAccents(), 100).EncodeForXml(), Environment.NewLine)
            str.AppendFormat(CultureInfo.InvariantCulture, "<input type=""hidden"" name=""produto_qtde_{0}"" value=""{1}"">{2}", i, item.itemQuantidade, Environment.NewLine)
            ' Removing '.' and turning ',' into '.' assumes a culture that groups with '.' and
            ' uses ',' for decimals: "1.234,50" becomes "1234.50". In other cultures the value
            ' comes out differently.
            str.AppendFormat(CultureInfo.InvariantCulture, "<input type=""hidden"" name=""produto_valor_{0}"" value=""{1}"">{2}", i, FormatNumber(item.itemPrecoFinalDesconto / item.itemQuantidade, 2).Replace(".", "").Replace(",", "."), Environment.NewLine)
            i += 1
          Next
          result = str.ToString()
          m_ErrorMessage = String.Empty
        Else
          result = String.Empty
          m_ErrorMessage = "Carrinho de compras vazio!"
          Throw New ApplicationException("Carrinho de compras vazio!")
        End If
      Catch ex As Exception
        m_ErrorMessage = ex.Message
        result = String.Empty
        Elmah.ErrorSignal.FromCurrentContext().Raise(ex)
        Throw
      Finally
        str = Nothing
      End Try
      Return result
    End Using
  End Function

  ''' <summary>
  ''' Builds tracking script: one pageTrack._addTrans line followed by one pageTrack._addItem line
  ''' per row of the order's view. Errors are logged and swallowed, giving an empty string. An
  ''' invalid id returns Nothing.
  ''' </summary>
  Public Shared Function GetItemsGoogleAnalytics(ByVal m_pedidoID As Long, ByVal m_lojaNomeFantasia As String) As String
    If m_pedidoID <= 0 Then
      Return Nothing
    End If
    Dim result As String = String.Empty
    Dim sTrans As String = String.Empty
    Dim sTemp As String = String.Empty
    Using db As New NetstoreObjectsDataContext
      db.ObjectTrackingEnabled = False
      Try
        Dim query = (From i In db.nsvw_BasketGoogleAnalytics _
                     Where i.pedidoID = m_pedidoID _
                     Select i)
        ' A LINQ query object is never Nothing, so an order with no rows still gets an _addTrans
        ' line with zero totals and empty city and state.
        If Not query Is Nothing Then
          Dim sb As New StringBuilder
          Dim clienteEndCidade = String.Empty
          Dim clienteEndUF = String.Empty
          Dim totalBasket As Decimal
          Dim adicionalValor As Decimal
          Dim descontoValor As Decimal
          For Each item In query
            ' Text values pass through EncodeJsString because they sit inside double-quoted script
            ' strings. The order id is numeric and is written directly.
            sb.AppendFormat("pageTrack._addItem(""{0}"", ", m_pedidoID)
            sb.AppendFormat("""{0}"", ", EncodeJsString(Convert.ToString(item.produtoSKU, CultureInfo.InvariantCulture)))
            sb.AppendFormat("""{0}"", ", EncodeJsString(item.itemDescricao))
            sb.AppendFormat("""{0}"", ", EncodeJsString(item.departNome))
            ' A digits argument of -1 makes FormatNumber use the regional default number of
            ' decimals. The separator swap then gives a dot-decimal figure, as in
            ' GetItemsPagamentoDigital.
            sb.AppendFormat("""{0}"", ", FormatNumber(item.itemPrecoFinalDesconto / item.itemQuantidade, -1).Replace(".", "").Replace(",", "."))
            sb.AppendFormat("""{0}"");{1}", item.itemQuantidade, vbCrLf)
            ' The order-level totals and address repeat on every view row; the loop keeps the
            ' values from the last row read.
            totalBasket = item.total
            adicionalValor = item.adicionalValor
            descontoValor = item.descontoValor
            clienteEndCidade = item.clienteEndCidade
            clienteEndUF = item.clienteEndUF
          Next
          ' {0} is the quote character that wraps each argument. The fourth argument is fixed at
          ' 0.00, the fifth is the extra charge minus the discount, and the country is fixed.
          sTrans = String.Format("pageTrack._addTrans({0}{1}{0}, {0}{2}{0}, {0}{3}{0}, {0}{4}{0}, {0}{5}{0}, {0}{6}{0}, {0}{7}{0}, {0}{8}{0});", _
            """", m_pedidoID, EncodeJsString(m_lojaNomeFantasia), FormatNumber(totalBasket, 2).Replace(".", "").Replace(",", "."), "0.00", FormatNumber(adicionalValor - descontoValor, 2).Replace(".", "").Replace(",", "."), EncodeJsString(clienteEndCidade), EncodeJsString(clienteEndUF), "BRASIL")
          ' The transaction line goes before the item lines.
          sTemp = sTrans & vbCrLf & sb.ToString()
          query = Nothing
        End If
      Catch ex As Exception
        m_ErrorMessage = ex.Message
        sTemp = String.Empty
        Elmah.ErrorSignal.FromCurrentContext().Raise(ex)
      End Try
      Return sTemp
    End Using
  End Function

End Class
