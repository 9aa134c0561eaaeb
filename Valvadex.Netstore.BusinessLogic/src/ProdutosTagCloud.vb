Imports Valvadex.Netstore.Dal
Imports Valvadex.Netstore.BusinessLogic.Utility
Imports Valvadex.Netstore.Common

Public Class ProdutosTagCloud

    ''' <summary>
    ''' Shared across every caller and thread, so it holds whichever failure was recorded last.
    ''' Only the three-argument InsertItem clears it on success; other methods leave an older
    ''' message in place.
    ''' </summary>
    Private Shared m_ErrorMessage As String

    '*****************************************************************************
    '** Public property for error message
    '*****************************************************************************
    Public Shared ReadOnly Property ErrorMessage() As String
        Get
            Return m_ErrorMessage
        End Get
    End Property

    '*****************************************************************************
    '** Cache key of a product's tag list
    '*****************************************************************************
    Private Shared Function TagsCacheKey(ByVal _produtoID As Integer) As String
        ' Invariant culture keeps the key identical on every server culture, e.g. product 42
        ' gives "ProdutoTagCloud42".
        Return String.Format(System.Globalization.CultureInfo.InvariantCulture, _
                             "ProdutoTagCloud{0}", _produtoID)
    End Function

    '*****************************************************************************
    '** Removes the cached tag list of a product
    '*****************************************************************************
    Private Shared Sub RemoveCachedTags(ByVal _produtoID As Integer)
        Dim cache As Microsoft.Practices.EnterpriseLibrary.Caching.ICacheManager = Microsoft.Practices.EnterpriseLibrary.Caching.CacheFactory.GetCacheManager("Cache Manager")
        cache.Remove(TagsCacheKey(_produtoID))
    End Sub

    '*****************************************************************************
    '** Get a Tb_Produtos_TagCloud by tagID
    '*****************************************************************************
    Public Shared Function GetItemByID(ByVal _tagID As Integer) As List(Of Tb_Produtos_TagCloud)
        ' With tracking off, entities cannot be saved through this context and associations
        ' are not lazily loaded after it is disposed. The flag must be set before the first
        ' query.
        Using db As New NetstoreObjectsDataContext()
            'Disable Object Tracking (Turning off change tracking when objects are returned improves performance)
            db.ObjectTrackingEnabled = False

            ' Unlike the update, insert and delete methods, read failures are rethrown wrapped
            ' rather than reported as False.
            Try
                Dim c = From t In db.Tb_Produtos_TagClouds _
                Where t.tagID = _tagID _
                Select t

                ' A query with no matching rows gives an empty list, not Nothing.
                If c IsNot Nothing Then
                    Return c.ToList()
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using
    End Function

    '*****************************************************************************
    '** Gets a list of Tb_Produtos_TagCloud by _produtoID
    '*****************************************************************************
    Public Shared Function GetListByProductID(ByVal _produtoID As Integer) As List(Of Tb_Produtos_TagCloud)

        Using db As New NetstoreObjectsDataContext()
            'Disable Object Tracking (Turning off change tracking when objects are returned improves performance)
            db.ObjectTrackingEnabled = False

            Try
                Dim c = From t In db.Tb_Produtos_TagClouds _
                Where t.produtoID = _produtoID _
                Select t

                If c IsNot Nothing Then
                    Return c.ToList()
                Else
                    Return Nothing
                End If

            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Throw New ApplicationException("Could not retrieve the request object", ex)
            End Try
        End Using
    End Function

    '*****************************************************************************
    '** Gets a list of nsvw_ProdutoTagCloud by _produtoID
    '*****************************************************************************
    Public Shared Function GetTagsByProductID(ByVal _produtoID As Integer) As List(Of nsvw_ProdutosTagCloud)
        '*** Verifica se existe na cache
        Dim cache As Microsoft.Practices.EnterpriseLibrary.Caching.ICacheManager = Microsoft.Practices.EnterpriseLibrary.Caching.CacheFactory.GetCacheManager("Cache Manager")
        Dim Result As List(Of nsvw_ProdutosTagCloud)
        Result = Nothing

        Dim cachekey As String = TagsCacheKey(_produtoID)

        Dim myCache As Object = Nothing
        myCache = cache.GetData(cachekey)
        ' Only an exact List(Of nsvw_ProdutosTagCloud) counts as a hit. Anything else stored
        ' under this key is ignored and the list is reloaded and re-added.
        If Not (myCache Is Nothing) AndAlso (myCache.GetType() Is GetType(List(Of nsvw_ProdutosTagCloud))) Then
            Result = DirectCast(cache.GetData(cachekey), List(Of nsvw_ProdutosTagCloud))
        End If
        '*** Verifica se o resultado foi obtido da cache
        If (Result Is Nothing) Then
            Using db As New NetstoreObjectsDataContext()
                'Disable Object Tracking (Turning off change tracking when objects are returned improves performance)
                db.ObjectTrackingEnabled = False

                Try

                    ' At most 40 rows are returned. The query has no ordering, so which 40
                    ' depends on the view and the database.
                    Dim c = (From t In db.nsvw_ProdutosTagClouds _
                    Where t.produtoID = _produtoID _
                    Select t).Take(40)

                    If (c IsNot Nothing) Then
                        ' A product with no tags yields an empty list. That list is cached
                        ' too, so the view is not queried again until the entry expires.
                        Result = c.ToList
                        '*** Armazena o objeto na cache
                        cache.Add(cachekey, Result, Microsoft.Practices.EnterpriseLibrary.Caching.CacheItemPriority.Normal, Nothing, _
                        New Microsoft.Practices.EnterpriseLibrary.Caching.Expirations.SlidingTime(TimeSpan.FromMinutes(15)))
                        c = Nothing
                    Else
                        Result = Nothing
                    End If

                Catch ex As Exception
                    ' Sinaliza qualquer exceção ao ELMAH
                    Elmah.ErrorSignal.FromCurrentContext.Raise(ex)

                    ' Atualiza o error message
                    m_ErrorMessage = ex.Message

                    ' Failures are sent to ELMAH and reported as Nothing rather than thrown,
                    ' so callers must handle a Nothing result.
                    Result = Nothing
                End Try
            End Using
        End If
        Return Result
    End Function

    '*****************************************************************************
    '** Updates a Tb_Produtos_TagCloud record
    '*****************************************************************************
    Public Shared Function UpdateItem(ByVal _tagID As Integer, _
                                      ByVal _tagName As String) As Boolean
        Using db As New NetstoreObjectsDataContext()
            ' Single throws when the tagID matches zero rows or several rows. Both cases end
            ' up as False with the message stored.
            Try
                'get the tag to update
                Dim c = (From t In db.Tb_Produtos_TagClouds _
                Where t.tagID = _tagID _
                Select t).Single

                'update the tag name
                c.tagName = _tagName

                'save the changes to the database
                db.SubmitChanges()
                RemoveCachedTags(c.produtoID)

                'return success
                Return True

            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Return False
            End Try
        End Using
    End Function

    '*****************************************************************************
    '** Inserts a Tb_Produtos_TagCloud record
    '*****************************************************************************
    Public Shared Function InsertItem(ByVal _tagName As String, _
                                      ByVal _produtoID As Integer) As Boolean
        Using db As New NetstoreObjectsDataContext()
            Try
                'create a new instance of the Tb_Produtos_TagCloud class
                Dim c As New Tb_Produtos_TagCloud()

                'populate the fields to be inserted
                c.tagName = _tagName
                ' New tags are approved at once.
                c.tagAproved = True
                c.tagDate = DateTime.Now()
                c.produtoID = _produtoID
                c.tagHits = 1


                Dim cliente = New Tb_Produtos_TagCloud_Cliente
                ' This overload records client 0 as the tagging client and does not look for
                ' an existing tag with the same name. A later three-argument call with client
                ' 0 for this tag is rejected as a duplicate.
                cliente.clienteID = 0

                ' Adding the link through the association lets SubmitChanges insert both rows
                ' and fill the link's tagID from the new key.
                c.Tb_Produtos_TagCloud_Clientes.Add(cliente)

                'Submit the changes to the database
                db.Tb_Produtos_TagClouds.InsertOnSubmit(c)
                ' SubmitChanges writes both rows in one transaction, so neither row is kept if
                ' one insert fails.
                db.SubmitChanges()
                RemoveCachedTags(_produtoID)

                'return success
                Return True

            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Return False
            End Try
        End Using
    End Function


    Public Shared Function InsertItem(ByVal _tagName As String, _
                                      ByVal _produtoID As Integer, _
                                      ByVal _clienteID As Integer) As Boolean
        Dim success As Boolean = False
        Using db As New NetstoreObjectsDataContext()
            ' The name comparison runs in SQL, so case and accent matching follow the database
            ' collation.
            Try
                '*** Verifica se a tag já existe
                Dim tag = (From pt In db.Tb_Produtos_TagClouds _
                Where pt.produtoID = _produtoID _
                AndAlso pt.tagName = _tagName _
                Select pt).FirstOrDefault()
                '*** A tag já existe
                If Not (tag Is Nothing) Then
                    '*** Verifica se o usuário já informou esta tag
                    Dim tc = (From ptc In db.Tb_Produtos_TagCloud_Clientes _
                    Where ptc.tagID = tag.tagID _
                    AndAlso ptc.clienteID = _clienteID _
                    Select ptc).FirstOrDefault()
                    '*** Apenas retorna, o usuário já informou
                    If (Not (tc Is Nothing)) Then
                        ' A duplicate is reported as False, the same as a failure. Only this
                        ' message tells the two apart.
                        m_ErrorMessage = "Tag já informada pelo cliente."
                        Return False
                    Else
                        '*** Insere a nova relação Tag->Cliente
                        Dim et = New Tb_Produtos_TagCloud_Cliente
                        et.clienteID = _clienteID
                        et.tagID = tag.tagID
                        db.Tb_Produtos_TagCloud_Clientes.InsertOnSubmit(et)
                        db.SubmitChanges()
                        RemoveCachedTags(_produtoID)
                        m_ErrorMessage = String.Empty
                        Return True

                    End If
                End If

                ' Se a tag não já existe...

                'create a new instance of the Tb_Produtos_TagCloud class
                Dim c As New Tb_Produtos_TagCloud()

                'populate the fields to be inserted
                c.tagName = _tagName
                c.tagAproved = True
                c.tagDate = DateTime.Now()
                c.produtoID = _produtoID
                c.tagHits = 1

                Dim cliente = New Tb_Produtos_TagCloud_Cliente
                cliente.clienteID = _clienteID

                c.Tb_Produtos_TagCloud_Clientes.Add(cliente)

                'Submit the changes to the database
                db.Tb_Produtos_TagClouds.InsertOnSubmit(c)
                db.SubmitChanges()
                RemoveCachedTags(_produtoID)
                m_ErrorMessage = String.Empty

                Return True

            Catch ex As Exception
                ' Sinaliza qualquer erro ao ELMAH
                Elmah.ErrorSignal.FromCurrentContext.Raise(ex)
                ' The real exception goes to ELMAH. Callers get only this fixed message,
                ' unlike the other methods, which expose ex.Message.
                m_ErrorMessage = "Erro interno ao salvar a tag. Tente novamente."
                Return False
            End Try
        End Using
    End Function

    '*****************************************************************************
    '** Deletes a Tb_Produtos_TagCloud record
    '*****************************************************************************
    Public Shared Function DeleteItem(ByVal _tagID As Integer) As Boolean
        ' A tagID with no rows submits nothing and still returns True. Only
        ' Tb_Produtos_TagCloud rows are deleted here.
        Using db As New NetstoreObjectsDataContext()
            Try
                'get the tags to be deleted
                Dim c = From t In db.Tb_Produtos_TagClouds _
                Where t.tagID = _tagID _
                Select t

                Dim produtoIDs = (From t In c Select t.produtoID).Distinct().ToList()

                'delete the tags
                db.Tb_Produtos_TagClouds.DeleteAllOnSubmit(c)

                'save the changes to the database
                db.SubmitChanges()
                For Each id In produtoIDs
                    RemoveCachedTags(id)
                Next
                'return success
                Return True

            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Return False
            End Try
        End Using
    End Function

    '*****************************************************************************
    '** Counts the Tb_Produtos_TagCloud records of a product. Returns -1 on error
    '*****************************************************************************
    Public Shared Function PendingCheck(ByVal _produtoID As Integer) As Integer
        Using db As New NetstoreObjectsDataContext()
            'Disable Object Tracking (Turning off change tracking when objects are returned improves performance)
            db.ObjectTrackingEnabled = False

            Try
                Dim selectItems = From t In db.Tb_Produtos_TagClouds _
                Where t.produtoID = _produtoID _
                Select t

                ' Counts every tag row of the product, approved or not, as a SQL COUNT. Since
                ' -1 signals an error, 0 means the product has no tags.
                Dim c = selectItems.Count()
                Return c

            Catch ex As Exception
                m_ErrorMessage = ex.Message
                Return -1
            End Try
        End Using
    End Function

End Class
