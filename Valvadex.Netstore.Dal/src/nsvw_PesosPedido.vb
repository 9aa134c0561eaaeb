' Carries one result row of dbo.nsvw_PesosPedidos as a LINQ to SQL object pairing a BigInt
' identifier with a nullable Int total; with no primary key column, LINQ to SQL only reads it.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_PesosPedidos")> _
Public Class nsvw_PesosPedido
    Private _pedidoID As Long

    Private _itemPesoTotal As System.Nullable(Of Integer)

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
    ''' Nullable Int: Nothing keeps a NULL apart from 0, and any Integer? arithmetic with Nothing
    ''' yields Nothing, e.g. 500 + Nothing is Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemPesoTotal", DbType:="Int")> _
    Public Property itemPesoTotal() As Global.System.Nullable(Of Integer)
        Get
            Return Me._itemPesoTotal
        End Get
        Set(ByVal value As Global.System.Nullable(Of Integer))
            If (Me._itemPesoTotal.Equals(value) = False) Then
                Me._itemPesoTotal = value
            End If
        End Set
    End Property
End Class
