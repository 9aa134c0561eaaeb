' Replacement for SphinxClassLibrary: the search itself (see SphinxClient.vb).
Namespace SphinxClassLibrary

    Partial Public Class SphinxClient
        Public Function Query(ByVal queryText As String, ByVal index As String, ByVal comment As String) As Result
            Throw New NotImplementedException("searchd is not wired yet")
        End Function
    End Class

End Namespace
