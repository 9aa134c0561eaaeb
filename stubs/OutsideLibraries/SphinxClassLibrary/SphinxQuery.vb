' Replacement for SphinxClassLibrary: the search itself. The query goes to searchd as SphinxQL over
' the MySQL protocol (searchd's mysql41 listener on Host:Port), through the MySqlConnector package.
Imports MySqlConnector

Namespace SphinxClassLibrary

    Partial Public Class SphinxClient

        ''' <summary>Runs the query on the index and returns its matches, best first, with every attribute.</summary>
        Public Function Query(ByVal queryText As String, ByVal index As String, ByVal comment As String) As Result
            Dim sql As New StringBuilder("SELECT *, WEIGHT() AS sphinx_weight FROM ")
            sql.Append(index).Append(" WHERE MATCH(@query)")
            ' Only the relevance sort is applied. The attribute and time-segment sort modes of the
            ' Sphinx API add no ORDER BY here, so rows come in searchd's default order.
            If Sort = SortModes.Relevance Then sql.Append(" ORDER BY WEIGHT() DESC, id ASC")
            sql.Append(" LIMIT 0, ").Append(Limit)
            sql.Append(" OPTION max_matches=").Append(Math.Max(Limit, 1000))
            sql.Append(", ranker=").Append(Ranker.ToString().ToLowerInvariant().Replace("proximitybm25", "proximity_bm25"))
            If FieldsWeights.Count > 0 Then
                sql.Append(", field_weights=(").Append(String.Join(",", FieldsWeights.Select(Function(w) w.Key.ToLowerInvariant() & "=" & w.Value))).Append(")")
            End If
            If Not String.IsNullOrEmpty(comment) Then sql.Append(", comment=@comment")

            Dim result As New Result()
            Dim builder As New MySqlConnectionStringBuilder With {.Server = Host, .Port = CUInt(Port), .SslMode = MySqlSslMode.None, .Pooling = False}
            Using connection As New MySqlConnection(builder.ConnectionString)
                connection.Open()
                Using command As New MySqlCommand(sql.ToString(), connection)
                    command.Parameters.AddWithValue("@query", MatchText(queryText))
                    command.Parameters.AddWithValue("@comment", comment)
                    Using reader = command.ExecuteReader()
                        While reader.Read()
                            Dim found As New Match()
                            For i As Integer = 0 To reader.FieldCount - 1
                                Select Case reader.GetName(i).ToLowerInvariant()
                                    Case "id" : found.Id = Convert.ToInt64(reader.GetValue(i))
                                    Case "sphinx_weight" : found.Weight = Convert.ToInt32(reader.GetValue(i))
                                    Case Else : found.DicAttrValues(reader.GetName(i).ToLowerInvariant()) = New AttrValue(reader.GetValue(i))
                                End Select
                            Next
                            result.Matches.Add(found)
                        End While
                    End Using
                End Using
                Using meta As New MySqlCommand("SHOW META", connection)
                    Using reader = meta.ExecuteReader()
                        While reader.Read()
                            If reader.GetString(0) = "total" Then result.Total = CInt(reader.GetString(1))
                            If reader.GetString(0) = "total_found" Then result.TotalFound = CInt(reader.GetString(1))
                        End While
                    End Using
                End Using
            End Using
            Return result
        End Function

        ''' <summary>The query in SphinxQL's extended syntax for the client's match mode.</summary>
        Private Function MatchText(ByVal queryText As String) As String
            ' FullScan, which Sphinx runs without the query text, here matches the text like All,
            ' Boolean and Extended, which all pass it through unchanged.
            Select Case Mode
                Case MatchModes.Any
                    Return String.Join(" | ", queryText.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries))
                Case MatchModes.Phrase
                    Return """" & queryText.Replace("""", " ") & """"
                Case Else
                    Return queryText
            End Select
        End Function

    End Class

End Namespace
