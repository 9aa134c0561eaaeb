''' <summary>
''' Test rows for the store area's tables, set up through the project's connection.
''' </summary>
Friend Module StoreData

    ''' <summary>
    ''' Inserts one row into a table: the columns named take the values given (name, value, name, value...),
    ''' every other NOT NULL column the database does not fill itself a plain value of its type.
    ''' </summary>
    Friend Sub AddRow(ByVal table As String, ByVal ParamArray columnsAndValues() As Object)
        Dim names As New List(Of String), values As New List(Of Object)
        For i As Integer = 0 To columnsAndValues.Length - 1 Step 2
            If columnsAndValues(i + 1) Is Nothing Then Continue For ' left NULL
            names.Add(CStr(columnsAndValues(i)).ToLowerInvariant())
            values.Add(columnsAndValues(i + 1))
        Next
        Dim required = TryCast(Scalar("SELECT string_agg(column_name || ':' || data_type, ',') FROM information_schema.columns " &
            "WHERE table_schema = 'dbo' AND table_name = @p0 AND is_nullable = 'NO' AND is_identity = 'NO' AND is_generated = 'NEVER' " &
            "AND column_default IS NULL AND data_type <> 'bytea'", table.ToLowerInvariant()), String)
        For Each column In If(required, "").Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(c) c.Split(":"c))
            If names.Contains(column(0)) Then Continue For
            names.Add(column(0))
            Select Case column(1)
                Case "boolean" : values.Add(False)
                Case "uuid" : values.Add(Guid.Empty)
                Case "date", "timestamp without time zone" : values.Add(New Date(2000, 1, 1))
                Case "character", "character varying", "text" : values.Add("")
                Case Else : values.Add(0)
            End Select
        Next
        Execute(String.Format("INSERT INTO {0} ({1}) VALUES ({2})", table, String.Join(", ", names),
                              String.Join(", ", names.Select(Function(n, i) "@p" & i))), values.ToArray())
    End Sub

    ''' <summary>The values of a column in the order of another, joined by "|".</summary>
    Friend Function ColumnValues(ByVal table As String, ByVal name As String, ByVal orderBy As String) As String
        Return TryCast(Scalar(String.Format("SELECT string_agg(CAST({1} AS varchar(500)), '|' ORDER BY {2}) FROM {0}", table, name, orderBy)), String)
    End Function

End Module
