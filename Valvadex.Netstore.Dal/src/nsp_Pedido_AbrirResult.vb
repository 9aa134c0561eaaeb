''' <summary>
''' Receives one row of a LINQ to SQL stored-procedure result, made of a required Int error code, a
''' nullable BigInt identifier and a nullable UniqueIdentifier. ErrorCode maps to a plain Integer
''' and so always holds a number, while PedidoID and PedidoCodigo may be Nothing. The setters assign
''' only when the incoming value differs.
''' </summary>
Public Class nsp_Pedido_AbrirResult

    Private _ErrorCode As Integer

    Private _PedidoID As System.Nullable(Of Long)

    Private _PedidoCodigo As System.Nullable(Of System.Guid)

    Public Sub New()
        MyBase.New
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ErrorCode", DbType:="Int NOT NULL")>  _
    Public Property ErrorCode() As Integer
        Get
            Return Me._ErrorCode
        End Get
        Set
            If ((Me._ErrorCode = value)  _
                        = false) Then
                Me._ErrorCode = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PedidoID", DbType:="BigInt")>  _
    Public Property PedidoID() As System.Nullable(Of Long)
        Get
            Return Me._PedidoID
        End Get
        Set
            If (Me._PedidoID.Equals(value) = false) Then
                Me._PedidoID = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PedidoCodigo", DbType:="UniqueIdentifier")>  _
    Public Property PedidoCodigo() As System.Nullable(Of System.Guid)
        Get
            Return Me._PedidoCodigo
        End Get
        Set
            ' UniqueIdentifier maps to Guid, and Equals compares the whole 128-bit value, so an
            ' equal Guid is not rewritten.
            If (Me._PedidoCodigo.Equals(value) = false) Then
                Me._PedidoCodigo = value
             End If
        End Set
    End Property
End Class
