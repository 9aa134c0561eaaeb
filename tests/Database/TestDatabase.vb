
''' <summary>
''' Test data set up and read back through the project's connection (the SQL Server stand-in);
''' values go as parameters @p0, @p1...
''' </summary>
Public Module TestDatabase

    Private Function NewCommand(ByVal connection As SqlConnection, ByVal sql As String, ByVal args() As Object) As SqlCommand
        Dim command As New SqlCommand(sql, connection)
        For i As Integer = 0 To args.Length - 1
            command.Parameters.AddWithValue("@p" & i, If(args(i), DBNull.Value))
        Next
        Return command
    End Function

    Public Function Execute(ByVal sql As String, ByVal ParamArray args() As Object) As Integer
        Using connection As New SqlConnection(ConfigurationManager.ConnectionStrings("NetstoreConnection").ConnectionString)
            connection.Open()
            Return NewCommand(connection, sql, args).ExecuteNonQuery()
        End Using
    End Function

    ''' <summary>
    ''' Inserts a row with the given columns (name, value, name, value...; a value of Nothing is left NULL); every other
    ''' NOT NULL column without a default (identity, computed and rowversion columns left out) gets its type's blank:
    ''' 0, false, '', now or a new GUID.
    ''' </summary>
    Public Sub InsertRow(ByVal table As String, ByVal ParamArray pairs() As Object)
        Dim names As New List(Of String), values As New List(Of String), args As New List(Of Object)
        For i = 0 To pairs.Length - 1 Step 2
            names.Add(CStr(pairs(i)).ToLowerInvariant())
            If pairs(i + 1) Is Nothing Then values.Add("NULL") : Continue For
            values.Add("@p" & args.Count)
            args.Add(pairs(i + 1))
        Next
        Dim blanks As New Dictionary(Of String, String) From {{"integer", "0"}, {"bigint", "0"}, {"smallint", "0"}, {"numeric", "0"}, {"double precision", "0"},
            {"boolean", "0"}, {"uuid", "NEWID()"}, {"date", "GETDATE()"}, {"timestamp without time zone", "GETDATE()"}, {"character varying", "''"}, {"character", "''"}, {"text", "''"}}
        Dim columns = CStr(Scalar("SELECT string_agg(CONCAT(column_name, ':', data_type), ',') FROM INFORMATION_SCHEMA.COLUMNS WHERE table_schema = 'dbo' " &
                                  "AND table_name = @p0 AND is_nullable = 'NO' AND column_default IS NULL AND is_identity = 'NO' AND is_generated = 'NEVER' " &
                                  "AND data_type <> 'bytea'", table.ToLowerInvariant()))
        For Each column In If(columns, "").Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(c) c.Split(":"c)).Where(Function(c) Not names.Contains(c(0)))
            names.Add(column(0))
            values.Add(blanks(column(1)))
        Next
        Execute("INSERT INTO " & table & " (" & String.Join(", ", names) & ") VALUES (" & String.Join(", ", values) & ")", args.ToArray())
    End Sub

    Public Function Scalar(ByVal sql As String, ByVal ParamArray args() As Object) As Object
        Using connection As New SqlConnection(ConfigurationManager.ConnectionStrings("NetstoreConnection").ConnectionString)
            connection.Open()
            Return NewCommand(connection, sql, args).ExecuteScalar()
        End Using
    End Function

End Module
