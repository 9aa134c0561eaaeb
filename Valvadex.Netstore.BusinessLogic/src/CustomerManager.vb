' Wraps customer records, delivery address-book entries and per-user personalization data for
' callers, using LINQ to SQL through NetstoreObjectsDataContext and queries delegated to
' QueriesUtility. Each method that reaches the database opens its own context and disposes it
' before returning, so returned entities are no longer attached to any context. Most writes report
' their outcome through a return code or Boolean plus the per-thread ErrorMessage, and log caught
' exceptions through Elmah's ErrorSignal rather than rethrowing them. The access-control GUID
' links the update methods to GetUserProfilerToService: changing or clearing a customer's code
' evicts the cached personalization entry keyed on the old code.
Imports Valvadex.Netstore.Dal
Imports System.Data.Linq.SqlClient
Imports System.Linq.Expressions
Imports Elmah

Imports Microsoft.Practices.EnterpriseLibrary.Caching

Imports Valvadex.Netstore.Common

''' <summary>
''' Holds no instance state; callers use the Shared members directly, and the only shared state is
''' the per-thread message field.
''' </summary>
Public Class CustomerManager

#Region " Private Members "

    ''' <summary>
    ''' One value per thread, so per request. It holds the message left by the last method that set
    ''' it on this thread. Several methods never set it, and some set it only on some paths.
    ''' </summary>
    <ThreadStatic()> Private Shared m_ErrorMessage As String

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' Read it on the same thread right after the call it describes, because a later call on that
    ''' thread may overwrite it or leave an older message in place.
    ''' </summary>
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Loads one customer by id with change tracking off, so the returned entity is detached once
    ''' the context is disposed and cannot be saved through this context.
    ''' </summary>
    Public Shared Function GetItem(ByVal _clienteID As Integer) As Tb_Cliente

        Using dc As New NetstoreObjectsDataContext

            ' Turning tracking off makes the read cheaper, and it is safe here because this
            ' context never calls SubmitChanges.
            dc.ObjectTrackingEnabled = False

            Try

                Dim _customer As Tb_Cliente = QueriesUtility.GetCustomer(dc, _clienteID)
                Return _customer

            Catch ex As Exception
                ' Any query failure reaches the caller wrapped in an ApplicationException, with
                ' the original kept as InnerException; nothing is logged and ErrorMessage is not
                ' set.
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try

        End Using

    End Function

    ''' <summary>
    ''' Returns True when the email is free to register, meaning the lookup found no customer for
    ''' it.
    ''' </summary>
    Public Shared Function EmailCheck(ByVal _userEmail As String) As Boolean
        Dim _isValid As Boolean = False
        Using dc As New NetstoreObjectsDataContext
            dc.ObjectTrackingEnabled = False
            Try
                Dim _userId As Integer = QueriesUtility.GetClienteIdByEmail(dc, _userEmail)
                ' A lookup result of 0 is treated as "no customer found". For example, 0 gives
                ' True (available) and 57 gives False (already used).
                _isValid = If(_userId = 0, True, False)
            Catch ex As Exception
                ' A failed query also returns False, so callers cannot tell "email taken" apart
                ' from "database error" by the result alone; the exception is only logged.
                _isValid = False
                ErrorSignal.FromCurrentContext.Raise(ex)
            End Try
            Return _isValid
        End Using
    End Function

    ''' <summary>
    ''' Same availability check used when editing: the lookup is also given the customer's own id,
    ''' so the query can exclude that customer's current email.
    ''' </summary>
    Public Shared Function EmailCheck(ByVal _clienteID As Integer, ByVal _userEmail As String) As Boolean
        Dim _isValid As Boolean = False
        Using dc As New NetstoreObjectsDataContext
            dc.ObjectTrackingEnabled = False
            Try
                Dim _userId As Integer = QueriesUtility.GetClienteIdByEmailClienteId(dc, _clienteID, _userEmail)
                _isValid = If(_userId = 0, True, False)
            Catch ex As Exception
                _isValid = False
                ErrorSignal.FromCurrentContext.Raise(ex)
            End Try
            Return _isValid
        End Using
    End Function

    ''' <summary>
    ''' Availability check for a CPF/CNPJ document number, using the same rules as EmailCheck: True
    ''' only when the lookup returns 0, and False on a match or on any exception.
    ''' </summary>
    Public Shared Function CpfCnpjCheck(ByVal _userCpfCnpj As String) As Boolean
        Dim _isValid As Boolean = False
        Using dc As New NetstoreObjectsDataContext
            dc.ObjectTrackingEnabled = False
            Try
                Dim _userId As Integer = QueriesUtility.GetClienteIdByCpfCnpj(dc, _userCpfCnpj)
                _isValid = If(_userId = 0, True, False)
            Catch ex As Exception
                _isValid = False
                ErrorSignal.FromCurrentContext.Raise(ex)
            End Try
            Return _isValid
        End Using
    End Function

    ''' <summary>
    ''' Edit-time variant that passes the customer's own id to the lookup, following the same
    ''' True/False and logging rules as the other checks.
    ''' </summary>
    Public Shared Function CpfCnpjCheck(ByVal _clienteID As Integer, ByVal _userCpfCnpj As String) As Boolean
        Dim _isValid As Boolean = False
        Using dc As New NetstoreObjectsDataContext
            dc.ObjectTrackingEnabled = False
            Try
                Dim _userId As Integer = QueriesUtility.GetClienteIdByCpfCnpjClienteId(dc, _clienteID, _userCpfCnpj)
                _isValid = If(_userId = 0, True, False)
            Catch ex As Exception
                _isValid = False
                ErrorSignal.FromCurrentContext.Raise(ex)
            End Try
            Return _isValid
        End Using
    End Function

    ''' <summary>
    ''' Inserts a new customer and returns the id assigned by the database. A Nothing argument
    ''' returns -2 and sets ErrorMessage. A save failure is logged and then rethrown, so on that
    ''' path the caller gets the exception instead of a code.
    ''' </summary>
    Public Shared Function InsertItem(ByVal m_newCustomer As Tb_Cliente) As Integer
        Dim _newCostumerId As Integer = -1

        If m_newCustomer IsNot Nothing Then
            ' Try to save the customer
            Using dc As New NetstoreObjectsDataContext
                Try

                    dc.Tb_Clientes.InsertOnSubmit(m_newCustomer)
                    ' After SubmitChanges, LINQ to SQL copies the generated key back into the
                    ' entity, and the next line reads the id from there.
                    dc.SubmitChanges()
                    _newCostumerId = m_newCustomer.clienteID
                    m_ErrorMessage = String.Empty

                Catch ex As Exception

                    ' There was a problem saving the customer

                    ' Log the exception
                    ErrorSignal.FromCurrentContext.Raise(ex)

                    ' A bare Throw rethrows the same exception with its original stack trace,
                    ' after Elmah has already logged it.
                    Throw

                End Try
            End Using
        Else
            ' -2 is the code for missing input. UpdateItem and InsertAddressBookItem return the
            ' same value for the same case.
            _newCostumerId = -2
            m_ErrorMessage = "Dados incompletos para o cadastro."
        End If

        Return _newCostumerId

    End Function

    ''' <summary>
    ''' Overwrites an existing customer, matched by clienteID, with the values of the passed object.
    ''' It returns the id on success, -2 for Nothing, -3 when no row matches, and -1 when an
    ''' exception is caught and logged.
    ''' </summary>
    Public Shared Function UpdateItem(ByVal m_oldCustomer As Tb_Cliente) As Integer

        Dim _CostumerId As Integer = -1

        If m_oldCustomer IsNot Nothing Then
            ' A tracked context is required here because the loaded row is changed and then saved.
            ' The Finally block disposes it instead of a Using block.
            Dim dc As New NetstoreObjectsDataContext
            ' Try to save the customer
            Try

                ' Reloads the stored row instead of attaching the caller's object, so only the
                ' fields assigned below change. Columns not listed, such as clienteParceiroID and
                ' UserId, keep their stored values.
                Dim _submitCustomer As Tb_Cliente = dc.Tb_Clientes.Where(Function(c) c.clienteID = m_oldCustomer.clienteID).Select(Function(c) c).FirstOrDefault()
                If _submitCustomer IsNot Nothing Then

                    _submitCustomer.profissaoID = m_oldCustomer.profissaoID
                    _submitCustomer.clientePerfilID = m_oldCustomer.clientePerfilID

                    ' Both the access and change timestamps take the server's current local time;
                    ' the caller's values for these two fields are ignored.
                    _submitCustomer.clienteDataAcesso = DateTime.Now
                    _submitCustomer.clienteDataAlt = DateTime.Now

                    _submitCustomer.clienteApelido = m_oldCustomer.clienteApelido
                    _submitCustomer.clienteContato = m_oldCustomer.clienteContato
                    _submitCustomer.clienteCpfCnpj = m_oldCustomer.clienteCpfCnpj

                    _submitCustomer.clienteEmail = m_oldCustomer.clienteEmail

                    _submitCustomer.clienteEndTipo = m_oldCustomer.clienteEndTipo
                    _submitCustomer.clienteEndBairro = m_oldCustomer.clienteEndBairro
                    _submitCustomer.clienteEndCEP = m_oldCustomer.clienteEndCEP
                    _submitCustomer.clienteEndCidade = m_oldCustomer.clienteEndCidade
                    _submitCustomer.clienteEndCompl = m_oldCustomer.clienteEndCompl
                    _submitCustomer.clienteEndNumero = m_oldCustomer.clienteEndNumero
                    _submitCustomer.clienteEndPais = m_oldCustomer.clienteEndPais
                    _submitCustomer.clienteEndRua = m_oldCustomer.clienteEndRua
                    _submitCustomer.clienteEndUF = m_oldCustomer.clienteEndUF

                    _submitCustomer.clienteEnviarNews = m_oldCustomer.clienteEnviarNews
                    _submitCustomer.clienteEnviarSms = m_oldCustomer.clienteEnviarSms

                    _submitCustomer.clienteFoneCel = m_oldCustomer.clienteFoneCel
                    _submitCustomer.clienteFoneCom = m_oldCustomer.clienteFoneCom
                    _submitCustomer.clienteFoneRes = m_oldCustomer.clienteFoneRes

                    _submitCustomer.clienteInfoAdicional = m_oldCustomer.clienteInfoAdicional
                    _submitCustomer.clienteIP = m_oldCustomer.clienteIP
                    _submitCustomer.clienteNome = m_oldCustomer.clienteNome

                    _submitCustomer.clienteNomeFantasia = m_oldCustomer.clienteNomeFantasia
                    ' The password column is copied exactly as the caller supplies it, with no
                    ' transformation here.
                    _submitCustomer.clientePswd = m_oldCustomer.clientePswd
                    _submitCustomer.clienteRgIE = m_oldCustomer.clienteRgIE

                    _submitCustomer.clienteSessionID = m_oldCustomer.clienteSessionID

                    _submitCustomer.clienteTipoPessoa = m_oldCustomer.clienteTipoPessoa
                    _submitCustomer.clienteTipoTributacao = m_oldCustomer.clienteTipoTributacao
                    _submitCustomer.clienteSexo = m_oldCustomer.clienteSexo
                    _submitCustomer.clienteNascimento = m_oldCustomer.clienteNascimento
                    ' Every successful update marks the customer as not approved, whatever value
                    ' the caller passed.
                    _submitCustomer.clienteAprovado = False

                    _submitCustomer.clienteAccessControler = m_oldCustomer.clienteAccessControler

                    dc.SubmitChanges()
                    _CostumerId = m_oldCustomer.clienteID
                    m_ErrorMessage = String.Empty
                Else
                    ' -3 appears only in this method and means the id was valid input but matched
                    ' no stored customer.
                    _CostumerId = -3
                    m_ErrorMessage = "Cadastro não localizado para alteração."
                End If

            Catch ex As Exception

                ' There was a problem updating the customer

                ErrorSignal.FromCurrentContext.Raise(ex)
                ' After a caught failure the return value stays at its initial -1, and callers
                ' should rely on ErrorMessage for the reason.
                m_ErrorMessage = "Erro interno ao atualizar dados do cadastro."

            Finally
                dc.Dispose()
            End Try
        Else
            _CostumerId = -2
            m_ErrorMessage = "Dados incompletos para o cadastro."
        End If

        Return _CostumerId

    End Function

