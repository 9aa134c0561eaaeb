''' <summary>
''' Erro de regra da loja, com a mensagem que a página exibe.
''' </summary>
Public Class NetstoreException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

End Class
