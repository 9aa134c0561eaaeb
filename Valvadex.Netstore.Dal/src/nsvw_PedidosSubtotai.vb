' Carries one result row of dbo.nsvw_PedidosSubtotais as a LINQ to SQL object pairing a BigInt
' identifier with a nullable Money amount; with no primary key column, LINQ to SQL only reads it.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_PedidosSubtotais")> _
Public Class nsvw_PedidosSubtotai
    Private _pedidoID As Long

    Private _subtotal As System.Nullable(Of Decimal)

    Public Sub New()
        MyBase.New()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoID", DbType:="BigInt NOT NULL")> _
    Public Property pedidoID() As Long
        Get
            Return Me._pedidoID
        End Get
        Set(ByVal value As Long)
            If ((Me._pedidoID = value) = False) Then
                Me._pedidoID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money keeps four decimal places, so a queried subtotal has at most four fractional digits;
    ''' NULL becomes Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_subtotal", DbType:="Money")> _
    Public Property subtotal() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._subtotal
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            If (Me._subtotal.Equals(value) = False) Then
                Me._subtotal = value
            End If
        End Set
    End Property
End Class
