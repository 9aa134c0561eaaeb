Imports Valvadex.Netstore.Dal

Public Class StoreConfig
#Region " Properties "
    Private Shared m_ErrorMessage As String
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property
#End Region

#Region " GetConfigList Shared Method "
    ''' <summary>
    ''' Reads the first store configuration row without change tracking; with no row it returns
    ''' Nothing and sets ErrorMessage, and database errors are rethrown wrapped.
    ''' </summary>
    Public Shared Function GetConfigList() As Tb_Config
        ' Declare managed data object
        Using db As New NetstoreObjectsDataContext()
            ' Configure object options
            db.ObjectTrackingEnabled = False

            Try
                Dim entity As Tb_Config = (From c In db.Tb_Configs Select c).FirstOrDefault()

                ' Verify result
                If Not entity Is Nothing Then
                    ' Get actual ojbect
                    Return entity
                Else
                    ' set error message
                    m_ErrorMessage = "Nenhum registro localizado."
                    Return Nothing
                End If
            Catch ex As Exception
                ' set error message
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using
    End Function
#End Region

#Region " GetLastOrderID Shared Method "
    ''' <summary>
    ''' Returns the highest order ID, or 0 when the order table is empty.
    ''' </summary>
    Public Shared Function GetLastOrderID() As Long
        Using db As NetstoreObjectsDataContext = New NetstoreObjectsDataContext()
            ' Configure object options
            db.ObjectTrackingEnabled = False

            Try
                Dim m_iOrdersCount As Integer = (From p In db.Tb_Pedidos Select p).Count()
                ' Counting first means Max only runs on a non-empty table, because Max over no
                ' rows cannot yield a non-nullable Long.
                If m_iOrdersCount > 0 Then
                    Dim m_lLastOrderId As Long
                    m_lLastOrderId = (From p In db.Tb_Pedidos Select p.pedidoID).Max()
                    Return m_lLastOrderId
                Else
                    Return 0
                End If

            Catch ex As Exception
                ' set error message
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using
    End Function
#End Region

#Region " Update Configurações Diversas "

    ''' <summary>
    ''' Overwrites the footer and store-closed fields of the one configuration row and saves them.
    ''' </summary>
    Public Shared Function UpdateConfigOthers(ByVal m_configLojaFooter As String, _
ByVal m_configLojaFechada As Boolean, ByVal m_configLojaFechadaContent As String) As Boolean
        ' Managed End Point.
        Dim db As New NetstoreObjectsDataContext()
        ' Managed operations.
        Try
            ' Verify results.
            Dim returnObject = (From c In db.Tb_Configs _
             Select c).Single()
            If Not returnObject Is Nothing Then
                ' Value change.
                returnObject.configLojaFooterContent = m_configLojaFooter
                ' Change tracking is left enabled in this method, so these assignments are what
                ' SubmitChanges writes.
                returnObject.configLojaFechada = m_configLojaFechada
                returnObject.configLojaFechadaContent = m_configLojaFechadaContent
                ' Call manager save.
                db.SubmitChanges()
                Return True
            Else
                ' set error message.
                m_ErrorMessage = "O registro para alteração não foi localizado."
                Return False
            End If
        Catch ex As Exception
            ' Because of the Throw below, callers receive the wrapped exception, not False.
            UpdateConfigOthers = False
            ' set error message.
            m_ErrorMessage = ex.Message
            Throw New ApplicationException("Erro ao atualizar configurações da loja.", ex)
        Finally
            ' finalize object.
            If Not db Is Nothing Then
                db.Dispose()
            End If
        End Try
    End Function
#End Region

#Region " GetConfigPrateleirasList "

    ''' <summary>
    ''' Returns every row of the shelf configuration view as a list, materialized by ToList before
    ''' the context is disposed.
    ''' </summary>
    Public Shared Function GetConfigPrateleirasList() As List(Of nsvw_ConfigPrateleira)
        ' Declare managed data object
        Using db As New NetstoreObjectsDataContext()
            ' Configure object options
            db.ObjectTrackingEnabled = False

            Try
                Dim entity = (From c In db.nsvw_ConfigPrateleiras Select c)

                ' Verify result
                If Not entity Is Nothing Then
                    ' Get actual ojbect
                    Return entity.ToList()
                Else
                    Return Nothing
                End If
            Catch ex As Exception
                ' set error message
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using
    End Function

#End Region

End Class
