Imports System.Configuration
Imports System.Data.SqlClient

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

    Public Function Scalar(ByVal sql As String, ByVal ParamArray args() As Object) As Object
        Using connection As New SqlConnection(ConfigurationManager.ConnectionStrings("NetstoreConnection").ConnectionString)
            connection.Open()
            Return NewCommand(connection, sql, args).ExecuteScalar()
        End Using
    End Function

End Module
