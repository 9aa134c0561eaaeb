''' <summary>
''' Test rows for the store area's tables, set up through the project's connection.
''' </summary>
Friend Module StoreData

    ''' <summary>The values of a column in the order of another, joined by "|".</summary>
    Friend Function ColumnValues(ByVal table As String, ByVal name As String, ByVal orderBy As String) As String
        Return TryCast(Scalar(String.Format("SELECT string_agg(CAST({1} AS varchar(500)), '|' ORDER BY {2}) FROM {0}", table, name, orderBy)), String)
    End Function

End Module
