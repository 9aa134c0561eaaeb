Imports Microsoft.Practices.EnterpriseLibrary.Caching
Imports Valvadex.Netstore.BusinessLogic
Imports Valvadex.Netstore.Dal

Public Class CustomerTests

    ''' <summary>
    ''' Builds a fully populated customer. Each call gets a new UserId, so two customers built here
    ''' never share one; e-mail, CPF/CNPJ and birth date are the only inputs because they are what
    ''' the duplicate checks and the personalization lookups read.
    ''' </summary>
    Friend Shared Function NewCustomer(ByVal email As String, ByVal cpfCnpj As String, ByVal nascimento As Date?) As Tb_Cliente
        Return New Tb_Cliente With {.UserId = Guid.NewGuid(), .clienteEmail = email, .clientePswd = "segredo", .clienteTipoPessoa = "F"c,
            .clienteNome = "Ana Souza", .clienteApelido = "Ana", .clienteCpfCnpj = cpfCnpj, .clienteSexo = "F"c, .clienteNascimento = nascimento,
            .clienteEndTipo = "R"c, .clienteEndRua = "Rua A", .clienteEndNumero = "10", .clienteEndCidade = "São Paulo", .clienteEndUF = "SP",
            .clienteEndCEP = "01310100", .clienteFoneRes = "1133334444", .clienteDataCad = New Date(2026, 1, 5), .clienteDataAcesso = New Date(2026, 1, 5),
            .clientePerfilID = 2, .clienteParceiroID = 4, .clienteAgLembrar = True, .clienteAgLembrarDias = 7, .clienteAprovado = True}
    End Function

    <Fact>
    Public Sub CustomerIsInsertedReadAndUpdated()
        ' The table is emptied first so that e-mails and CPF/CNPJ numbers left by other tests
        ' cannot trip the duplicate checks.
        Execute("DELETE FROM Tb_Clientes")
        ' InsertItem is expected to return the new customer's id, which is positive on success.
        Dim id As Integer = CustomerManager.InsertItem(NewCustomer("ana@loja.com.br", "11144477735", New Date(1990, 4, 2)))
        Assert.True(id > 0)

        Dim customer As Tb_Cliente = CustomerManager.GetItem(id)
        Assert.Equal("ana@loja.com.br", customer.clienteEmail)
        Assert.Equal(New Date(1990, 4, 2), customer.clienteNascimento.Value)

        customer.clienteNome = "Ana Maria Souza"
        customer.clienteEmail = "anamaria@loja.com.br"
        ' On success UpdateItem returns the same id and leaves ErrorMessage empty.
        Assert.Equal(id, CustomerManager.UpdateItem(customer))
        Assert.Equal("", CustomerManager.ErrorMessage)
        Dim saved As Tb_Cliente = CustomerManager.GetItem(id)
        Assert.Equal("Ana Maria Souza", saved.clienteNome)
        Assert.Equal("anamaria@loja.com.br", saved.clienteEmail)
        ' The fixture sets clienteAprovado to True, yet after UpdateItem the stored record is
        ' expected to read False.
        Assert.False(saved.clienteAprovado)
    End Sub

    <Fact>
    Public Sub CustomerChecksReportDuplicatesAndMissingRecords()
        Execute("DELETE FROM Tb_Clientes")
        Dim ana As Integer = CustomerManager.InsertItem(NewCustomer("ana@loja.com.br", "11144477735", Nothing))
        Dim bia As Integer = CustomerManager.InsertItem(NewCustomer("bia@loja.com.br", "52998224725", Nothing))

        ' EmailCheck returns True when an address is free. The one-argument form rejects any
        ' existing address; the two-argument form ignores the given customer's own record, so Ana
        ' keeping her address passes while Bia taking it fails. CpfCnpjCheck follows the same
        ' pattern below.
        Assert.False(CustomerManager.EmailCheck("ana@loja.com.br"))
        Assert.True(CustomerManager.EmailCheck("nova@loja.com.br"))
        Assert.True(CustomerManager.EmailCheck(ana, "ana@loja.com.br"))
        Assert.False(CustomerManager.EmailCheck(bia, "ana@loja.com.br"))
        Assert.False(CustomerManager.CpfCnpjCheck("52998224725"))
        Assert.True(CustomerManager.CpfCnpjCheck("39053344705"))
        Assert.True(CustomerManager.CpfCnpjCheck(bia, "52998224725"))
        Assert.False(CustomerManager.CpfCnpjCheck(ana, "52998224725"))

        ' An id past every inserted row gives Nothing from GetItem.
        Assert.Null(CustomerManager.GetItem(bia + 100))
        Dim missing As Tb_Cliente = NewCustomer("x@loja.com.br", "1", Nothing)
        missing.clienteID = bia + 100
        ' Return codes: -3 means no record with that id was found and -2 means the argument was
        ' Nothing; each sets its own ErrorMessage.
        Assert.Equal(-3, CustomerManager.UpdateItem(missing))
        Assert.Equal("Cadastro não localizado para alteração.", CustomerManager.ErrorMessage)
        Assert.Equal(-2, CustomerManager.UpdateItem(Nothing))
        Assert.Equal(-2, CustomerManager.InsertItem(Nothing))
        Assert.Equal("Dados incompletos para o cadastro.", CustomerManager.ErrorMessage)
    End Sub

    ''' <summary>
    ''' Every field except the owner and the label is fixed, so the tests below vary only those two
    ''' when checking duplicates.
    ''' </summary>
    Private Shared Function NewAddress(ByVal clienteID As Integer, ByVal ident As String) As Tb_Clientes_Enderecos_Entrega
        Return New Tb_Clientes_Enderecos_Entrega With {.clienteID = clienteID, .clienteEndEntregaIdent = ident, .clienteEndEntregaNome = "Ana",
            .clienteEndEntregaTipo = "R"c, .clienteEndEntregaLogradouro = "Rua B", .clienteEndEntregaNumero = "20", .clienteEndEntregaCidade = "Campinas",
            .clienteEndEntregaEstado = "SP", .clienteEndEntregaPais = "Brasil", .clienteEndEntregaCEP = "13010000", .clienteEndEntregaReferencia = "",
            .clienteEndEntregaTelefone = "1933334444"}
    End Function

    <Fact>
    Public Sub AddressBookEntriesAreAddedListedChangedAndRemoved()
        Execute("DELETE FROM Tb_Clientes_Enderecos_Entrega")
        Dim casa As Integer = CustomerManager.InsertAddressBookItem(NewAddress(5, "Casa"))
        Dim trabalho As Integer = CustomerManager.InsertAddressBookItem(NewAddress(5, "Trabalho"))
        ' The same label under customer 6 is accepted, which shows duplicates are judged within
        ' one customer's book.
        CustomerManager.InsertAddressBookItem(NewAddress(6, "Casa"))

        Dim book = CustomerManager.GetAddressBookList(5)
        ' Sorted before comparing because the order of GetAddressBookList is not asserted.
        Assert.Equal({"Casa", "Trabalho"}, book.Select(Function(a) a.clienteEndEntregaIdent).OrderBy(Function(s) s))

        Dim changed = book.Single(Function(a) a.clienteEnderecoEntregaID = trabalho)
        ' A second "Casa" for customer 5 is refused with -1 and the duplicate message.
        Assert.Equal(-1, CustomerManager.InsertAddressBookItem(NewAddress(5, "Casa")))
        Assert.Equal("O endereço de entrega informado já consta no seu catálogo de endereços.", CustomerManager.ErrorMessage)
        changed.clienteEndEntregaIdent = "Casa"
        ' Renaming one entry to another entry's label is refused the same way; restoring the label
        ' and changing only the street then succeeds, so an entry does not clash with itself.
        Assert.False(CustomerManager.UpdateAddressBookItem(changed))
        Assert.Equal("O endereço de entrega informado já consta no seu catálogo de endereços.", CustomerManager.ErrorMessage)
        changed.clienteEndEntregaIdent = "Trabalho"
        changed.clienteEndEntregaLogradouro = "Avenida C"
        Assert.True(CustomerManager.UpdateAddressBookItem(changed))
        ' DeleteAddressBookItem takes the owner's id and the entry id.
        Assert.True(CustomerManager.DeleteAddressBookItem(5, casa))

        Dim after = CustomerManager.GetAddressBookList(5)
        Assert.Equal("Avenida C", after.Single().clienteEndEntregaLogradouro)
    End Sub

    <Fact>
    Public Sub AddressBookKeepsEachCustomersEntriesToHimself()
        Execute("DELETE FROM Tb_Clientes_Enderecos_Entrega")
        Dim other As Integer = CustomerManager.InsertAddressBookItem(NewAddress(6, "Casa"))
        Assert.Empty(CustomerManager.GetAddressBookList(5))

        Dim intruder = NewAddress(5, "Casa")
        intruder.clienteEnderecoEntregaID = other
        ' Setting another customer's entry id on an address owned by 5 makes the update fail with
        ' the generic internal-error message.
        Assert.False(CustomerManager.UpdateAddressBookItem(intruder))
        Assert.Equal("Erro interno ao atualizar os dados do cadastro.", CustomerManager.ErrorMessage)
        ' Deleting with the wrong owner still returns True, yet the row count stays at 1, so True
        ' here does not mean a row was removed.
        Assert.True(CustomerManager.DeleteAddressBookItem(5, other))
        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Tb_Clientes_Enderecos_Entrega")))
        ' Owner id 0 is refused outright with False.
        Assert.False(CustomerManager.DeleteAddressBookItem(0, other))

        ' Nothing gives False from UpdateAddressBookItem and -2 from InsertAddressBookItem.
        Assert.False(CustomerManager.UpdateAddressBookItem(Nothing))
        Assert.Equal(-2, CustomerManager.InsertAddressBookItem(Nothing))
        Assert.Equal("Dados incompletos para o cadastro.", CustomerManager.ErrorMessage)
    End Sub

    <Fact>
    Public Sub AccessCodeFindsThePersonalizationUntilRemoved()
        ' The cache is flushed so personalization or service profiles cached by earlier tests
        ' cannot answer these lookups.
        CacheFactory.GetCacheManager("Cache Manager").Flush()
        Execute("DELETE FROM Tb_Clientes")
        Dim customer = NewCustomer("ana@loja.com.br", "11144477735", New Date(1990, 4, 2))
        Dim id As Integer = CustomerManager.InsertItem(customer)
        Dim code As Guid = Guid.NewGuid()

        ' Stores the code, passed as text, against the customer.
        Assert.True(CustomerManager.UpdateAccessControler(id, code.ToString()))
        Dim byCode = CustomerManager.GetPersonalizationByAccessControler(code)
        Assert.Equal(id, byCode.ClienteId)
        Assert.Equal(customer.UserId.ToString(), byCode.UserId)
        ' The single-character sex field comes back as a string.
        Assert.Equal({"Ana Souza", "Ana", "F"}, {byCode.ClienteNome, byCode.ClienteApelido, byCode.ClienteSexo})
        Assert.Equal(New Date(1990, 4, 2), byCode.ClienteNascimento)
        Assert.Equal(4, byCode.ClienteParceiroId)
        Assert.Equal(id, CustomerManager.GetPersonalizationByUserId(customer.UserId).ClienteId)
        Dim other As Integer = CustomerManager.InsertItem(NewCustomer("bia@loja.com.br", "52998224725", New Date(1991, 5, 3)))
        ' A code already held by one customer is refused for another with the duplicate message.
        Assert.False(CustomerManager.UpdateAccessControler(other, code.ToString()))
        Assert.Equal("Identificador de acesso duplicado.", CustomerManager.ErrorMessage)

        Assert.Equal("Ana", CustomerManager.GetUserProfilerToService(code).ClienteApelido)
        Execute("UPDATE Tb_Clientes SET clienteApelido = @p0", "Aninha")
        ' GetUserProfilerToService answers from the cache: after the nickname changes in the
        ' database it still returns the cached one.
        Assert.Equal("Ana", CustomerManager.GetUserProfilerToService(code).ClienteApelido)

        ' Passing Nothing as the code clears the column to NULL; afterwards the lookup by code
        ' returns Nothing and the cached service profile for that code is gone as well.
        Assert.True(CustomerManager.RemoveAccessControler(id, Nothing))
        Assert.Null(CustomerManager.GetPersonalizationByAccessControler(code))
        Assert.Equal("Cliente não encontrado.", CustomerManager.ErrorMessage)
        Assert.Equal(DBNull.Value, Scalar("SELECT clienteAccessControler FROM Tb_Clientes"))
        Assert.Null(CustomerManager.GetUserProfilerToService(code))

        ' Another request succeeding meanwhile leaves this request's message in place.
        Dim request As New Threading.Thread(Sub() CustomerManager.UpdateAccessControler(id, Guid.NewGuid().ToString()))
        request.Start()
        request.Join()
        Assert.Equal("Cliente não encontrado.", CustomerManager.ErrorMessage)
    End Sub

    <Fact>
    Public Sub AccessCodeRefusesBadCodesAndCustomers()
        CacheFactory.GetCacheManager("Cache Manager").Flush()
        Execute("DELETE FROM Tb_Clientes")
        Dim undated = NewCustomer("ana@loja.com.br", "11144477735", Nothing)
        Dim id As Integer = CustomerManager.InsertItem(undated)

        ' A zero id, text that is not a GUID, and Nothing are all expected to throw
        ' ArgumentException instead of returning False.
        Assert.Throws(Of ArgumentException)(Function() CustomerManager.UpdateAccessControler(0, Guid.NewGuid().ToString()))
        Assert.Throws(Of ArgumentException)(Function() CustomerManager.UpdateAccessControler(id, "abc"))
        Assert.Throws(Of ArgumentException)(Function() CustomerManager.UpdateAccessControler(id, Nothing))
        ' A 36-character string that is not a GUID does not throw; it returns False with the
        ' internal-error message.
        Assert.False(CustomerManager.UpdateAccessControler(id, New String("z"c, 36)))
        Assert.Equal("Erro interno ao atualizar o código de acesso.", CustomerManager.ErrorMessage)
        ' A valid code for a customer that does not exist just returns False.
        Assert.False(CustomerManager.UpdateAccessControler(id + 1, Guid.NewGuid().ToString()))

        ' A second argument that is not a GUID gives False with the generic message, while an
        ' unknown customer gives "Cliente não encontrado."
        Assert.False(CustomerManager.RemoveAccessControler(id, "não é um guid"))
        Assert.Equal("Erro interno ao atualizar os dados do cadastro.", CustomerManager.ErrorMessage)
        Assert.False(CustomerManager.RemoveAccessControler(id + 1, Nothing))
        Assert.Equal("Cliente não encontrado.", CustomerManager.ErrorMessage)

        ' A customer with no birth date (a company) has its personalization, with no date.
        Dim code As Guid = Guid.NewGuid()
        ' Given a code instead of Nothing, RemoveAccessControler stores that code, so the three
        ' lookups below find the customer by it.
        Assert.True(CustomerManager.RemoveAccessControler(id, code.ToString()))
        For Each personalization In {CustomerManager.GetPersonalizationByUserId(undated.UserId), CustomerManager.GetPersonalizationByAccessControler(code), CustomerManager.GetUserProfilerToService(code)}
            Assert.Equal(id, personalization.ClienteId)
            ' A missing birth date comes back as Date.MinValue in all three lookups.
            Assert.Equal(Date.MinValue, personalization.ClienteNascimento)
        Next
        Assert.Null(CustomerManager.GetUserProfilerToService(Guid.NewGuid()))
        ' Replacing the code makes the old code's service profile return Nothing, so the cached
        ' entry for the old code does not survive the change.
        Assert.True(CustomerManager.UpdateAccessControler(id, Guid.NewGuid().ToString()))
        Assert.Null(CustomerManager.GetUserProfilerToService(code))
    End Sub

    <Fact>
    Public Sub ProfilesAndLoginDataAreRead()
        Execute("DELETE FROM Tb_Clientes_Perfis")
        Execute("DELETE FROM Tb_Clientes")
        Execute("INSERT INTO Tb_Clientes_Perfis (clientePerfilNome, clientePerfilAtivo, regraPagtoID, regraPagtoPrioridade, freteRegiaoID, cupomCodigo, clientePerfilMinCompra, voa_version) VALUES (@p0, 1, 1, 0, 1, '', 0, 0), (@p1, 0, 2, 1, 1, 'ATACADO', 500, 0)", "Varejo", "Atacado")
        ' GetItems also returns the inactive profile.
        Assert.Equal({"Atacado", "Varejo"}, CustomerProfiles.GetItems().Select(Function(p) p.clientePerfilNome).OrderBy(Function(s) s))

        Dim id As Integer = CustomerManager.InsertItem(NewCustomer("ana@loja.com.br", "11144477735", Nothing))
        ' GetClientData returns nothing; it fills StoreSecurity's shared properties and
        ' ErrorMessage.
        StoreSecurity.GetClientData("ana@loja.com.br")
        Assert.Equal("", StoreSecurity.ErrorMessage)
        Assert.Equal(id, StoreSecurity.ClienteId)
        Assert.Equal({"segredo", "Ana Souza", "F"}, {StoreSecurity.ClientePassword, StoreSecurity.ClienteNome, StoreSecurity.ClienteTipoPessoa})
        Assert.Equal({2, 7}, {StoreSecurity.ClientePerfilId, StoreSecurity.ClienteAgendaDias})
        Assert.Equal({True, False, True}, {StoreSecurity.ClienteAgendaLembrar, StoreSecurity.ClienteBloqueado, StoreSecurity.ClienteAprovado})

        ' An unknown e-mail resets the id to 0 and the password to "", so values from the previous
        ' call do not linger.
        StoreSecurity.GetClientData("ninguem@loja.com.br")
        Assert.Equal("Usuário não localizado.", StoreSecurity.ErrorMessage)
        Assert.Equal({"0", ""}, {StoreSecurity.ClienteId.ToString(), StoreSecurity.ClientePassword})
    End Sub

    <Fact>
    Public Sub NewsletterSignUpInsertsThenUpdatesTheSameEmail()
        Execute("DELETE FROM Tb_Mailing")
        Assert.True(MailingManager.InsertItem("Ana", "ana@loja.com.br", True))
        ' The registration date is moved back so the next call can show that it is kept.
        Execute("UPDATE Tb_Mailing SET mailingDatacad = @p0", New Date(2025, 1, 1))
        ' A second sign-up with the same e-mail updates the name and the send flag in the single
        ' existing row and keeps the original registration date.
        Assert.True(MailingManager.InsertItem("Ana Souza", "ana@loja.com.br", False))

        Assert.Equal(1, CInt(Scalar("SELECT COUNT(*) FROM Tb_Mailing")))
        Assert.Equal("Ana Souza", Scalar("SELECT mailingNome FROM Tb_Mailing"))
        Assert.False(CBool(Scalar("SELECT mailingEnviar FROM Tb_Mailing")))
        Assert.Equal(New Date(2025, 1, 1), Scalar("SELECT mailingDatacad FROM Tb_Mailing"))
    End Sub

    <Fact>
    Public Sub PostcodeLookupFillsTheAddressOfAKnownCep()
        Execute("DELETE FROM Tb_Cep")
        Execute("INSERT INTO Tb_Cep (cep, tipo, logradouro, complemento, bairro, cidade, uf) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6)", "01310100", "Avenida", "Paulista", "de 1 a 610 - lado par", "Bela Vista", "São Paulo", "SP")

        ' GetItem returns whether the postcode was found and fills CepConsulta's shared fields.
        Assert.True(CepConsulta.GetItem("01310100"))
        Assert.Equal({"01310100", "Avenida", "Paulista", "de 1 a 610 - lado par", "Bela Vista", "São Paulo", "SP"},
                     {CepConsulta.CEP, CepConsulta.TIPO, CepConsulta.LOGRADOURO, CepConsulta.COMPLEMENTO, CepConsulta.BAIRRO, CepConsulta.CIDADE, CepConsulta.UF})

        ' An unknown postcode returns False and clears the fields to "".
        Assert.False(CepConsulta.GetItem("99999999"))
        Assert.Equal({"", "", ""}, {CepConsulta.CEP, CepConsulta.LOGRADOURO, CepConsulta.UF})
    End Sub

End Class
