' Carries one result row of dbo.nsvw_Frete_Gratis_Regioes as a LINQ to SQL object with an Int
' identifier, a non-null Money amount and two text bounds of up to eight characters. The class
' name differs from the mapped name, which works because the Table attribute, not the class name,
' chooses the database object.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_Frete_Gratis_Regioes")> _
Public Class nsvw_Frete_Gratis_Regioe
    Private _freteRegiaoID As Integer

    Private _freteRegiaoMinCompra As Decimal

    Private _freteGratisCepIni As String

    Private _freteGratisCepFim As String

    Public Sub New()
        MyBase.New()
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoID", DbType:="Int NOT NULL")> _
    Public Property freteRegiaoID() As Integer
        Get
            Return Me._freteRegiaoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._freteRegiaoID = value) = False) Then
                Me._freteRegiaoID = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money NOT NULL maps to a plain Decimal, so a queried row always supplies an amount, while an
    ''' instance built directly holds 0D.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoMinCompra", DbType:="Money NOT NULL")> _
    Public Property freteRegiaoMinCompra() As Decimal
        Get
            Return Me._freteRegiaoMinCompra
        End Get
        Set(ByVal value As Decimal)
            If ((Me._freteRegiaoMinCompra = value) = False) Then
                Me._freteRegiaoMinCompra = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Both bounds are text, so any ordering between them is string ordering: "09000000" &lt;
    ''' "10000000" holds, but "9000000" sorts after "10000000", so numeric order matches only when
    ''' the strings have equal length.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteGratisCepIni", DbType:="VarChar(8) NOT NULL", CanBeNull:=False)> _
    Public Property freteGratisCepIni() As String
        Get
            Return Me._freteGratisCepIni
        End Get
        Set(ByVal value As String)
            ' Ordinal comparison, so "0100" and "100" differ and assigning one over the other is a
            ' change.
            If (String.Equals(Me._freteGratisCepIni, value) = False) Then
                Me._freteGratisCepIni = value
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteGratisCepFim", DbType:="VarChar(8) NOT NULL", CanBeNull:=False)> _
    Public Property freteGratisCepFim() As String
        Get
            Return Me._freteGratisCepFim
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._freteGratisCepFim, value) = False) Then
                Me._freteGratisCepFim = value
            End If
        End Set
    End Property
End Class
