''' <summary>
''' Holds one row of a LINQ to SQL stored-procedure result with three BigInt columns, each exposed
''' as Nullable(Of Long). LINQ to SQL fills the Storage fields directly, and the setters write only
''' on a change.
''' </summary>
Public Class nsp_ShopCart_GetPackageDataResult

    Private _itemVolumeCubado As System.Nullable(Of Long)

    Private _itemPesoCubadoAereo As System.Nullable(Of Long)

    Private _itemPesoCubadoTerrestre As System.Nullable(Of Long)

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' BigInt has the same range as Long, so every value read fits, and an empty column arrives as
    ''' Nothing rather than 0.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemVolumeCubado", DbType:="BigInt")>  _
    Public Property itemVolumeCubado() As System.Nullable(Of Long)
        Get
            Return Me._itemVolumeCubado
        End Get
        Set
            If (Me._itemVolumeCubado.Equals(value) = false) Then
                Me._itemVolumeCubado = value
             End If
        End Set
    End Property

    ''' <summary>
    ''' The class computes nothing from its three values and never compares itemPesoCubadoAereo with
    ''' itemPesoCubadoTerrestre.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemPesoCubadoAereo", DbType:="BigInt")>  _
    Public Property itemPesoCubadoAereo() As System.Nullable(Of Long)
        Get
            Return Me._itemPesoCubadoAereo
        End Get
        Set
            If (Me._itemPesoCubadoAereo.Equals(value) = false) Then
                Me._itemPesoCubadoAereo = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_itemPesoCubadoTerrestre", DbType:="BigInt")>  _
    Public Property itemPesoCubadoTerrestre() As System.Nullable(Of Long)
        Get
            Return Me._itemPesoCubadoTerrestre
        End Get
        Set
            If (Me._itemPesoCubadoTerrestre.Equals(value) = false) Then
                Me._itemPesoCubadoTerrestre = value
             End If
        End Set
    End Property
End Class
