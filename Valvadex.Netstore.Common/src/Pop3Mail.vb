Imports System.Net.Sockets

''' <summary>
''' A POP3 client that only tests a login and then quits. The connection opens in the
''' constructor and is closed by Dispose.
''' </summary>
Public Class Pop3Mail
    Implements IDisposable

#Region " Private Variables "
    Private _sns As NetworkStream
    Private _stc As New TcpClient
    Private _cnct As Boolean
#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Connect a POP3Mail client to your server name.
    ''' </summary>
    ''' <param name="serverName">String. The pop3 mail server where the mailbox resides.</param>
    Public Sub New(ByVal serverName As String)

        Try
            ' Connects to port 110 without TLS. On a connection failure the client is closed and
            ' the exception propagates out of New. _cnct stays False unless the greeting starts with
            ' "+OK".
            _stc.Connect(serverName, 110)
            _sns = _stc.GetStream()
            If Left(GetData(), 3) = "+OK" Then _cnct = True
        Catch
            _stc.Close()
            Throw
        Finally
        End Try

    End Sub


    ''' <summary>
    ''' Send a user and password to try the pop3 mail box service logon.
    ''' </summary>
    ''' <param name="user">String. The user name.</param>
    ''' <param name="password">String. Your password.</param>
    Public Function LogOn(ByVal user As String, ByVal password As String) As Boolean

        Dim Data As String

        LogOn = False

        If _cnct Then

            ' Sends USER, and sends PASS only after the server accepts the user name. Any
            ' reply that does not start with "+OK" returns False.
            Data = SendCmd("user " & user)
            If Left(Data, 3) = "+OK" Then
                Data = SendCmd("pass " & password)
                If Left(Data, 3) = "+OK" Then LogOn = True Else Exit Function

            End If

        End If

    End Function


    ''' <summary>
    ''' Stop all service from the mailbox service.
    ''' </summary>
    Public Function LogOff() As String
        LogOff = String.Empty
        If _cnct Then
            ' Returns the server reply to QUIT, or an empty string when the greeting was not
            ' +OK.
            LogOff = SendCmd("QUIT")
        End If
    End Function

#End Region

#Region " Private Methods "

    Private Function SendCmd(ByVal Cmd As String) As String

        Dim data As [Byte]() = System.Text.Encoding.ASCII.GetBytes(Cmd & ControlChars.CrLf)
        _sns.Write(data, 0, data.Length)
        Return GetData()

    End Function

    Private Function GetData() As String

        ' VB array bounds are inclusive, so this holds ReceiveBufferSize + 1 bytes. One Read
        ' returns whatever has arrived, and unfilled bytes decode as NUL characters after the
        ' reply.
        Dim data(_stc.ReceiveBufferSize) As [Byte]
        _sns.Read(data, 0, data.Length)
        Return System.Text.Encoding.ASCII.GetString(data)

    End Function

#End Region

#Region " IDisposable Support "

    Private disposedValue As Boolean        ' To detect redundant calls

    ''' <summary>
    ''' disposing is not checked. The stream and the client are both closed on the first call
    ''' only.
    ''' </summary>
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If Not _sns Is Nothing Then _sns.Dispose()
            _stc.Close()
        End If
        Me.disposedValue = True
    End Sub

    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

End Class
