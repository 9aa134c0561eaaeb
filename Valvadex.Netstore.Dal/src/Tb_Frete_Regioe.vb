' Maps one row of the dbo.Tb_Frete_Regioes table for LINQ to SQL, holding its scalar columns in
' private fields and exposing four child collections keyed by freteRegiaoID. Each scalar setter
' compares the incoming value with the stored one and, only on a real change, raises
' PropertyChanging before the write and PropertyChanged after it, which is how a DataContext
' change tracker learns the row is dirty. The constructor builds the EntitySets with attach and
' detach callbacks, so adding or removing a child also sets or clears that child's Tb_Frete_Regioe
' reference. Every column opts out of update checks, leaving conflict detection to the verCol
' rowversion.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions



<Table(Name:="dbo.Tb_Frete_Regioes")>  _
Public Class Tb_Frete_Regioe
  Implements INotifyPropertyChanging, INotifyPropertyChanged
  
  ''' <summary>
  ''' One shared argument object is reused for every PropertyChanging event; its property name is
  ''' empty, so listeners learn only that this entity is about to change, not which member.
  ''' </summary>
  Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = new PropertyChangingEventArgs(String.Empty)
  
  Private _freteRegiaoID As Integer
  
  Private _freteRegiaoDescricao As String
  
  Private _freteRegiaoMinCompra As Decimal
  
  Private _freteRegiaoDataIni As Date
  
  Private _freteRegiaoDataFim As Date
  
  Private _freteRegiaoIcone As String
  
  Private _voa_version As Integer
  
  Private _verCol As Binary
  
  Private _Tb_Frete_Gratis_Regioes As EntitySet(Of Tb_Frete_Gratis_Regioe)
  
  Private _Tb_Parceiros As EntitySet(Of Tb_Parceiro)
  
  Private _Tb_Clientes_Perfis As EntitySet(Of Tb_Clientes_Perfi)
  
  Private _Tb_Produtos As EntitySet(Of Tb_Produto)
  
  <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
  Public Sub New()
    MyBase.New
    ' Each EntitySet receives this class's attach and detach callbacks at construction, so they
    ' are in place before any child can be added; replacing one of these fields with a fresh
    ' EntitySet would lose them.
    Me._Tb_Frete_Gratis_Regioes = New EntitySet(Of Tb_Frete_Gratis_Regioe)(AddressOf Me.attach_Tb_Frete_Gratis_Regioes, AddressOf Me.detach_Tb_Frete_Gratis_Regioes)
    Me._Tb_Parceiros = New EntitySet(Of Tb_Parceiro)(AddressOf Me.attach_Tb_Parceiros, AddressOf Me.detach_Tb_Parceiros)
    Me._Tb_Clientes_Perfis = New EntitySet(Of Tb_Clientes_Perfi)(AddressOf Me.attach_Tb_Clientes_Perfis, AddressOf Me.detach_Tb_Clientes_Perfis)
    Me._Tb_Produtos = New EntitySet(Of Tb_Produto)(AddressOf Me.attach_Tb_Produtos, AddressOf Me.detach_Tb_Produtos)
  End Sub
  
  ''' <summary>
  ''' Key produced by the IDENTITY column; AutoSync.OnInsert copies the database value back into
  ''' _freteRegiaoID after the row is inserted, so a new entity reads 0 until then.
  ''' </summary>
  <Column(Storage:="_freteRegiaoID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
  Public Property freteRegiaoID() As Integer
    Get
      Return Me._freteRegiaoID
    End Get
    Set
      ' Guard repeated in every scalar setter: assigning the value already held raises nothing, so
      ' the entity is not reported as changed. Example: 7 over a stored 7 does nothing; 8 raises
      ' PropertyChanging, stores 8, then raises PropertyChanged("freteRegiaoID").
      If ((Me._freteRegiaoID = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._freteRegiaoID = value
        Me.SendPropertyChanged("freteRegiaoID")
      End If
    End Set
  End Property
  
  <Column(Storage:="_freteRegiaoDescricao", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
  Public Property freteRegiaoDescricao() As String
    Get
      Return Me._freteRegiaoDescricao
    End Get
    Set
      ' String.Equals here is ordinal and case-sensitive and treats two Nothing values as equal,
      ' so "Sul" replacing "sul" counts as a change.
      If (String.Equals(Me._freteRegiaoDescricao, value) = false) Then
        Me.SendPropertyChanging
        Me._freteRegiaoDescricao = value
        Me.SendPropertyChanged("freteRegiaoDescricao")
      End If
    End Set
  End Property
  
  <Column(Storage:="_freteRegiaoMinCompra", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
  Public Property freteRegiaoMinCompra() As Decimal
    Get
      Return Me._freteRegiaoMinCompra
    End Get
    Set
      ' Decimal equality ignores scale, so writing 50D over a stored 50.00D is treated as
      ' unchanged and raises no events.
      If ((Me._freteRegiaoMinCompra = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._freteRegiaoMinCompra = value
        Me.SendPropertyChanged("freteRegiaoMinCompra")
      End If
    End Set
  End Property
  
  <Column(Storage:="_freteRegiaoDataIni", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
  Public Property freteRegiaoDataIni() As Date
    Get
      Return Me._freteRegiaoDataIni
    End Get
    Set
      ' SmallDateTime has a narrower range than Date and keeps only minute precision, so an
      ' unassigned Date (its minimum value) falls outside it and seconds are dropped on save.
      If ((Me._freteRegiaoDataIni = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._freteRegiaoDataIni = value
        Me.SendPropertyChanged("freteRegiaoDataIni")
      End If
    End Set
  End Property
  
  <Column(Storage:="_freteRegiaoDataFim", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
  Public Property freteRegiaoDataFim() As Date
    Get
      Return Me._freteRegiaoDataFim
    End Get
    Set
      If ((Me._freteRegiaoDataFim = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._freteRegiaoDataFim = value
        Me.SendPropertyChanged("freteRegiaoDataFim")
      End If
    End Set
  End Property
  
  <Column(Storage:="_freteRegiaoIcone", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
  Public Property freteRegiaoIcone() As String
    Get
      Return Me._freteRegiaoIcone
    End Get
    Set
      ' Non-Unicode VarChar(50) column; the same ordinal comparison as the description setter
      ' decides whether a change is raised.
      If (String.Equals(Me._freteRegiaoIcone, value) = false) Then
        Me.SendPropertyChanging
        Me._freteRegiaoIcone = value
        Me.SendPropertyChanged("freteRegiaoIcone")
      End If
    End Set
  End Property
  
  <Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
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
  ''' Server-written row version: AutoSync.Always reloads it after every insert and update, and
  ''' IsVersion makes LINQ to SQL include it in the WHERE clause of updates and deletes, so a row
  ''' altered elsewhere since it was read makes SubmitChanges report a change conflict.
  ''' Object.Equals copes with Nothing on either side.
  ''' </summary>
  <Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
  Public Property verCol() As Binary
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
  
  <Association(Name:="Tb_Frete_Regioe_Tb_Frete_Gratis_Regioe", Storage:="_Tb_Frete_Gratis_Regioes", ThisKey:="freteRegiaoID", OtherKey:="freteRegiaoID")>  _
  Public Property Tb_Frete_Gratis_Regioes() As EntitySet(Of Tb_Frete_Gratis_Regioe)
    Get
      Return Me._Tb_Frete_Gratis_Regioes
    End Get
    Set
      ' Assign replaces the contents of the existing EntitySet rather than swapping the field, so
      ' the attach and detach callbacks keep firing for the items added and removed.
      Me._Tb_Frete_Gratis_Regioes.Assign(value)
    End Set
  End Property
  
  <Association(Name:="Tb_Frete_Regioe_Tb_Parceiro", Storage:="_Tb_Parceiros", ThisKey:="freteRegiaoID", OtherKey:="freteRegiaoID")>  _
  Public Property Tb_Parceiros() As EntitySet(Of Tb_Parceiro)
    Get
      Return Me._Tb_Parceiros
    End Get
    Set
      Me._Tb_Parceiros.Assign(value)
    End Set
  End Property
  
  <Association(Name:="Tb_Frete_Regioe_Tb_Clientes_Perfi", Storage:="_Tb_Clientes_Perfis", ThisKey:="freteRegiaoID", OtherKey:="freteRegiaoID")>  _
  Public Property Tb_Clientes_Perfis() As EntitySet(Of Tb_Clientes_Perfi)
    Get
      Return Me._Tb_Clientes_Perfis
    End Get
    Set
      Me._Tb_Clientes_Perfis.Assign(value)
    End Set
  End Property
  
  <Association(Name:="Tb_Frete_Regioe_Tb_Produto", Storage:="_Tb_Produtos", ThisKey:="freteRegiaoID", OtherKey:="freteRegiaoID")>  _
  Public Property Tb_Produtos() As EntitySet(Of Tb_Produto)
    Get
      Return Me._Tb_Produtos
    End Get
    Set
      Me._Tb_Produtos.Assign(value)
    End Set
  End Property
  
  Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
  
  Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
  
  Protected Overridable Sub SendPropertyChanging()
    ' PropertyChangingEvent is the hidden delegate field Visual Basic creates for the event; it is
    ' Nothing while nobody has subscribed, and then no event is raised.
    If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                = true) Then
      RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End If
  End Sub
  
  ''' <summary>
  ''' Unlike the changing event, a new argument carrying the property name is allocated on each
  ''' call.
  ''' </summary>
  Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
    If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                = true) Then
      RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End If
  End Sub
  
  ''' <summary>
  ''' Called by the EntitySet when a child is added: the parent first signals a pending change, then
  ''' points the child's back-reference at this instance so both ends of the freteRegiaoID
  ''' association agree.
  ''' </summary>
  Private Sub attach_Tb_Frete_Gratis_Regioes(ByVal entity As Tb_Frete_Gratis_Regioe)
    Me.SendPropertyChanging
    entity.Tb_Frete_Regioe = Me
  End Sub
  
  ''' <summary>
  ''' Called when a child leaves the set; the child's reference is cleared, leaving it without a
  ''' region until it is attached elsewhere.
  ''' </summary>
  Private Sub detach_Tb_Frete_Gratis_Regioes(ByVal entity As Tb_Frete_Gratis_Regioe)
    Me.SendPropertyChanging
    entity.Tb_Frete_Regioe = Nothing
  End Sub
  
  Private Sub attach_Tb_Parceiros(ByVal entity As Tb_Parceiro)
    Me.SendPropertyChanging
    entity.Tb_Frete_Regioe = Me
  End Sub
  
  Private Sub detach_Tb_Parceiros(ByVal entity As Tb_Parceiro)
    Me.SendPropertyChanging
    entity.Tb_Frete_Regioe = Nothing
  End Sub
  
  Private Sub attach_Tb_Clientes_Perfis(ByVal entity As Tb_Clientes_Perfi)
    Me.SendPropertyChanging
    entity.Tb_Frete_Regioe = Me
  End Sub
  
  Private Sub detach_Tb_Clientes_Perfis(ByVal entity As Tb_Clientes_Perfi)
    Me.SendPropertyChanging
    entity.Tb_Frete_Regioe = Nothing
  End Sub
  
  Private Sub attach_Tb_Produtos(ByVal entity As Tb_Produto)
    Me.SendPropertyChanging
    entity.Tb_Frete_Regioe = Me
  End Sub
  
  Private Sub detach_Tb_Produtos(ByVal entity As Tb_Produto)
    Me.SendPropertyChanging
    entity.Tb_Frete_Regioe = Nothing
  End Sub
End Class
