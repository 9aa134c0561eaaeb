''' <summary>
''' Holds one row of a LINQ to SQL stored-procedure result with three nullable Int columns, Year,
''' UniqueUsers and PageViews, each matched to a column of the same name. LINQ to SQL writes the
''' Storage fields directly, and the setters assign only on a change.
''' </summary>
Public Class nsp_Statistics_GetYearlyReportResult

    Private _Year As System.Nullable(Of Integer)

    Private _UniqueUsers As System.Nullable(Of Integer)

    Private _PageViews As System.Nullable(Of Integer)

    Public Sub New()
        MyBase.New
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Year", DbType:="Int")>  _
    Public Property Year() As System.Nullable(Of Integer)
        Get
            Return Me._Year
        End Get
        Set
            If (Me._Year.Equals(value) = false) Then
                Me._Year = value
             End If
        End Set
    End Property

    ''' <summary>
    ''' An empty UniqueUsers or PageViews arrives as Nothing, and VB arithmetic with an empty
    ''' Nullable yields Nothing, so totals over several rows must test HasValue.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_UniqueUsers", DbType:="Int")>  _
    Public Property UniqueUsers() As System.Nullable(Of Integer)
        Get
            Return Me._UniqueUsers
        End Get
        Set
            If (Me._UniqueUsers.Equals(value) = false) Then
                Me._UniqueUsers = value
             End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_PageViews", DbType:="Int")>  _
    Public Property PageViews() As System.Nullable(Of Integer)
        Get
            Return Me._PageViews
        End Get
        Set
            If (Me._PageViews.Equals(value) = false) Then
                Me._PageViews = value
             End If
        End Set
    End Property
End Class
