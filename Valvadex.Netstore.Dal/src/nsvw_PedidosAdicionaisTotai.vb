' Carries one result row of dbo.nsvw_PedidosAdicionaisTotais as a LINQ to SQL object pairing a
' BigInt identifier with a nullable Money amount; with no primary key column, LINQ to SQL only
' reads it.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_PedidosAdicionaisTotais")> _
Public Class nsvw_PedidosAdicionaisTotai
    Private _pedidoID As Long

    Private _adicionalValor As System.Nullable(Of Decimal)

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
    ''' A NULL amount arrives as Nothing rather than 0D, so callers must test HasValue or use
    ''' GetValueOrDefault before summing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_adicionalValor", DbType:="Money")> _
    Public Property adicionalValor() As Global.System.Nullable(Of Decimal)
        Get
            Return Me._adicionalValor
        End Get
        Set(ByVal value As Global.System.Nullable(Of Decimal))
            If (Me._adicionalValor.Equals(value) = False) Then
                Me._adicionalValor = value
            End If
        End Set
    End Property
End Class
