Imports Valvadex.Netstore.Dal

Public Class StoreSecurity
#Region " Private Members "
    ''' <summary>
    ''' Each field is ThreadStatic, so every thread has its own copy; a thread that never called
    ''' GetClientData sees 0, False or Nothing.
    ''' </summary>
    <ThreadStatic()> Private Shared m_ClienteId As Integer
    <ThreadStatic()> Private Shared m_ClientePerfilId As Integer
    <ThreadStatic()> Private Shared m_ClientePassword As String
    <ThreadStatic()> Private Shared m_ClienteNome As String
    <ThreadStatic()> Private Shared m_ClienteTipoPessoa As String
    <ThreadStatic()> Private Shared m_ClienteAgendaLembrar As Boolean
    <ThreadStatic()> Private Shared m_ClienteAgendaDias As Integer
    <ThreadStatic()> Private Shared m_ClienteBloqueado As Boolean
    <ThreadStatic()> Private Shared m_ClienteAprovado As Boolean
    <ThreadStatic()> Private Shared m_ErrorMessage As String

    ''' <summary>
    ''' Loads the client whose email equals userName into the current thread's fields, which the
    ''' read-only properties below then expose.
    ''' </summary>
    Public Shared Sub GetClientData(ByVal userName As String)
        ' All fields are reset first, so a missing client or a failed query never leaves another
        ' user's data on this thread; AgendaDias defaults to 10.
        m_ClienteId = 0
        m_ClientePerfilId = 0
        m_ClientePassword = String.Empty
        m_ClienteNome = String.Empty
        m_ClienteTipoPessoa = String.Empty
        m_ClienteAgendaLembrar = False
        m_ClienteAgendaDias = 10
        m_ClienteBloqueado = False
        m_ClienteAprovado = False
        ' Declare managed data object.
        Using db As New NetstoreObjectsDataContext()
            Try
                Dim cliente = (From c In db.Tb_Clientes _
                Where c.clienteEmail = userName _
                 Select c).FirstOrDefault()
                ' Verify result.
                If Not cliente Is Nothing Then
                    ' Get actual ojbect.
                    m_ClienteId = cliente.clienteID
                    m_ClientePerfilId = cliente.clientePerfilID
                    m_ClientePassword = cliente.clientePswd
                    m_ClienteNome = cliente.clienteNome
                    m_ClienteTipoPessoa = CStr(cliente.clienteTipoPessoa)
                    m_ClienteAgendaLembrar = cliente.clienteAgLembrar
                    m_ClienteAgendaDias = cliente.clienteAgLembrarDias
                    m_ClienteBloqueado = cliente.clienteBloqueado
                    m_ClienteAprovado = cliente.clienteAprovado
                    m_ErrorMessage = String.Empty
                Else
                    ' not found.
                    m_ErrorMessage = "Usuário não localizado."
                End If
            Catch ex As Exception
                ' set error message.
                m_ErrorMessage = "Erro interno ao ler dados do cliente."
                ' The fields keep the defaults set above, and the caller gets the wrapped
                ' exception plus a fixed message in ErrorMessage.
                Throw New ApplicationException("Could not complete a call to method GetClientData.", ex)
            End Try
        End Using
    End Sub
#End Region

#Region " Public Shared Properties "
    ''' <summary>
    ''' Holds the result of the last GetClientData on this thread: empty after success, or a
    ''' message.
    ''' </summary>
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property
    ''' <summary>
    ''' 0 means no client was loaded on this thread, either not found or not yet requested.
    ''' </summary>
    Public Shared ReadOnly Property ClienteId() As Integer
        Get
            Return m_ClienteId
        End Get
    End Property
    Public Shared ReadOnly Property ClientePerfilId() As Integer
        Get
            Return m_ClientePerfilId
        End Get
    End Property
    Public Shared ReadOnly Property ClientePassword() As String
        Get
            Return m_ClientePassword
        End Get
    End Property

    Public Shared ReadOnly Property ClienteNome() As String
        Get
            Return m_ClienteNome
        End Get
    End Property

    Public Shared ReadOnly Property ClienteTipoPessoa() As String
        Get
            Return m_ClienteTipoPessoa
        End Get
    End Property

    Public Shared ReadOnly Property ClienteAgendaLembrar() As Boolean
        Get
            Return m_ClienteAgendaLembrar
        End Get
    End Property

    Public Shared ReadOnly Property ClienteAprovado() As Boolean
        Get
            Return m_ClienteAprovado
        End Get
    End Property

    Public Shared ReadOnly Property ClienteBloqueado() As Boolean
        Get
            Return m_ClienteBloqueado
        End Get
    End Property

    ''' <summary>
    ''' Falls back to 10 when no client was found, but is 0 on a thread that never called
    ''' GetClientData.
    ''' </summary>
    Public Shared ReadOnly Property ClienteAgendaDias() As Integer
        Get
            Return m_ClienteAgendaDias
        End Get
    End Property

#End Region
End Class
