' Maps one row of dbo.Tb_Formas_Pagto and serves as the parent end of three one-to-many
' associations, each an EntitySet of child rows matched on pagtoID. The constructor wires each set
' to an attach and a detach callback. When an item enters or leaves a set, that callback raises
' this object's PropertyChanging and then sets or clears the child's Tb_Formas_Pagto reference.
' Scalar setters skip equal values; otherwise they bracket the field write with PropertyChanging
' and PropertyChanged. verCol is the only concurrency token.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Formas_Pagto")>  _
Public Class Tb_Formas_Pagto
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Shared empty-name args: a tracker needs only to know the object is about to change to
    ''' snapshot its original values, so one instance is reused by every setter and callback.
    ''' </summary>
    Private Shared emptyChangingEventArgs As  _
            System.ComponentModel.PropertyChangingEventArgs = _
            New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _pagtoID As Integer
    
    Private _pagtoAlias As String
    
    Private _pagtoNome As String
    
    Private _pagtoLogo As String
    
    Private _pagtoMinimo As Integer
    
    Private _pagtoMaximo As Integer
    
    Private _pagtoAtivo As Integer
    
    Private _pagtoInstrucoesGerais As String
    
    Private _pagtoInstrucoesRecibo As String
    
    Private _pagtoInstrucoesEmail As String
    
    Private _pagtoOrdenacao As Integer
    
    Private _ativo As Boolean
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    ''' <summary>
    ''' Each set is created once in the constructor and never replaced; the association setters copy
    ''' into it, so its callbacks stay attached for the object's lifetime.
    ''' </summary>
    Private _Tb_Formas_Pagto_Configs As EntitySet(Of Tb_Formas_Pagto_Config)
    
    Private _Tb_Pedidos_Pagamentos As EntitySet(Of Tb_Pedidos_Pagamento)
    
    Private _Tb_Regras_Parcelamentos As EntitySet(Of Tb_Regras_Parcelamento)
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Public Sub New()
        MyBase.New
        ' AddressOf binds each callback to this instance, so a set always knows which parent to
        ' write into a child's back-reference.
        Me._Tb_Formas_Pagto_Configs = New EntitySet(Of Tb_Formas_Pagto_Config)(AddressOf Me.attach_Tb_Formas_Pagto_Configs, AddressOf Me.detach_Tb_Formas_Pagto_Configs)
        Me._Tb_Pedidos_Pagamentos = New EntitySet(Of Tb_Pedidos_Pagamento)(AddressOf Me.attach_Tb_Pedidos_Pagamentos, AddressOf Me.detach_Tb_Pedidos_Pagamentos)
        Me._Tb_Regras_Parcelamentos = New EntitySet(Of Tb_Regras_Parcelamento)(AddressOf Me.attach_Tb_Regras_Parcelamentos, AddressOf Me.detach_Tb_Regras_Parcelamentos)
    End Sub
    
    ''' <summary>
    ''' No IsDbGenerated or AutoSync here, so unlike formaPagtoCfgID the caller must supply pagtoID
    ''' before insert; a new object otherwise keeps 0.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoID", DbType:="Int NOT NULL", IsPrimaryKey:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property pagtoID() As Integer
        Get
            Return Me._pagtoID
        End Get
        Set
            ' Changing this key rewrites no child already in the sets. A Tb_Formas_Pagto_Config
            ' copies pagtoID only when its Tb_Formas_Pagto reference is assigned, so existing
            ' children keep the old value.
            If ((Me._pagtoID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._pagtoID = value
                Me.SendPropertyChanged("pagtoID")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The VarChar(50) limit is declared for the mapping only; the setter accepts any length and
    ''' compares ordinally, so case-only edits count as changes.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoAlias", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property pagtoAlias() As String
        Get
            Return Me._pagtoAlias
        End Get
        Set
            If (String.Equals(Me._pagtoAlias, value) = false) Then
                Me.SendPropertyChanging
                Me._pagtoAlias = value
                Me.SendPropertyChanged("pagtoAlias")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoNome", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property pagtoNome() As String
        Get
            Return Me._pagtoNome
        End Get
        Set
            If (String.Equals(Me._pagtoNome, value) = false) Then
                Me.SendPropertyChanging
                Me._pagtoNome = value
                Me.SendPropertyChanged("pagtoNome")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoLogo", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property pagtoLogo() As String
        Get
            Return Me._pagtoLogo
        End Get
        Set
            If (String.Equals(Me._pagtoLogo, value) = false) Then
                Me.SendPropertyChanging
                Me._pagtoLogo = value
                Me.SendPropertyChanged("pagtoLogo")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Nothing relates pagtoMinimo to pagtoMaximo: any pair of Integers is accepted, including a
    ''' minimum above the maximum.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoMinimo", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property pagtoMinimo() As Integer
        Get
            Return Me._pagtoMinimo
        End Get
        Set
            If ((Me._pagtoMinimo = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._pagtoMinimo = value
                Me.SendPropertyChanged("pagtoMinimo")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoMaximo", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property pagtoMaximo() As Integer
        Get
            Return Me._pagtoMaximo
        End Get
        Set
            If ((Me._pagtoMaximo = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._pagtoMaximo = value
                Me.SendPropertyChanged("pagtoMaximo")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' pagtoAtivo is an Int column and ativo a separate Bit column; no setter keeps one in line
    ''' with the other.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoAtivo", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property pagtoAtivo() As Integer
        Get
            Return Me._pagtoAtivo
        End Get
        Set
            If ((Me._pagtoAtivo = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._pagtoAtivo = value
                Me.SendPropertyChanged("pagtoAtivo")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' NVarChar(MAX) holds Unicode text of any size, unlike the VarChar(50) columns above; Nothing
    ''' and an empty string compare unequal, so switching between them raises both events.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoInstrucoesGerais", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property pagtoInstrucoesGerais() As String
        Get
            Return Me._pagtoInstrucoesGerais
        End Get
        Set
            If (String.Equals(Me._pagtoInstrucoesGerais, value) = false) Then
                Me.SendPropertyChanging
                Me._pagtoInstrucoesGerais = value
                Me.SendPropertyChanged("pagtoInstrucoesGerais")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoInstrucoesRecibo", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property pagtoInstrucoesRecibo() As String
        Get
            Return Me._pagtoInstrucoesRecibo
        End Get
        Set
            If (String.Equals(Me._pagtoInstrucoesRecibo, value) = false) Then
                Me.SendPropertyChanging
                Me._pagtoInstrucoesRecibo = value
                Me.SendPropertyChanged("pagtoInstrucoesRecibo")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoInstrucoesEmail", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property pagtoInstrucoesEmail() As String
        Get
            Return Me._pagtoInstrucoesEmail
        End Get
        Set
            If (String.Equals(Me._pagtoInstrucoesEmail, value) = false) Then
                Me.SendPropertyChanging
                Me._pagtoInstrucoesEmail = value
                Me.SendPropertyChanged("pagtoInstrucoesEmail")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoOrdenacao", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property pagtoOrdenacao() As Integer
        Get
            Return Me._pagtoOrdenacao
        End Get
        Set
            If ((Me._pagtoOrdenacao = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._pagtoOrdenacao = value
                Me.SendPropertyChanged("pagtoOrdenacao")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ativo", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property ativo() As Boolean
        Get
            Return Me._ativo
        End Get
        Set
            If ((Me._ativo = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._ativo = value
                Me.SendPropertyChanged("ativo")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
    ''' The server writes rowversion on each insert and update, and AutoSync.Always reloads it after
    ''' both. Because IsVersion is set and every other column uses UpdateCheck.Never, this value
    ''' alone is compared when an update or delete checks for concurrent edits.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
    ''' ThisKey and OtherKey both name pagtoID: a child belongs here when its pagtoID equals this
    ''' row's. There is no IsForeignKey because the key lives on the child end.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Formas_Pagto_Tb_Formas_Pagto_Config", Storage:="_Tb_Formas_Pagto_Configs", ThisKey:="pagtoID", OtherKey:="pagtoID")>  _
    Public Property Tb_Formas_Pagto_Configs() As EntitySet(Of Tb_Formas_Pagto_Config)
        Get
            Return Me._Tb_Formas_Pagto_Configs
        End Get
        Set
            ' Assign replaces the set's contents with the given entities rather than swapping the
            ' collection object, so the constructor's instance and its callbacks stay in place.
            Me._Tb_Formas_Pagto_Configs.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Formas_Pagto_Tb_Pedidos_Pagamento", Storage:="_Tb_Pedidos_Pagamentos", ThisKey:="pagtoID", OtherKey:="pagtoID")>  _
    Public Property Tb_Pedidos_Pagamentos() As EntitySet(Of Tb_Pedidos_Pagamento)
        Get
            Return Me._Tb_Pedidos_Pagamentos
        End Get
        Set
            ' Same replacement of contents for the payment rows; the set object itself is never
            ' exchanged.
            Me._Tb_Pedidos_Pagamentos.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Formas_Pagto_Tb_Regras_Parcelamento", Storage:="_Tb_Regras_Parcelamentos", ThisKey:="pagtoID", OtherKey:="pagtoID")>  _
    Public Property Tb_Regras_Parcelamentos() As EntitySet(Of Tb_Regras_Parcelamento)
        Get
            Return Me._Tb_Regras_Parcelamentos
        End Get
        Set
            ' Same replacement of contents for the installment-rule rows.
            Me._Tb_Regras_Parcelamentos.Assign(value)
        End Set
    End Property
    
    ''' <summary>
    ''' Checked against the hidden backing field so nothing is raised when no tracker or listener
    ''' has subscribed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Raised after the write, with the real property name, so listeners can re-read the one value
    ''' that changed.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    ''' <summary>
    ''' Runs when a config row is added to Tb_Formas_Pagto_Configs. The parent is notified first so
    ''' a tracker records it, then the child's reference is pointed here. If the add came from the
    ''' child's own setter, that setter already stored Me, so this assignment finds an equal,
    ''' assigned value and returns. Otherwise the child's setter runs in full, storing Me and
    ''' copying pagtoID.
    ''' </summary>
    Private Sub attach_Tb_Formas_Pagto_Configs(ByVal entity As Tb_Formas_Pagto_Config)
        Me.SendPropertyChanging
        entity.Tb_Formas_Pagto = Me
    End Sub
    
    ''' <summary>
    ''' Runs when a config row leaves the set; clearing the child's reference makes its setter store
    ''' 0 as pagtoID.
    ''' </summary>
    Private Sub detach_Tb_Formas_Pagto_Configs(ByVal entity As Tb_Formas_Pagto_Config)
        Me.SendPropertyChanging
        entity.Tb_Formas_Pagto = Nothing
    End Sub
    
    ''' <summary>
    ''' Same order for payment rows: parent notified, then the row's Tb_Formas_Pagto pointed at this
    ''' object.
    ''' </summary>
    Private Sub attach_Tb_Pedidos_Pagamentos(ByVal entity As Tb_Pedidos_Pagamento)
        Me.SendPropertyChanging
        entity.Tb_Formas_Pagto = Me
    End Sub
    
    ''' <summary>
    ''' Parent notified, then the removed payment row's back-reference is cleared.
    ''' </summary>
    Private Sub detach_Tb_Pedidos_Pagamentos(ByVal entity As Tb_Pedidos_Pagamento)
        Me.SendPropertyChanging
        entity.Tb_Formas_Pagto = Nothing
    End Sub
    
    ''' <summary>
    ''' Parent notified, then the added installment-rule row's Tb_Formas_Pagto is pointed at this
    ''' object.
    ''' </summary>
    Private Sub attach_Tb_Regras_Parcelamentos(ByVal entity As Tb_Regras_Parcelamento)
        Me.SendPropertyChanging
        entity.Tb_Formas_Pagto = Me
    End Sub
    
    ''' <summary>
    ''' Parent notified, then the removed installment-rule row's back-reference is cleared.
    ''' </summary>
    Private Sub detach_Tb_Regras_Parcelamentos(ByVal entity As Tb_Regras_Parcelamento)
        Me.SendPropertyChanging
        entity.Tb_Formas_Pagto = Nothing
    End Sub
End Class
