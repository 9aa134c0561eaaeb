''' <summary>
''' Holds one row of a LINQ to SQL stored-procedure result with four nullable Int columns: Year,
''' Month, UniqueUsers and PageViews. With no Name argument, each column is matched by its property
''' name. The setters use Equals and assign only when the value differs.
''' </summary>
Public Class nsp_Statistics_GetMonthlyReportResult

    Private _Year As System.Nullable(Of Integer)

    Private _Month As System.Nullable(Of Integer)

    Private _UniqueUsers As System.Nullable(Of Integer)

    Private _PageViews As System.Nullable(Of Integer)

    Public Sub New()
        MyBase.New
    End Sub

    ''' <summary>
    ''' Year and Month are separate nullable integers, and the class neither combines them into a
    ''' Date nor checks that Month lies between 1 and 12.
    ''' </summary>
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

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Month", DbType:="Int")>  _
    Public Property Month() As System.Nullable(Of Integer)
        Get
            Return Me._Month
        End Get
        Set
            If (Me._Month.Equals(value) = false) Then
                Me._Month = value
             End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the daily row's [Unique Users], this column name has no space and the type is
    ''' nullable, so it can hold Nothing where the daily row's Integer cannot.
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
