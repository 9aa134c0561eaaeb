' Maps each row of the view dbo.nsvw_ProdutosRatingClientes onto one object holding a produtoID
' and its Rating. LINQ to SQL writes the Storage fields directly.
Imports System.Data.Linq.Mapping
Imports System.Data.Linq

 
<Table(Name:="dbo.nsvw_ProdutosRatingClientes")> _
Public Class nsvw_ProdutosRatingCliente
    
    Private _produtoID As Integer
    
    Private _Rating As System.Nullable(Of Decimal)
    
    Public Sub New()
        MyBase.New
    End Sub
    
    <Column(Storage:="_produtoID", DbType:="Int NOT NULL")> _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set
            If ((Me._produtoID = value)  _
                        = false) Then
                Me._produtoID = value
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Rating is stored as Money, so it keeps four decimal places. It may be NULL, which reads here
    ''' as Nothing.
    ''' </summary>
    <Column(Storage:="_Rating", DbType:="Money")> _
    Public Property Rating() As System.Nullable(Of Decimal)
        Get
            Return Me._Rating
        End Get
        Set
            If (Me._Rating.Equals(value) = false) Then
                Me._Rating = value
            End If
        End Set
    End Property
End Class
