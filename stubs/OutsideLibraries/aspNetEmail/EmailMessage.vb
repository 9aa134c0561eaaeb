' Replacement for aspNetEmail's EmailMessage, which no registry here serves. Only the members this
' project calls; the sending is handed on to System.Net.Mail (an SMTP server, or a pickup folder).
' The SMTP port is System.Net.Mail's own: 25, or <system.net><mailSettings> in the configuration.

Namespace aspNetEmail

    Public Enum MailFormat
        Text = 0
        Html = 1
    End Enum

    Public Class SmtpProtocolException
        Inherits Exception

        Public Sub New(ByVal message As String, ByVal innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    Public Class EmailMessage
        Implements IDisposable

        Private _lastException As Exception

        Public Property Server As String
        Public Property Username As String
        Public Property Password As String
        Public Property CharSet As String = "UTF-8"
        Public Property CharSetHeader As String = "UTF-8"
        Public Property FromAddress As String
        Public Property FromName As String
        Public Property [To] As String
        Public Property Subject As String
        Public Property BodyFormat As MailFormat = MailFormat.Text
        Public Property Body As String
        Public Property ValidateAddress As Boolean = True
        Public Property MSPickupDirectory As String

        ''' <summary>Reads the appSettings aspNetEmail.Server, .Username, .Password and .MSPickupDirectory where present.</summary>
        Public Sub LoadFromConfig()
            Dim settings = ConfigurationManager.AppSettings
            If settings("aspNetEmail.Server") IsNot Nothing Then Server = settings("aspNetEmail.Server")
            If settings("aspNetEmail.Username") IsNot Nothing Then Username = settings("aspNetEmail.Username")
            If settings("aspNetEmail.Password") IsNot Nothing Then Password = settings("aspNetEmail.Password")
            If settings("aspNetEmail.MSPickupDirectory") IsNot Nothing Then MSPickupDirectory = settings("aspNetEmail.MSPickupDirectory")
        End Sub

        Public Function LastException() As Exception
            Return _lastException
        End Function

        ''' <summary>Sends through the SMTP server; False (with LastException) when it fails.</summary>
        Public Function Send() As Boolean
            Return Deliver(Function()
                               Dim client As New SmtpClient()
                               client.Host = Server
                               If Not String.IsNullOrEmpty(Username) Then client.Credentials = New NetworkCredential(Username, Password)
                               Return client
                           End Function)
        End Function

        ''' <summary>Writes the message as a .eml file into the pickup folder.</summary>
        Public Function SendToMSPickup() As Boolean
            Return Deliver(Function() New SmtpClient() With {.DeliveryMethod = SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = MSPickupDirectory})
        End Function

        Private Function Deliver(ByVal makeClient As Func(Of SmtpClient)) As Boolean
            _lastException = Nothing
            Try
                Using message As New MailMessage()
                    message.From = New MailAddress(FromAddress, FromName, Encoding.GetEncoding(CharSetHeader))
                    For Each address As String In [To].Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                        message.To.Add(address.Trim())
                    Next
                    message.Subject = Subject
                    message.SubjectEncoding = Encoding.GetEncoding(CharSetHeader)
                    message.HeadersEncoding = Encoding.GetEncoding(CharSetHeader)
                    message.Body = Body
                    message.BodyEncoding = Encoding.GetEncoding(CharSet)
                    message.IsBodyHtml = (BodyFormat = MailFormat.Html)
                    Using client As SmtpClient = makeClient()
                        client.Send(message)
                    End Using
                End Using
                Return True
            Catch ex As Exception
                _lastException = ex
                Return False
            End Try
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
