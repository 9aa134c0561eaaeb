' Carries one result row of dbo.nsvw_PedidoRecuperar as a LINQ to SQL object holding a BigInt and
' an Int identifier, a required and an optional UniqueIdentifier, a text code and a Bit flag.
' Values load into the private fields named as Storage, so the setters run only on assignments
' made by other code. No column is marked as primary key, so LINQ to SQL only reads these rows.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_PedidoRecuperar")> _
Public Class nsvw_PedidoRecuperar
    Private _pedidoID As Long

    ''' <summary>
    ''' UniqueIdentifier NOT NULL maps to a non-nullable Guid; an instance built directly holds
    ''' Guid.Empty until assigned.
    ''' </summary>
    Private _pedidoCodigo As System.Guid

    Private _pedidoCodigoTemp As String

    Private _clienteID As Integer

    ''' <summary>
    ''' Nullable Guid for a UniqueIdentifier column that allows NULL; HasValue is False when the row
    ''' has no value.
    ''' </summary>
    Private _clienteAccessControler As System.Nullable(Of Global.System.Guid)

    Private _pedidoPagtoFinalizado As Boolean

    Public Sub New()
        ' LINQ to SQL needs this public parameterless constructor to materialize rows.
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoCodigo", DbType:="UniqueIdentifier NOT NULL")> _
    Public Property pedidoCodigo() As Global.System.Guid
        Get
            Return Me._pedidoCodigo
        End Get
        Set(ByVal value As Global.System.Guid)
            ' Guid's = operator compares all 16 bytes, so only an identical Guid skips the write.
            If ((Me._pedidoCodigo = value) = False) Then
                Me._pedidoCodigo = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' The same VarChar(50) NOT NULL shape as pedidoCodigoTemp in nsvw_DadosCompra; here it stands
    ''' beside the Guid column pedidoCodigo.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoCodigoTemp", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
    Public Property pedidoCodigoTemp() As String
        Get
            Return Me._pedidoCodigoTemp
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._pedidoCodigoTemp, value) = False) Then
                Me._pedidoCodigoTemp = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteID", DbType:="Int NOT NULL")> _
    Public Property clienteID() As Integer
        Get
            Return Me._clienteID
        End Get
        Set(ByVal value As Integer)
            If ((Me._clienteID = value) = False) Then
                Me._clienteID = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteAccessControler", DbType:="UniqueIdentifier")> _
    Public Property clienteAccessControler() As Global.System.Nullable(Of Global.System.Guid)
        Get
            Return Me._clienteAccessControler
        End Get
        Set(ByVal value As Global.System.Nullable(Of Global.System.Guid))
            ' Nullable.Equals: Nothing equals only Nothing, and two HasValue Guids compare by
            ' value.
            If (Me._clienteAccessControler.Equals(value) = False) Then
                Me._clienteAccessControler = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bit NOT NULL maps to Boolean, so the flag is never Nothing; an unset instance reads False.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pedidoPagtoFinalizado", DbType:="Bit NOT NULL")> _
    Public Property pedidoPagtoFinalizado() As Boolean
        Get
            Return Me._pedidoPagtoFinalizado
        End Get
        Set(ByVal value As Boolean)
            If ((Me._pedidoPagtoFinalizado = value) = False) Then
                Me._pedidoPagtoFinalizado = value
            End If
        End Set
    End Property
End Class
