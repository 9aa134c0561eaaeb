''' <summary>
''' Exception that carries a message and sets Source to the name of the sender type.
''' </summary>
Friend Class CryptoException
    Inherits Exception

    Public Sub New(ByVal sender As Type, ByVal message As String)
        MyBase.New(message)

        MyBase.Source = sender.Name
    End Sub
End Class
