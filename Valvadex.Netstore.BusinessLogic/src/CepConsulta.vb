' Looks up a zip code through the nsp_Busca_Cep stored procedure and keeps the address parts in
' per-thread shared fields. GetItem clears those fields and opens a NetstoreObjectsDataContext. It
' then calls the procedure with the fields as its remaining arguments and turns the procedure's
' return value into a Boolean. The seven read-only properties expose the same fields.
#Region "Imports"
Imports System.Data.SqlClient
Imports Valvadex.Netstore.Dal
#End Region

''' <summary>
''' All state is Shared per thread, so the address properties hold the result of the last GetItem
''' call on the current thread and should be read right after that call.
''' </summary>
Public Class CepConsulta

#Region "Attributes Fields"
    <ThreadStatic()> Private Shared m_CEP As String = String.Empty
    <ThreadStatic()> Private Shared m_TIPO As String = String.Empty
    <ThreadStatic()> Private Shared m_LOGRADOURO As String = String.Empty
    <ThreadStatic()> Private Shared m_COMPLEMENTO As String = String.Empty
    <ThreadStatic()> Private Shared m_BAIRRO As String = String.Empty
    <ThreadStatic()> Private Shared m_CIDADE As String = String.Empty
    <ThreadStatic()> Private Shared m_UF As String = String.Empty
#End Region

#Region "Properties Localizadora_rn"

    Public Shared Function GetItem(ByVal _zipCode As String) As Boolean

        ' Clearing first means any field the lookup leaves untouched reads as String.Empty, not a
        ' value from an earlier call on this thread.
        m_CEP = String.Empty
        m_TIPO = String.Empty
        m_LOGRADOURO = String.Empty
        m_COMPLEMENTO = String.Empty
        m_BAIRRO = String.Empty
        m_CIDADE = String.Empty
        m_UF = String.Empty
        Using _dbNetstore As New NetstoreObjectsDataContext
            ' The procedure call only reads, so change tracking is switched off before it runs.
            _dbNetstore.ObjectTrackingEnabled = False
            Try
                Dim _total As Integer
                _total = _dbNetstore.nsp_Busca_Cep(_zipCode _
                                                  , m_CEP _
                                                  , m_TIPO _
                                                  , m_LOGRADOURO _
                                                  , m_COMPLEMENTO _
                                                  , m_BAIRRO _
                                                  , m_CIDADE _
                                                  , m_UF)

                ' Only a return value of 0 gives True; any other value, such as 1 or -1, gives
                ' False.
                If (_total = 0) Then
                    Return True
                Else
                    Return False
                End If

            Catch ex As Exception
                ' Any failure, from the procedure call or from the context, is rethrown as
                ' ApplicationException with the original as InnerException, and the Using block
                ' still disposes the context.
                Throw New ApplicationException("Erro ao localizar o CEP.", ex)
            End Try
        End Using
    End Function

    Public Shared ReadOnly Property CEP() As String
        Get
            Return m_CEP
        End Get
    End Property

    Public Shared ReadOnly Property TIPO() As String
        Get
            Return m_TIPO
        End Get
    End Property

    Public Shared ReadOnly Property LOGRADOURO() As String
        Get
            Return m_LOGRADOURO
        End Get
    End Property

    Public Shared ReadOnly Property COMPLEMENTO() As String
        Get
            Return m_COMPLEMENTO
        End Get
    End Property

    Public Shared ReadOnly Property BAIRRO() As String
        Get
            Return m_BAIRRO
        End Get
    End Property
    Public Shared ReadOnly Property CIDADE() As String
        Get
            Return m_CIDADE
        End Get
    End Property
    Public Shared ReadOnly Property UF() As String
        Get
            Return m_UF
        End Get
    End Property
#End Region

End Class