#Region " Address Book Manager "

    ''' <summary>
    ''' Adds a delivery address and returns its generated id. It returns -2 for Nothing and -1 on a
    ''' failed save, in which case ErrorMessage is set and the exception is logged.
    ''' </summary>
    Public Shared Function InsertAddressBookItem(ByVal _newAddressBook As Tb_Clientes_Enderecos_Entrega) As Integer
        Dim _newAddressBookItemId As Integer = -1

        If _newAddressBook IsNot Nothing Then
            Using dc As New NetstoreObjectsDataContext
                Try

                    dc.Tb_Clientes_Enderecos_Entregas.InsertOnSubmit(_newAddressBook)
                    dc.SubmitChanges()
                    _newAddressBookItemId = _newAddressBook.clienteEnderecoEntregaID
                    m_ErrorMessage = String.Empty

                Catch ex As Exception
                    ' A duplicate is recognised only by the lowercase word "duplicate" in the
                    ' exception message, because IndexOf here is case-sensitive. That case gets a
                    ' specific message telling the user the address is already in their address
                    ' book.
                    If (ex.Message.IndexOf("duplicate") >= 0) Then
                        m_ErrorMessage = "O endereço de entrega informado já consta no seu catálogo de endereços."
                    Else
                        m_ErrorMessage = "Erro interno ao salvar dados do cadastro."
                    End If
                    ErrorSignal.FromCurrentContext.Raise(ex)
                End Try
            End Using
        Else
            _newAddressBookItemId = -2
            m_ErrorMessage = "Dados incompletos para o cadastro."
        End If

        Return _newAddressBookItemId

    End Function

    ''' <summary>
    ''' Returns the customer's delivery addresses as a list. It returns Nothing only when the query
    ''' helper itself returns Nothing, and wraps any exception in an ApplicationException.
    ''' </summary>
    Public Shared Function GetAddressBookList(ByVal _clienteID As Integer) As IList(Of Tb_Clientes_Enderecos_Entrega)

        Dim _addressBookList As IList(Of Tb_Clientes_Enderecos_Entrega) = Nothing

        Using dc As New NetstoreObjectsDataContext

            dc.ObjectTrackingEnabled = False

            Try

                Dim _addressBook As IQueryable(Of Tb_Clientes_Enderecos_Entrega) = QueriesUtility.GetCustomerAddressBook(dc, _clienteID)

                If _addressBook IsNot Nothing Then
                    ' ToList runs the query while the context is still open. Returning the
                    ' IQueryable directly would defer execution until after the Using block had
                    ' disposed the context.
                    _addressBookList = _addressBook.ToList()
                Else
                    _addressBookList = Nothing
                End If

            Catch ex As Exception
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try

        End Using

        Return _addressBookList

    End Function

    ''' <summary>
    ''' Deletes one address only if it belongs to the given customer. Non-positive ids return False
    ''' without touching the database.
    ''' </summary>
    Public Shared Function DeleteAddressBookItem(ByVal _clienteID As Integer, ByVal _clienteEnderecoEntregaID As Integer) As Boolean

        If _clienteID <= 0 OrElse _clienteEnderecoEntregaID <= 0 Then
            Return False
        End If

        Using dc As New NetstoreObjectsDataContext
            Try

                ' Filtering on both clienteID and the address id stops a customer from deleting
                ' another customer's address by guessing its id.
                Dim _customerAddressBook As Tb_Clientes_Enderecos_Entrega = dc.Tb_Clientes_Enderecos_Entregas.Where(Function(i) i.clienteID = _clienteID AndAlso i.clienteEnderecoEntregaID = _clienteEnderecoEntregaID).Select(Function(i) i).FirstOrDefault
                If _customerAddressBook IsNot Nothing Then
                    dc.Tb_Clientes_Enderecos_Entregas.DeleteOnSubmit(_customerAddressBook)
                    dc.SubmitChanges()
                End If

                ' True is also returned when no matching row exists, so True means "no such
                ' address remains", not "a row was removed".
                Return True

            Catch ex As Exception
                ' Unlike the other methods, this path stores the raw exception text in
                ' ErrorMessage and does not log through Elmah.
                m_ErrorMessage = ex.Message
                Return False
            End Try

        End Using

    End Function

    ''' <summary>
    ''' Copies the editable address fields onto the stored row matched by customer id and address
    ''' id. It returns True on success and False when the input is Nothing or the save fails.
    ''' </summary>
    Public Shared Function UpdateAddressBookItem(ByVal _addressBookToUpdate As Tb_Clientes_Enderecos_Entrega) As Boolean

        If _addressBookToUpdate IsNot Nothing Then
            Using dc As New NetstoreObjectsDataContext
                ' Try to save the customer
                Try

                    ' Single throws when no row matches, or when more than one does. Either way
                    ' control goes to the Catch block with the generic error message, so the
                    ' Nothing check below is not reached for a missing row.
                    Dim _clienteEndereco As Tb_Clientes_Enderecos_Entrega = (From a In dc.Tb_Clientes_Enderecos_Entregas
                                                                       Where a.clienteID = _addressBookToUpdate.clienteID And
                                                                             a.clienteEnderecoEntregaID = _addressBookToUpdate.clienteEnderecoEntregaID
                                                                       Select a).Single()
                    If _clienteEndereco IsNot Nothing Then

                        _clienteEndereco.clienteEndEntregaBairro = _addressBookToUpdate.clienteEndEntregaBairro
                        _clienteEndereco.clienteEndEntregaCEP = _addressBookToUpdate.clienteEndEntregaCEP
                        _clienteEndereco.clienteEndEntregaCEPvalido = _addressBookToUpdate.clienteEndEntregaCEPvalido
                        _clienteEndereco.clienteEndEntregaCidade = _addressBookToUpdate.clienteEndEntregaCidade
                        _clienteEndereco.clienteEndEntregaCompl = _addressBookToUpdate.clienteEndEntregaCompl
                        _clienteEndereco.clienteEndEntregaEstado = _addressBookToUpdate.clienteEndEntregaEstado
                        _clienteEndereco.clienteEndEntregaIdent = _addressBookToUpdate.clienteEndEntregaIdent
                        _clienteEndereco.clienteEndEntregaLogradouro = _addressBookToUpdate.clienteEndEntregaLogradouro
                        _clienteEndereco.clienteEndEntregaNome = _addressBookToUpdate.clienteEndEntregaNome
                        _clienteEndereco.clienteEndEntregaNumero = _addressBookToUpdate.clienteEndEntregaNumero
                        _clienteEndereco.clienteEndEntregaPais = _addressBookToUpdate.clienteEndEntregaPais
                        _clienteEndereco.clienteEndEntregaReferencia = _addressBookToUpdate.clienteEndEntregaReferencia
                        _clienteEndereco.clienteEndEntregaTelefone = _addressBookToUpdate.clienteEndEntregaTelefone
                        _clienteEndereco.clienteEndEntregaTipo = _addressBookToUpdate.clienteEndEntregaTipo

                        dc.SubmitChanges()

                    End If

                    ' The message is cleared only on the success path. The failure paths below set
                    ' their own text.
                    m_ErrorMessage = String.Empty

                    Return True

                Catch ex As Exception

                    ' Assigning to the function name sets the value returned when the method falls
                    ' off its end after the Catch block.
                    UpdateAddressBookItem = False

                    If (ex.Message.IndexOf("duplicate") >= 0) Then
                        m_ErrorMessage = "O endereço de entrega informado já consta no seu catálogo de endereços."
                    Else
                        m_ErrorMessage = "Erro interno ao atualizar os dados do cadastro."
                    End If
                    ' Log the exception
                    ErrorSignal.FromCurrentContext.Raise(ex)

                End Try
            End Using
        Else
            UpdateAddressBookItem = False
            m_ErrorMessage = "Dados incompletos para o cadastro."
        End If

    End Function

