Imports Valvadex.Netstore.Dal

Public Class ShippingCalculator
    ''' <summary>
    ''' Calls the product freight stored procedure with product, zip code and profile, in that
    ''' order, and returns its first row, or Nothing when it yields none.
    ''' </summary>
    Public Shared Function GetShippingTaxByProductId(ByVal _productID As Integer, ByVal _clientePerfilID As Integer, ByVal _zipCode As String, Optional ByVal _countryCode As String = "BRA") As nsp_CalcularFreteProdutoResult
        ' Objeto de Retorno
        Dim frete As nsp_CalcularFreteProdutoResult = Nothing

        ' Declare managed data object
        Dim db As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()

        ' The outer Finally disposes the context even when the inner Catch rethrows.
        Try
            ' Configure object options
            db.ObjectTrackingEnabled = False

            Try
                Dim fretes = From p In db.nsp_CalcularFreteProduto(_productID, _zipCode, _clientePerfilID)
                ' FirstOrDefault runs the procedure while the context is still open; nothing is
                ' read after Dispose.
                frete = fretes.FirstOrDefault()

                ' When no row comes back the function name is never assigned, so the caller
                ' receives Nothing.
                If Not frete Is Nothing Then
                    ' Get actual ojbect
                    GetShippingTaxByProductId = frete
                End If
            Catch ex As Exception
                ' The database error is kept as InnerException beneath a user-facing message.
                Throw New ApplicationException("Erro ao ler dados do produto para calculo do frete.", ex)
            End Try
        Finally
            ' finalize object
            If Not db Is Nothing Then
                db.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Runs the order freight procedure with order, zip code and calculation type, and returns
    ''' every row it yields as a list.
    ''' </summary>
    Public Shared Function GetShippingTaxByOrderId(ByVal _orderID As Long, ByVal _clientePerfilID As Integer, ByVal _zipCode As String, ByVal _tipoCalculo As Integer, Optional ByVal _countryCode As String = "BRA") As List(Of nsp_CalcularFretePedidoResult)
        ' Objeto de Retorno
        Dim fretes As List(Of nsp_CalcularFretePedidoResult) = Nothing

        ' Declare managed data object
        Dim db As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()

        Try
            ' Configure object options
            db.ObjectTrackingEnabled = False

            Try
                Dim _fretes = db.nsp_CalcularFretePedido(_orderID, _zipCode, _tipoCalculo)
                If Not _fretes Is Nothing Then
                    ' ToList reads all rows before the Finally disposes the context, so the caller
                    ' holds plain objects with no open reader behind them.
                    fretes = _fretes.ToList
                End If
            Catch ex As Exception
                Throw New ApplicationException("Erro ao ler dados do pedido para calculo do frete.", ex)
            End Try
        Finally
            ' finalize object
            If Not db Is Nothing Then
                db.Dispose()
            End If
        End Try

        Return fretes
    End Function

    ''' <summary>
    ''' Same flow as GetShippingTaxByOrderId, but calls the Txt procedure and returns its own result
    ''' type.
    ''' </summary>
    Public Shared Function GetShippingTaxByOrderIdNoFormat(ByVal _orderID As Long, ByVal _clientePerfilID As Integer, ByVal _zipCode As String, ByVal _tipoCalculo As Integer, Optional ByVal _countryCode As String = "BRA") As List(Of nsp_CalcularFretePedidoTxtResult)
        ' Objeto de Retorno
        Dim fretes As List(Of nsp_CalcularFretePedidoTxtResult) = Nothing

        ' Declare managed data object
        Dim db As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()

        Try
            ' Configure object options
            db.ObjectTrackingEnabled = False

            Try
                Dim _fretes = db.nsp_CalcularFretePedidoTxt(_orderID, _zipCode, _tipoCalculo)
                If Not _fretes Is Nothing Then
                    fretes = _fretes.ToList
                End If
            Catch ex As Exception
                Throw New ApplicationException("Erro ao ler dados do pedido para calculo do frete.", ex)
            End Try

        Finally
            ' finalize object
            If Not db Is Nothing Then
                db.Dispose()
            End If
        End Try

        Return fretes
    End Function
End Class
