' Holds LINQ to SQL queries over the Netstore data context. Each is a shared read-only property
' whose getter compiles the query with CompiledQuery.Compile and returns it as a delegate. A
' caller invokes that delegate with a NetstoreObjectsDataContext and any key. Lookups ending in
' FirstOrDefault run at once and yield 0 or Nothing when no row matches, while IQueryable results
' run only when enumerated. Every read of a property compiles again, so a caller must keep the
' returned delegate to reuse one compilation.
Imports System.Data.Linq
Imports Valvadex.Netstore.Dal

Public Class QueriesUtility

    Public Shared ReadOnly Property GetClienteIdByEmail() As Func(Of NetstoreObjectsDataContext, String, Integer)
        Get
            ' Only the ID column is selected, so FirstOrDefault yields the Integer default 0 when
            ' no customer has this clienteEmail.
            Return CompiledQuery.Compile(Of NetstoreObjectsDataContext, String, Integer)( _
                Function(db As NetstoreObjectsDataContext, clienteEmail As String) _
                    (From c In db.Tb_Clientes _
                     Where c.clienteEmail = clienteEmail _
                     Select c.clienteID).FirstOrDefault())
        End Get
    End Property

    Public Shared ReadOnly Property GetClienteIdByEmailClienteId() As Func(Of NetstoreObjectsDataContext, Integer, String, Integer)
        Get
            ' The row with the passed ID is skipped, so this finds a different customer holding
            ' the same email. Example: if customers 5 and 9 share it, passing 5 returns 9; if only
            ' customer 5 has it, passing 5 returns 0.
            Return CompiledQuery.Compile(Of NetstoreObjectsDataContext, Integer, String, Integer)( _
                Function(db As NetstoreObjectsDataContext, _clienteID As Integer, _clienteEmail As String) _
                    (From c In db.Tb_Clientes _
                     Where c.clienteID <> _clienteID AndAlso c.clienteEmail = _clienteEmail _
                     Select c.clienteID).FirstOrDefault())
        End Get
    End Property

    Public Shared ReadOnly Property GetClienteIdByCpfCnpj() As Func(Of NetstoreObjectsDataContext, String, Integer)
        Get
            ' This works like the email lookup but matches the clienteCpfCnpj column, and 0 again
            ' means no match.
            Return CompiledQuery.Compile(Of NetstoreObjectsDataContext, String, Integer)( _
                Function(db As NetstoreObjectsDataContext, clienteCpfCnpj As String) _
                    (From c In db.Tb_Clientes _
                     Where c.clienteCpfCnpj = clienteCpfCnpj _
                     Select c.clienteID).FirstOrDefault())
        End Get
    End Property

    Public Shared ReadOnly Property GetClienteIdByCpfCnpjClienteId() As Func(Of NetstoreObjectsDataContext, Integer, String, Integer)
        Get
            ' The passed ID is excluded as in the email variant, so a customer whose own row holds
            ' this clienteCpfCnpj gets 0 rather than its own ID.
            Return CompiledQuery.Compile(Of NetstoreObjectsDataContext, Integer, String, Integer)( _
                Function(db As NetstoreObjectsDataContext, _clienteID As Integer, _clienteCpfCnpj As String) _
                    (From c In db.Tb_Clientes _
                     Where c.clienteID <> _clienteID AndAlso c.clienteCpfCnpj = _clienteCpfCnpj _
                     Select c.clienteID).FirstOrDefault())
        End Get
    End Property

    'STATIC QUERY RETURNING ALL CUSTOMER DATA
    Public Shared ReadOnly Property GetAllCustomers() As Func(Of NetstoreObjectsDataContext, System.Linq.IQueryable(Of Tb_Cliente))
        Get
            ' Rows with clienteID 0 are filtered out. The result is deferred, so the data context
            ' must still be usable when it is enumerated.
            Return CompiledQuery.Compile(Of NetstoreObjectsDataContext, IQueryable(Of Tb_Cliente))( _
                Function(db As NetstoreObjectsDataContext) _
                    From c In db.Tb_Clientes _
                    Where c.clienteID <> 0 _
                    Select c)
        End Get
    End Property

    Public Shared ReadOnly Property GetAllCountries() As Func(Of NetstoreObjectsDataContext, IQueryable(Of Tb_Country))
        Get
            ' The Order By runs in SQL, so countries come back in the database's ordering of
            ' countryNamePt.
            Return CompiledQuery.Compile(Of NetstoreObjectsDataContext, IQueryable(Of Tb_Country))( _
                Function(db As NetstoreObjectsDataContext) _
                    From c In db.Tb_Countries _
                    Order By c.countryNamePt _
                    Select c)
        End Get
    End Property

    'CUSTOMER ADDRESS BOOK
    Public Shared ReadOnly Property GetCustomerAddressBook() As Func(Of NetstoreObjectsDataContext, Integer, System.Linq.IQueryable(Of Tb_Clientes_Enderecos_Entrega))
        Get
            ' This returns every Tb_Clientes_Enderecos_Entrega row with this clienteID. An unknown
            ' ID gives an empty sequence, not Nothing.
            Return CompiledQuery.Compile(Of NetstoreObjectsDataContext, Integer, IQueryable(Of Tb_Clientes_Enderecos_Entrega))( _
                Function(db As NetstoreObjectsDataContext, clienteID As Integer) _
                    From c In db.Tb_Clientes_Enderecos_Entregas _
                    Where c.clienteID = clienteID _
                    Select c)
        End Get
    End Property

    'CUSTOMERS QUERIES

    'STATIC QUERY RETURNING ALL CUSTOMER DATA
    Public Shared ReadOnly Property GetCustomer() As Func(Of NetstoreObjectsDataContext, Integer, Tb_Cliente)
        Get
            ' It returns the whole entity, or Nothing when the ID is absent, so callers must check
            ' before reading members.
            Return CompiledQuery.Compile(Of NetstoreObjectsDataContext, Integer, Tb_Cliente)( _
                Function(db As NetstoreObjectsDataContext, clienteID As Integer) _
                    (From c In db.Tb_Clientes _
                     Where c.clienteID = clienteID _
                     Select c).FirstOrDefault())
        End Get
    End Property

    'STATIC QUERY RETURNING ALL CUSTOMER DATA
    Public Shared ReadOnly Property GetCustomerPersonalizationByClienteAccessControler() As Func(Of NetstoreObjectsDataContext, Guid, Tb_Cliente)
        Get
            ' This matches on the clienteAccessControler Guid. With no Order By, if several rows
            ' shared one Guid, which row FirstOrDefault returns would not be fixed.
            Return CompiledQuery.Compile(Of NetstoreObjectsDataContext, Guid, Tb_Cliente)( _
                Function(db As NetstoreObjectsDataContext, clienteAccessControler As Guid) _
                    (From c In db.Tb_Clientes _
                     Where c.clienteAccessControler = clienteAccessControler _
                     Select c).FirstOrDefault())
        End Get
    End Property

    'STATIC QUERY RETURNING ALL CUSTOMER DATA
    Public Shared ReadOnly Property GetCustomerPersonalizationByUserId() As Func(Of NetstoreObjectsDataContext, Guid, Tb_Cliente)
        Get
            ' This is the same lookup keyed on the UserId Guid, and it gives Nothing when no
            ' customer carries it.
            Return CompiledQuery.Compile(Of NetstoreObjectsDataContext, Guid, Tb_Cliente)( _
                Function(db As NetstoreObjectsDataContext, UserId As Guid) _
                    (From c In db.Tb_Clientes _
                     Where c.UserId = UserId _
                     Select c).FirstOrDefault())
        End Get
    End Property

    'CMS
    'STATIC QUERY RETURNING ALL CMS DATA BY CMS ID
    Public Shared ReadOnly Property GetCmsContentById() As Func(Of NetstoreObjectsDataContext, Integer, Tb_Cms_Pagina)
        Get
            ' It gives Nothing when no Tb_Cms_Pagina has this cmsID.
            Return CompiledQuery.Compile(Of NetstoreObjectsDataContext, Integer, Tb_Cms_Pagina)( _
                Function(db As NetstoreObjectsDataContext, cmsID As Integer) _
                    (From c In db.Tb_Cms_Paginas _
                     Where c.cmsID = cmsID _
                     Select c).FirstOrDefault())
        End Get
    End Property

    'ROLES
    Public Shared ReadOnly Property GetAllCustomerProfiles() As Func(Of NetstoreObjectsDataContext, IQueryable(Of Tb_Clientes_Perfi))
        Get
            ' There is no filter or ordering, so every Tb_Clientes_Perfis row is returned,
            ' deferred until enumerated.
            Return CompiledQuery.Compile(Of NetstoreObjectsDataContext, IQueryable(Of Tb_Clientes_Perfi))( _
                Function(db As NetstoreObjectsDataContext) _
                    From c In db.Tb_Clientes_Perfis _
                    Select c)
        End Get
    End Property

End Class