#End Region

#Region " Controle de acesso por primeiro pedido "

    ''' <summary>
    ''' Replaces or clears the customer's access-control GUID. An empty or Nothing code stores
    ''' Nothing, and any other string must parse as a GUID.
    ''' </summary>
    Public Shared Function RemoveAccessControler(ByVal _clienteID As Integer, ByVal _accessControler As String) As Boolean

        Using dc As New NetstoreObjectsDataContext
            Try

                ' A tracked query is needed because the row is modified and saved in the same
                ' context.
                Dim _tbCliente As Tb_Cliente = (From c In dc.Tb_Clientes _
                                                Where c.clienteID = _clienteID _
                                                Select c).FirstOrDefault()

                If (_tbCliente IsNot Nothing) Then

                    ' The old code's copy in GetUserProfilerToService's cache goes, so it stops resolving.
                    CacheFactory.GetCacheManager("Cache Manager").Remove(String.Format(System.Globalization.CultureInfo.InvariantCulture, "UPD-{0}", _tbCliente.clienteAccessControler))

                    ' Clearing the code leaves the customer with no GUID, so
                    ' GetUserProfilerToService can no longer resolve them through an access code.
                    If (String.IsNullOrEmpty(_accessControler)) Then
                        _tbCliente.clienteAccessControler = Nothing
                    Else
                        ' A string that is not a valid GUID makes the Guid constructor throw a
                        ' FormatException, which the Catch block reports as an internal error.
                        _tbCliente.clienteAccessControler = New Guid(_accessControler)
                    End If

                    ' The cache entry for the old code was removed before this save, so even if
                    ' the save fails the next service lookup reloads from the database.
                    dc.SubmitChanges()
                    m_ErrorMessage = String.Empty

                    Return True

                Else
                    m_ErrorMessage = "Cliente não encontrado."
                    Return False
                End If

            Catch ex As Exception
                ' A duplicate-key error can arise if another customer already holds the new GUID,
                ' assuming a unique constraint on that column. The check matches only the
                ' lowercase word in the message.
                If (ex.Message.IndexOf("duplicate") >= 0) Then
                    m_ErrorMessage = "Identificador de acesso duplicado."
                Else
                    m_ErrorMessage = "Erro interno ao atualizar os dados do cadastro."
                End If
                ' Log the exception
                ErrorSignal.FromCurrentContext.Raise(ex)
                Return False
            End Try
        End Using

    End Function

    ''' <summary>
    ''' Sets a new access-control GUID for a customer. Bad arguments are thrown to the caller before
    ''' any database work, while data errors are logged and return False with ErrorMessage set.
    ''' </summary>
    Public Shared Function UpdateAccessControler(ByVal _clienteID As Integer, ByVal _accessControler As String) As Boolean

        If _clienteID <= 0 Then
            Throw New ArgumentException("Código de cliente inválido.")
        End If

        ' A GUID in the standard hyphenated form is 36 characters: 32 hex digits plus 4 hyphens.
        ' Forms without hyphens (32 characters) or with braces (38 characters) are rejected here,
        ' although the Guid constructor would accept them.
        If _accessControler Is Nothing OrElse _accessControler.Length <> 36 Then
            Throw New ArgumentException("Código de controle inválido ou nulo.")
        End If

        ' The message is cleared up front, so a successful call leaves it empty even though the
        ' success path never sets it.
        m_ErrorMessage = String.Empty

        Using dc As New NetstoreObjectsDataContext
            Try

                Dim _tbCliente As Tb_Cliente = (From c In dc.Tb_Clientes _
                                                Where c.clienteID = _clienteID _
                                                Select c).FirstOrDefault()

                If (_tbCliente IsNot Nothing) Then

                    ' The old code's copy in GetUserProfilerToService's cache goes, so it stops resolving.
                    CacheFactory.GetCacheManager("Cache Manager").Remove(String.Format(System.Globalization.CultureInfo.InvariantCulture, "UPD-{0}", _tbCliente.clienteAccessControler))
                    ' The Guid constructor can still throw for a 36-character string that is not a
                    ' valid GUID; the Catch block below turns that into a False return.
                    _tbCliente.clienteAccessControler = New Guid(_accessControler)

                    dc.SubmitChanges()
                    Return True

                Else
                    UpdateAccessControler = False
                    ' This exception is thrown inside the Try, so the method's own Catch handles
                    ' it: the caller gets False, ErrorMessage is set to the generic update error,
                    ' and the exception is logged.
                    Throw New ApplicationException("Cliente não encontrado.")
                End If

            Catch ex As Exception
                If (ex.Message.IndexOf("duplicate") >= 0) Then
                    m_ErrorMessage = "Identificador de acesso duplicado."
                Else
                    m_ErrorMessage = "Erro interno ao atualizar o código de acesso."
                End If
                ' Log the exception
                ErrorSignal.FromCurrentContext.Raise(ex)
                Return False
            End Try
        End Using

    End Function

