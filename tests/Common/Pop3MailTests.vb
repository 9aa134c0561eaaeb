Imports Valvadex.Netstore.Common

''' <summary>Against Debian's dovecot on 127.0.0.1:110, which test.sh starts with scripts/pop3.sh (user loja, password senha-pop3).</summary>
Public Class Pop3MailTests

    <Fact>
    Public Sub RightPasswordLogsOnAndAWrongOneIsRefused()
        Using pop As New Pop3Mail("127.0.0.1")
            Assert.True(pop.LogOn("loja", "senha-pop3"))
            ' LogOff returns the server's reply line.
            Assert.StartsWith("+OK", pop.LogOff())
        End Using
        Using pop As New Pop3Mail("127.0.0.1")
            ' A refused password returns False and does not throw.
            Assert.False(pop.LogOn("loja", "errada"))
        End Using
    End Sub

    <Fact>
    Public Sub NoServerFailsInTheConstructor()
        ' The constructor connects at once, so a host with no listener fails there.
        Assert.ThrowsAny(Of Net.Sockets.SocketException)(Function() New Pop3Mail("127.0.0.2"))
    End Sub

End Class
