' Maps two LINQ to SQL entities, a transaction row and its product rows, joined one-to-many by
' TransacaoID. Every column setter follows one pattern: skip when the value is unchanged, raise
' PropertyChanging, store the field, then raise PropertyChanged, which is how a DataContext
' records edits for SubmitChanges. The two sides of the association are kept in step by the
' parent's EntitySet attach and detach callbacks and the child's reference setter, which move a
' child between product sets and copy the parent's key into the child's TransacaoID field. Every
' column is marked UpdateCheck.Never, so optimistic concurrency rests on the rowversion column
' verCol, which is refreshed from the database after writes.
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_PagSeguroTransacoes")>  _
Partial Public Class Tb_PagSeguroTransacoe
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' One instance is shared by every object of this class and by every setter, so raising
    ''' PropertyChanging allocates nothing; the empty name means listeners are not told which
    ''' property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' Primary key and also the join key that the product rows copy into their own TransacaoID.
    ''' </summary>
    Private _TransacaoID As String
    
    Private _VendedorEmail As String
    
    Private _Referencia As String
    
    Private _TipoFrete As String
    
    ''' <summary>
    ''' Nullable because the Money column allows NULL; Nothing and 0 are different values to the
    ''' setter below.
    ''' </summary>
    Private _ValorFrete As System.Nullable(Of Decimal)
    
    Private _Extras As System.Nullable(Of Decimal)
    
    Private _Anotacao As String
    
    Private _TipoPagamento As String
    
    Private _StatusTransacao As String
    
    Private _CliNome As String
    
    Private _CliEmail As String
    
    Private _CliEndereco As String
    
    Private _CliNumero As String
    
    Private _CliComplemento As String
    
    Private _CliBairro As String
    
    Private _CliCidade As String
    
    Private _CliEstado As String
    
    Private _CliCEP As String
    
    Private _CliTelefone As String
    
    ''' <summary>
    ''' Plain Int NOT NULL column; the setter only stores what it is given.
    ''' </summary>
    Private _NumItens As Integer
    
    ''' <summary>
    ''' Ordinary Int column without IsVersion, so the mapper does not use it in concurrency checks;
    ''' it changes only when assigned.
    ''' </summary>
    Private _voa_version As Integer
    
    ''' <summary>
    ''' Filled by the database (rowversion) and re-read after every insert and update because of
    ''' AutoSync.Always, so a new, unsaved object holds Nothing here.
    ''' </summary>
    Private _verCol As System.Data.Linq.Binary
    
    ''' <summary>
    ''' Holds the product rows whose TransacaoID matches this row's key; the reference is created
    ''' once in the constructor and never replaced.
    ''' </summary>
    Private _Tb_PagSeguroTransacoesProdutos As System.Data.Linq.EntitySet(Of Tb_PagSeguroTransacoesProduto)
    
    Public Sub New()
        MyBase.New
        ' The callbacks run whenever an item is added to or removed from the set, so the child's
        ' back reference and key follow membership without extra calls.
        Me._Tb_PagSeguroTransacoesProdutos = New System.Data.Linq.EntitySet(Of Tb_PagSeguroTransacoesProduto)(AddressOf Me.attach_Tb_PagSeguroTransacoesProdutos, AddressOf Me.detach_Tb_PagSeguroTransacoesProdutos)
        
    End Sub
    
    ''' <summary>
    ''' UpdateCheck.Never here and on the other columns keeps their original values out of the
    ''' UPDATE filter, leaving the key and the version column to detect conflicting writes.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransacaoID", DbType:="VarChar(36) NOT NULL", CanBeNull:=false, IsPrimaryKey:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TransacaoID() As String
        Get
            Return Me._TransacaoID
        End Get
        Set
            ' The shared String.Equals accepts Nothing on either side and compares ordinally, so
            ' Nothing to Nothing raises no events while "abc" to "ABC" counts as a change.
            If (String.Equals(Me._TransacaoID, value) = false) Then
                ' Must run before the field is written, so a change tracker listening to
                ' PropertyChanging can still see the old value.
                Me.SendPropertyChanging
                Me._TransacaoID = value
                Me.SendPropertyChanged("TransacaoID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_VendedorEmail", DbType:="VarChar(200) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property VendedorEmail() As String
        Get
            Return Me._VendedorEmail
        End Get
        Set
            If (String.Equals(Me._VendedorEmail, value) = false) Then
                Me.SendPropertyChanging
                Me._VendedorEmail = value
                Me.SendPropertyChanged("VendedorEmail")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Referencia", DbType:="VarChar(200)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property Referencia() As String
        Get
            Return Me._Referencia
        End Get
        Set
            If (String.Equals(Me._Referencia, value) = false) Then
                Me.SendPropertyChanging
                Me._Referencia = value
                Me.SendPropertyChanged("Referencia")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Char(2) is fixed length, so a one-letter value comes back from the database padded with a
    ''' trailing space and may then compare unequal to what was set.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TipoFrete", DbType:="Char(2)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TipoFrete() As String
        Get
            Return Me._TipoFrete
        End Get
        Set
            If (String.Equals(Me._TipoFrete, value) = false) Then
                Me.SendPropertyChanging
                Me._TipoFrete = value
                Me.SendPropertyChanged("TipoFrete")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ValorFrete", DbType:="Money", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ValorFrete() As System.Nullable(Of Decimal)
        Get
            Return Me._ValorFrete
        End Get
        Set
            ' Nullable Equals treats two Nothing values as equal and compares decimals by value,
            ' so replacing 5.0 with 5.00 raises no events, while Nothing to 0 does.
            If (Me._ValorFrete.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ValorFrete = value
                Me.SendPropertyChanged("ValorFrete")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Extras", DbType:="Money", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property Extras() As System.Nullable(Of Decimal)
        Get
            Return Me._Extras
        End Get
        Set
            If (Me._Extras.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._Extras = value
                Me.SendPropertyChanged("Extras")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Anotacao", DbType:="VarChar(500)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property Anotacao() As String
        Get
            Return Me._Anotacao
        End Get
        Set
            If (String.Equals(Me._Anotacao, value) = false) Then
                Me.SendPropertyChanging
                Me._Anotacao = value
                Me.SendPropertyChanged("Anotacao")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' CanBeNull:=false describes the column only; the setter itself does not reject Nothing, and
    ''' neither it nor the others check the VarChar lengths.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TipoPagamento", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TipoPagamento() As String
        Get
            Return Me._TipoPagamento
        End Get
        Set
            If (String.Equals(Me._TipoPagamento, value) = false) Then
                Me.SendPropertyChanging
                Me._TipoPagamento = value
                Me.SendPropertyChanged("TipoPagamento")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_StatusTransacao", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property StatusTransacao() As String
        Get
            Return Me._StatusTransacao
        End Get
        Set
            If (String.Equals(Me._StatusTransacao, value) = false) Then
                Me.SendPropertyChanging
                Me._StatusTransacao = value
                Me.SendPropertyChanged("StatusTransacao")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CliNome", DbType:="VarChar(200) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property CliNome() As String
        Get
            Return Me._CliNome
        End Get
        Set
            If (String.Equals(Me._CliNome, value) = false) Then
                Me.SendPropertyChanging
                Me._CliNome = value
                Me.SendPropertyChanged("CliNome")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CliEmail", DbType:="VarChar(200) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property CliEmail() As String
        Get
            Return Me._CliEmail
        End Get
        Set
            If (String.Equals(Me._CliEmail, value) = false) Then
                Me.SendPropertyChanging
                Me._CliEmail = value
                Me.SendPropertyChanged("CliEmail")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CliEndereco", DbType:="VarChar(200) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property CliEndereco() As String
        Get
            Return Me._CliEndereco
        End Get
        Set
            If (String.Equals(Me._CliEndereco, value) = false) Then
                Me.SendPropertyChanging
                Me._CliEndereco = value
                Me.SendPropertyChanged("CliEndereco")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CliNumero", DbType:="VarChar(10)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property CliNumero() As String
        Get
            Return Me._CliNumero
        End Get
        Set
            If (String.Equals(Me._CliNumero, value) = false) Then
                Me.SendPropertyChanging
                Me._CliNumero = value
                Me.SendPropertyChanged("CliNumero")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CliComplemento", DbType:="VarChar(100)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property CliComplemento() As String
        Get
            Return Me._CliComplemento
        End Get
        Set
            If (String.Equals(Me._CliComplemento, value) = false) Then
                Me.SendPropertyChanging
                Me._CliComplemento = value
                Me.SendPropertyChanged("CliComplemento")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CliBairro", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property CliBairro() As String
        Get
            Return Me._CliBairro
        End Get
        Set
            If (String.Equals(Me._CliBairro, value) = false) Then
                Me.SendPropertyChanging
                Me._CliBairro = value
                Me.SendPropertyChanged("CliBairro")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CliCidade", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property CliCidade() As String
        Get
            Return Me._CliCidade
        End Get
        Set
            If (String.Equals(Me._CliCidade, value) = false) Then
                Me.SendPropertyChanging
                Me._CliCidade = value
                Me.SendPropertyChanged("CliCidade")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Fixed-length Char(2) column, padded by the database in the same way as TipoFrete.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CliEstado", DbType:="Char(2) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property CliEstado() As String
        Get
            Return Me._CliEstado
        End Get
        Set
            If (String.Equals(Me._CliEstado, value) = false) Then
                Me.SendPropertyChanging
                Me._CliEstado = value
                Me.SendPropertyChanged("CliEstado")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CliCEP", DbType:="VarChar(9) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property CliCEP() As String
        Get
            Return Me._CliCEP
        End Get
        Set
            If (String.Equals(Me._CliCEP, value) = false) Then
                Me.SendPropertyChanging
                Me._CliCEP = value
                Me.SendPropertyChanged("CliCEP")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_CliTelefone", DbType:="VarChar(14)", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property CliTelefone() As String
        Get
            Return Me._CliTelefone
        End Get
        Set
            If (String.Equals(Me._CliTelefone, value) = false) Then
                Me.SendPropertyChanging
                Me._CliTelefone = value
                Me.SendPropertyChanged("CliTelefone")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_NumItens", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property NumItens() As Integer
        Get
            Return Me._NumItens
        End Get
        Set
            ' Integers compare directly; assigning the current value is a no-op with no
            ' notifications.
            If ((Me._NumItens = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._NumItens = value
                Me.SendPropertyChanged("NumItens")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set
            If ((Me._voa_version = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' IsVersion makes this the column that LINQ to SQL compares on update and delete; a mismatch
    ''' means another writer changed the row since it was read.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set
            ' Binary overrides Equals to compare byte contents, so assigning a different Binary
            ' holding the same bytes raises no events.
            If (Object.Equals(Me._verCol, value) = false) Then
                Me.SendPropertyChanging
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' ThisKey and OtherKey are both TransacaoID: the set contains the product rows whose
    ''' TransacaoID equals this row's key.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_PagSeguroTransacoe_Tb_PagSeguroTransacoesProduto", Storage:="_Tb_PagSeguroTransacoesProdutos", ThisKey:="TransacaoID", OtherKey:="TransacaoID")>  _
    Public Property Tb_PagSeguroTransacoesProdutos() As System.Data.Linq.EntitySet(Of Tb_PagSeguroTransacoesProduto)
        Get
            Return Me._Tb_PagSeguroTransacoesProdutos
        End Get
        Set
            ' Assign changes the contents of the existing set rather than swapping the object, so
            ' the attach and detach callbacks run for each item and references already handed out
            ' stay valid.
            Me._Tb_PagSeguroTransacoesProdutos.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        ' PropertyChangingEvent is the backing delegate Visual Basic creates for the event; it is
        ' Nothing while no handler is attached.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
        
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' A new argument object is made on each call because, unlike the changing event, it
            ' carries the property name.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
        
    End Sub
    
    ''' <summary>
    ''' Called by the EntitySet when a product row is added to this set.
    ''' </summary>
    Private Sub attach_Tb_PagSeguroTransacoesProdutos(ByVal entity As Tb_PagSeguroTransacoesProduto)
        ' Marks this parent as about to change before the child is touched, so a tracker records
        ' the parent as modified.
        Me.SendPropertyChanging
        ' Runs the child's reference setter, which also copies this row's TransacaoID into the
        ' child's key field.
        entity.Tb_PagSeguroTransacoe = Me
    End Sub
    
    Private Sub detach_Tb_PagSeguroTransacoesProdutos(ByVal entity As Tb_PagSeguroTransacoesProduto)
        ' Removing a row from the set counts as a change to the parent, as adding one does.
        Me.SendPropertyChanging
        ' Through the child's setter this clears the child's TransacaoID, and because the
        ' association has DeleteOnNull the orphaned product row is deleted on the next
        ' SubmitChanges rather than saved without a parent.
        entity.Tb_PagSeguroTransacoe = Nothing
    End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_PagSeguroTransacoesProdutos")>  _
Partial Public Class Tb_PagSeguroTransacoesProduto
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Shared empty-name argument, reused for every PropertyChanging raised by product rows.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' Database identity value; a new, unsaved object holds 0 until the insert, after which
    ''' AutoSync.OnInsert reads the generated number back.
    ''' </summary>
    Private _TransProdID As Decimal
    
    ''' <summary>
    ''' Foreign key to the parent; the reference setter writes this field directly, bypassing the
    ''' guard in the TransacaoID property.
    ''' </summary>
    Private _TransacaoID As String
    
    Private _ProdID As String
    
    Private _ProdDescricao As String
    
    Private _ProdValor As Decimal
    
    Private _ProdQuantidade As Integer
    
    Private _ProdFrete As System.Nullable(Of Decimal)
    
    Private _ProdExtras As System.Nullable(Of Decimal)
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    ''' <summary>
    ''' EntityRef is a structure held in this field, so its state (the entity and whether it was
    ''' loaded or assigned) lives inside this object.
    ''' </summary>
    Private _Tb_PagSeguroTransacoe As System.Data.Linq.EntityRef(Of Tb_PagSeguroTransacoe)
    
    Public Sub New()
        MyBase.New
        ' Starts as an empty reference with no deferred source, so HasLoadedOrAssignedValue is
        ' false until something is assigned or loaded.
        Me._Tb_PagSeguroTransacoe = New System.Data.Linq.EntityRef(Of Tb_PagSeguroTransacoe)()
        
    End Sub
    
    ''' <summary>
    ''' IsDbGenerated means the value is left out of inserts; setting it by hand on a new row has no
    ''' effect on the key the database assigns.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransProdID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Decimal(18,0) NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TransProdID() As Decimal
        Get
            Return Me._TransProdID
        End Get
        Set
            If ((Me._TransProdID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._TransProdID = value
                Me.SendPropertyChanged("TransProdID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_TransacaoID", DbType:="VarChar(36) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property TransacaoID() As String
        Get
            Return Me._TransacaoID
        End Get
        Set
            If (String.Equals(Me._TransacaoID, value) = false) Then
                ' Once the parent reference has been loaded or assigned, the key may only change
                ' through that reference; for a row attached to parent "A", setting TransacaoID to
                ' "B" throws instead of leaving key and reference out of step.
                If Me._Tb_PagSeguroTransacoe.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._TransacaoID = value
                Me.SendPropertyChanged("TransacaoID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProdID", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ProdID() As String
        Get
            Return Me._ProdID
        End Get
        Set
            If (String.Equals(Me._ProdID, value) = false) Then
                Me.SendPropertyChanging
                Me._ProdID = value
                Me.SendPropertyChanged("ProdID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProdDescricao", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ProdDescricao() As String
        Get
            Return Me._ProdDescricao
        End Get
        Set
            If (String.Equals(Me._ProdDescricao, value) = false) Then
                Me.SendPropertyChanging
                Me._ProdDescricao = value
                Me.SendPropertyChanged("ProdDescricao")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Non-nullable Decimal to match Money NOT NULL, so an unset price is 0 rather than Nothing.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProdValor", DbType:="Money NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ProdValor() As Decimal
        Get
            Return Me._ProdValor
        End Get
        Set
            If ((Me._ProdValor = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ProdValor = value
                Me.SendPropertyChanged("ProdValor")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Non-nullable quantity; an unset value stays 0.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProdQuantidade", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ProdQuantidade() As Integer
        Get
            Return Me._ProdQuantidade
        End Get
        Set
            If ((Me._ProdQuantidade = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ProdQuantidade = value
                Me.SendPropertyChanged("ProdQuantidade")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Nullable like the parent's freight value: Nothing means no value stored, and Nothing to 0
    ''' counts as a change.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProdFrete", DbType:="Money", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ProdFrete() As System.Nullable(Of Decimal)
        Get
            Return Me._ProdFrete
        End Get
        Set
            If (Me._ProdFrete.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ProdFrete = value
                Me.SendPropertyChanged("ProdFrete")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ProdExtras", DbType:="Money", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property ProdExtras() As System.Nullable(Of Decimal)
        Get
            Return Me._ProdExtras
        End Get
        Set
            If (Me._ProdExtras.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._ProdExtras = value
                Me.SendPropertyChanged("ProdExtras")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set
            If ((Me._voa_version = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Version column for product rows, re-read after every write and compared on update and
    ''' delete.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set
            If (Object.Equals(Me._verCol, value) = false) Then
                Me.SendPropertyChanging
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' IsForeignKey marks this side as owning the key; DeleteOnNull makes clearing the reference
    ''' delete the row on submit, and DeleteRule only describes the constraint for a schema the
    ''' mapper generates.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_PagSeguroTransacoe_Tb_PagSeguroTransacoesProduto", Storage:="_Tb_PagSeguroTransacoe", ThisKey:="TransacaoID", OtherKey:="TransacaoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
    Public Property Tb_PagSeguroTransacoe() As Tb_PagSeguroTransacoe
        Get
            ' Reading Entity may trigger a load of the parent when the reference has a deferred
            ' source.
            Return Me._Tb_PagSeguroTransacoe.Entity
        End Get
        Set
            ' Read before anything changes so the old parent can be detached afterwards.
            Dim previousValue As Tb_PagSeguroTransacoe = Me._Tb_PagSeguroTransacoe.Entity
            ' The second test lets assigning Nothing to a never-touched reference still run, so a
            ' new row explicitly set to Nothing is marked assigned and gets a Nothing key.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_PagSeguroTransacoe.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    ' Clearing the reference first matters: Remove calls the parent's detach
                    ' callback, which sets this property to Nothing again, and that nested call
                    ' now sees Nothing on both sides with an assigned reference and returns
                    ' without repeating the work.
                    Me._Tb_PagSeguroTransacoe.Entity = Nothing
                    previousValue.Tb_PagSeguroTransacoesProdutos.Remove(Me)
                End If
                ' Stored before the Add below for the same reason: the attach callback sets this
                ' property to the same parent, and the nested call finds the values equal and does
                ' nothing.
                Me._Tb_PagSeguroTransacoe.Entity = value
                If (Not (value) Is Nothing) Then
                    ' Puts this row into the new parent's product set, which raises
                    ' PropertyChanging on that parent.
                    value.Tb_PagSeguroTransacoesProdutos.Add(Me)
                    ' Written to the field, not the property, because the property would throw now
                    ' that the reference holds a value.
                    Me._TransacaoID = value.TransacaoID
                Else
                    ' A detached row keeps no stale key; with DeleteOnNull it is scheduled for
                    ' deletion instead of being updated.
                    Me._TransacaoID = CType(Nothing,String)
                End If
                ' Reports only the reference change; no separate PropertyChanged is raised for
                ' TransacaoID even though its field also changed.
                Me.SendPropertyChanged("Tb_PagSeguroTransacoe")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        ' Nothing when no handler is attached, in which case the call does nothing.
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
        
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            ' Carries the property name, so listeners can tell which value changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
        
    End Sub
End Class