#End Region

#Region " Personalização de Interface do usuário "

    ''' <summary>
    ''' Builds a personalization snapshot for the customer holding the given access GUID, always
    ''' from the database. It returns Nothing when no customer is found or an error is caught, and
    ''' ErrorMessage tells the two apart.
    ''' </summary>
    Public Shared Function GetPersonalizationByAccessControler(ByVal _accessControler As Guid) As UserPersonalizationData

        ' Sets the return value to Nothing by default, so the Catch path and any path that falls
        ' off the end return Nothing.
        GetPersonalizationByAccessControler = Nothing

        Using dc As New NetstoreObjectsDataContext
            Try

                ' This context keeps tracking on, but nothing is saved. Only the listed columns
                ' are copied into the plain data object.
                Dim _userDetails As Tb_Cliente = QueriesUtility.GetCustomerPersonalizationByClienteAccessControler(dc, _accessControler)

                If _userDetails IsNot Nothing Then

                    Dim _userDetailsObject As New UserPersonalizationData()

                    _userDetailsObject.ClienteApelido = _userDetails.clienteApelido
                    _userDetailsObject.ClienteId = _userDetails.clienteID
                    ' A missing birth date becomes the type's default value instead of Nothing, so
                    ' callers cannot tell "unknown" from that default.
                    _userDetailsObject.ClienteNascimento = _userDetails.clienteNascimento.GetValueOrDefault()
                    _userDetailsObject.ClienteNome = _userDetails.clienteNome
                    _userDetailsObject.ClienteParceiroId = _userDetails.clienteParceiroID
                    _userDetailsObject.ClientePerfilId = _userDetails.clientePerfilID
                    _userDetailsObject.ClienteSexo = _userDetails.clienteSexo
                    ' The user GUID is passed on as a string.
                    _userDetailsObject.UserId = _userDetails.UserId.ToString()
                    _userDetailsObject.ClienteAprovado = _userDetails.clienteAprovado

                    GetPersonalizationByAccessControler = _userDetailsObject

                    m_ErrorMessage = String.Empty

                Else
                    ' Not finding a customer is reported through ErrorMessage and a Nothing
                    ' return, not through an exception.
                    m_ErrorMessage = "Cliente não encontrado."
                    Return Nothing
                End If

            Catch ex As Exception
                GetPersonalizationByAccessControler = Nothing
                m_ErrorMessage = "Erro interno ao carregar dados do cliente."
                ' Log the exception
                ErrorSignal.FromCurrentContext.Raise(ex)
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Same mapping as GetPersonalizationByAccessControler, but it finds the customer by the user
    ''' GUID and never reads or fills the cache.
    ''' </summary>
    Public Shared Function GetPersonalizationByUserId(ByVal _userId As Guid) As UserPersonalizationData

        GetPersonalizationByUserId = Nothing

        Using dc As New NetstoreObjectsDataContext
            Try

                ' The lookup key is UserId rather than the access-control code, so this result
                ' does not change when a customer's access code changes.
                Dim _userDetails As Tb_Cliente = QueriesUtility.GetCustomerPersonalizationByUserId(dc, _userId)

                If _userDetails IsNot Nothing Then

                    Dim _userDetailsObject As New UserPersonalizationData()

                    _userDetailsObject.ClienteApelido = _userDetails.clienteApelido
                    _userDetailsObject.ClienteId = _userDetails.clienteID
                    _userDetailsObject.ClienteNascimento = _userDetails.clienteNascimento.GetValueOrDefault()
                    _userDetailsObject.ClienteNome = _userDetails.clienteNome
                    _userDetailsObject.ClienteParceiroId = _userDetails.clienteParceiroID
                    _userDetailsObject.ClientePerfilId = _userDetails.clientePerfilID
                    _userDetailsObject.ClienteSexo = _userDetails.clienteSexo
                    _userDetailsObject.UserId = _userDetails.UserId.ToString()
                    _userDetailsObject.ClienteAprovado = _userDetails.clienteAprovado

                    GetPersonalizationByUserId = _userDetailsObject

                    m_ErrorMessage = String.Empty

                Else
                    m_ErrorMessage = "Cliente não encontrado."
                    Return Nothing
                End If

            Catch ex As Exception
                ' Any exception in the lookup or the mapping ends here: the result is Nothing,
                ' ErrorMessage gets a generic load error, and the exception is logged.
                GetPersonalizationByUserId = Nothing
                m_ErrorMessage = "Erro interno ao carregar dados do cliente."
                ' Log the exception
                ErrorSignal.FromCurrentContext.Raise(ex)
            End Try
        End Using
    End Function

    ''' <summary>
    ''' Cached lookup for a service. The entry slides: every read restarts its 10-minute window, so
    ''' it lives as long as it is read at least once every 10 minutes. Changes saved through
    ''' UpdateItem do not reach this copy until it expires; the access-code methods remove the old
    ''' code's copy. Unlike the other personalization loaders, database errors here are not caught
    ''' and m_ErrorMessage is not touched.
    ''' </summary>
    Public Shared Function GetUserProfilerToService(ByVal _accessControler As Guid) As UserPersonalizationData
        ' Use the cache manager in this application block that is configured in the configuration file.
        Dim _cacheManager As ICacheManager = CacheFactory.GetCacheManager("Cache Manager")
        ' Stays Nothing unless a cached entry of the right type is found or the database returns a
        ' customer.
        Dim userPersonalizationData As UserPersonalizationData = Nothing

        ' Create the key to be used for the cached object.
        Dim sKey As String
        ' The GUID is formatted in its default hyphenated form, so the key is "UPD-" followed by
        ' 36 characters. The access-code methods build the same prefix when they evict an entry.
        sKey = String.Format(System.Globalization.CultureInfo.InvariantCulture, "UPD-{0}", _accessControler)

        Dim cachedObject As Object = Nothing

        ' Determine from the Cache if the UPD object exists.
        cachedObject = _cacheManager.GetData(sKey)

        ' Check if cache has item.
        If Not (cachedObject Is Nothing) Then

            ' Determine if the cached object is of the same type as UserPersonalizationData.
            If cachedObject.GetType Is GetType(UserPersonalizationData) Then
                ' The value is fetched a second time here, rather than reusing cachedObject, after
                ' the type check on the first read.
                userPersonalizationData = CType(_cacheManager.GetData(sKey), UserPersonalizationData)
            End If

        End If

        ' A cache miss, or an entry of another type under the same key, falls through to the
        ' database.
        If (userPersonalizationData Is Nothing) Then

            Using dc As New NetstoreObjectsDataContext

                ' When no customer has this code, nothing is cached and Nothing is returned, so
                ' each later call for an unknown code queries the database again.
                Dim _userDetails As Tb_Cliente = QueriesUtility.GetCustomerPersonalizationByClienteAccessControler(dc, _accessControler)

                If _userDetails IsNot Nothing Then

                    Dim _userDetailsObject As New UserPersonalizationData()

                    _userDetailsObject.ClienteApelido = _userDetails.clienteApelido
                    _userDetailsObject.ClienteId = _userDetails.clienteID
                    _userDetailsObject.ClienteNascimento = _userDetails.clienteNascimento.GetValueOrDefault()
                    _userDetailsObject.ClienteNome = _userDetails.clienteNome
                    _userDetailsObject.ClienteParceiroId = _userDetails.clienteParceiroID
                    _userDetailsObject.ClientePerfilId = _userDetails.clientePerfilID
                    _userDetailsObject.ClienteSexo = _userDetails.clienteSexo
                    _userDetailsObject.UserId = _userDetails.UserId.ToString()
                    _userDetailsObject.ClienteAprovado = _userDetails.clienteAprovado

                    ' The snapshot is added to the cache with Normal priority, no refresh action
                    ' and a 10-minute sliding expiration.
                    userPersonalizationData = _userDetailsObject

                    ' Create a cache item.
                    _cacheManager.Add(sKey, userPersonalizationData, CacheItemPriority.Normal, Nothing, New Expirations.SlidingTime(TimeSpan.FromMinutes(10)))

                End If

            End Using

        End If

        ' Returns the cached or freshly built snapshot, or Nothing when the code matches no
        ' customer.
        Return userPersonalizationData

    End Function

#End Region

#End Region

End Class
