''' <summary>
''' Holds one row of a LINQ to SQL stored-procedure result with an optional Day and two required
''' counts. The two count columns have spaces in their names, so the Name argument maps them onto
''' properties whose names use underscores.
''' </summary>
Public Class nsp_Statistics_GetDailyReportResult

    Private _Day As System.Nullable(Of Integer)

    Private _Unique_Users As Integer

    Private _Page_Views As Integer

    Public Sub New()
        MyBase.New
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Day", DbType:="Int")>  _
    Public Property Day() As System.Nullable(Of Integer)
        Get
            Return Me._Day
        End Get
        Set
            If (Me._Day.Equals(value) = false) Then
                Me._Day = value
             End If
        End Set
    End Property

    ''' <summary>
    ''' Name:="[Unique Users]" brackets the column name that contains a space, and without it LINQ
    ''' to SQL would match a column named Unique_Users.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Unique Users]", Storage:="_Unique_Users", DbType:="Int NOT NULL")>  _
    Public Property Unique_Users() As Integer
        Get
            Return Me._Unique_Users
        End Get
        Set
            If ((Me._Unique_Users = value)  _
                        = false) Then
                Me._Unique_Users = value
             End If
        End Set
    End Property

    ''' <summary>
    ''' Int NOT NULL maps to Integer, so an absent count can only appear as zero, never as Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Name:="[Page Views]", Storage:="_Page_Views", DbType:="Int NOT NULL")>  _
    Public Property Page_Views() As Integer
        Get
            Return Me._Page_Views
        End Get
        Set
            If ((Me._Page_Views = value)  _
                        = false) Then
                Me._Page_Views = value
             End If
        End Set
    End Property
End Class
