' Maps one row of dbo.Tb_Frete_Transportadoras for LINQ to SQL, with scalar columns in private
' fields and two child collections, Tb_Fretes_Precos_Prazos and Tb_Pedidos, joined on transID.
' Setters raise PropertyChanging and then PropertyChanged only when the incoming value differs
' from the stored one, giving a DataContext the notice it needs to track edits. The constructor
' builds both EntitySets with attach and detach handlers that keep each child's
' Tb_Frete_Transportadora reference in step with membership. All columns skip update checks, so
' concurrency detection rests on the server-generated verCol rowversion.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions



<Table(Name:="dbo.Tb_Frete_Transportadoras")>  _
Public Class Tb_Frete_Transportadora
  Implements INotifyPropertyChanging, INotifyPropertyChanged
  
  ''' <summary>
  ''' Shared by all instances; because the name is empty, a PropertyChanging listener cannot tell
  ''' which column is about to change, only that this entity is.
  ''' </summary>
  Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = new PropertyChangingEventArgs(String.Empty)
  
  Private _transID As Integer
  
  Private _transNome As String
  
  ''' <summary>
  ''' The four limit fields are Long to mirror their BigInt NOT NULL columns, so any stored value
  ''' round-trips without narrowing.
  ''' </summary>
  Private _transPesoLimite As Long
  
  Private _transPesoInicioAdicional As Long
  
  Private _transLadoEmbalagemLimite As Long
  
  Private _transVolumeMedioLimite As Long
  
  Private _transCalculoPorCubagemTipo As Integer
  
  Private _transAtivoLoja As Boolean
  
  Private _transAtivoTelevendas As Boolean
  
  Private _transPrazoAdicional As Integer
  
  Private _transPrioridade As Integer
  
  Private _voa_version As Integer
  
  Private _verCol As Binary
  
  Private _Tb_Fretes_Precos_Prazos As EntitySet(Of Tb_Fretes_Precos_Prazo)
  
  Private _Tb_Pedidos As EntitySet(Of Tb_Pedido)
  
  <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
  Public Sub New()
    MyBase.New
    ' The callbacks must be wired before any child is added, which is why both sets are created
    ' here; a later Assign keeps these same instances.
    Me._Tb_Fretes_Precos_Prazos = New EntitySet(Of Tb_Fretes_Precos_Prazo)(AddressOf Me.attach_Tb_Fretes_Precos_Prazos, AddressOf Me.detach_Tb_Fretes_Precos_Prazos)
    Me._Tb_Pedidos = New EntitySet(Of Tb_Pedido)(AddressOf Me.attach_Tb_Pedidos, AddressOf Me.detach_Tb_Pedidos)
  End Sub
  
  ''' <summary>
  ''' IDENTITY key filled in by the database; AutoSync.OnInsert writes it back after insertion, so a
  ''' new carrier reads 0 until SubmitChanges has run.
  ''' </summary>
  <Column(Storage:="_transID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
  Public Property transID() As Integer
    Get
      Return Me._transID
    End Get
    Set
      ' Equality guard: with transID already 5, assigning 5 raises no events; assigning 6 raises
      ' PropertyChanging, stores 6, then raises PropertyChanged("transID").
      If ((Me._transID = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._transID = value
        Me.SendPropertyChanged("transID")
      End If
    End Set
  End Property
  
  <Column(Storage:="_transNome", DbType:="NVarChar(30) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
  Public Property transNome() As String
    Get
      Return Me._transNome
    End Get
    Set
      ' The setter does not check the 30-character length; only the column definition carries it.
      ' Comparison is ordinal and case-sensitive.
      If (String.Equals(Me._transNome, value) = false) Then
        Me.SendPropertyChanging
        Me._transNome = value
        Me.SendPropertyChanged("transNome")
      End If
    End Set
  End Property
  
  <Column(Storage:="_transPesoLimite", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
  Public Property transPesoLimite() As Long
    Get
      Return Me._transPesoLimite
    End Get
    Set
      ' Long comparison is exact, so 1000 replacing 1000 is ignored while 1001 marks the entity
      ' modified.
      If ((Me._transPesoLimite = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._transPesoLimite = value
        Me.SendPropertyChanged("transPesoLimite")
      End If
    End Set
  End Property
  
  <Column(Storage:="_transPesoInicioAdicional", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
  Public Property transPesoInicioAdicional() As Long
    Get
      Return Me._transPesoInicioAdicional
    End Get
    Set
      If ((Me._transPesoInicioAdicional = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._transPesoInicioAdicional = value
        Me.SendPropertyChanged("transPesoInicioAdicional")
      End If
    End Set
  End Property
  
  <Column(Storage:="_transLadoEmbalagemLimite", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
  Public Property transLadoEmbalagemLimite() As Long
    Get
      Return Me._transLadoEmbalagemLimite
    End Get
    Set
      If ((Me._transLadoEmbalagemLimite = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._transLadoEmbalagemLimite = value
        Me.SendPropertyChanged("transLadoEmbalagemLimite")
      End If
    End Set
  End Property
  
  <Column(Storage:="_transVolumeMedioLimite", DbType:="BigInt NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
  Public Property transVolumeMedioLimite() As Long
    Get
      Return Me._transVolumeMedioLimite
    End Get
    Set
      If ((Me._transVolumeMedioLimite = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._transVolumeMedioLimite = value
        Me.SendPropertyChanged("transVolumeMedioLimite")
      End If
    End Set
  End Property
  
  <Column(Storage:="_transCalculoPorCubagemTipo", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
  Public Property transCalculoPorCubagemTipo() As Integer
    Get
      Return Me._transCalculoPorCubagemTipo
    End Get
    Set
      ' Stored as a plain Integer with no range check, so any Int value passes through to the
      ' column.
      If ((Me._transCalculoPorCubagemTipo = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._transCalculoPorCubagemTipo = value
        Me.SendPropertyChanged("transCalculoPorCubagemTipo")
      End If
    End Set
  End Property
  
  <Column(Storage:="_transAtivoLoja", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
  Public Property transAtivoLoja() As Boolean
    Get
      Return Me._transAtivoLoja
    End Get
    Set
      ' For the Boolean flags the guard means reassigning True to a flag that is already True
      ' leaves the entity unmodified.
      If ((Me._transAtivoLoja = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._transAtivoLoja = value
        Me.SendPropertyChanged("transAtivoLoja")
      End If
    End Set
  End Property
  
  <Column(Storage:="_transAtivoTelevendas", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
  Public Property transAtivoTelevendas() As Boolean
    Get
      Return Me._transAtivoTelevendas
    End Get
    Set
      If ((Me._transAtivoTelevendas = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._transAtivoTelevendas = value
        Me.SendPropertyChanged("transAtivoTelevendas")
      End If
    End Set
  End Property
  
  <Column(Storage:="_transPrazoAdicional", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
  Public Property transPrazoAdicional() As Integer
    Get
      Return Me._transPrazoAdicional
    End Get
    Set
      If ((Me._transPrazoAdicional = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._transPrazoAdicional = value
        Me.SendPropertyChanged("transPrazoAdicional")
      End If
    End Set
  End Property
  
  <Column(Storage:="_transPrioridade", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
  Public Property transPrioridade() As Integer
    Get
      Return Me._transPrioridade
    End Get
    Set
      ' Example: raising transPrioridade from 3 to 4 emits PropertyChanging with the shared empty
      ' argument, then PropertyChanged carrying "transPrioridade".
      If ((Me._transPrioridade = value)  _
                  = false) Then
        Me.SendPropertyChanging
        Me._transPrioridade = value
        Me.SendPropertyChanged("transPrioridade")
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
  ''' Regenerated by the server on each insert and update and reloaded through AutoSync.Always;
  ''' IsVersion makes it the value compared on update and delete, so an outdated copy causes a
  ''' change conflict.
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
  
  <Association(Name:="Tb_Frete_Transportadora_Tb_Fretes_Precos_Prazo", Storage:="_Tb_Fretes_Precos_Prazos", ThisKey:="transID", OtherKey:="transID")>  _
  Public Property Tb_Fretes_Precos_Prazos() As EntitySet(Of Tb_Fretes_Precos_Prazo)
    Get
      Return Me._Tb_Fretes_Precos_Prazos
    End Get
    Set
      ' Replaces the existing set's contents instead of the field itself, so additions and
      ' removals still pass through the attach and detach handlers.
      Me._Tb_Fretes_Precos_Prazos.Assign(value)
    End Set
  End Property
  
  <Association(Name:="Tb_Frete_Transportadora_Tb_Pedido", Storage:="_Tb_Pedidos", ThisKey:="transID", OtherKey:="transID")>  _
  Public Property Tb_Pedidos() As EntitySet(Of Tb_Pedido)
    Get
      Return Me._Tb_Pedidos
    End Get
    Set
      Me._Tb_Pedidos.Assign(value)
    End Set
  End Property
  
  Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
  
  Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
  
  Protected Overridable Sub SendPropertyChanging()
    ' Checks the hidden delegate field behind the event; with no subscribers it is Nothing and
    ' nothing is raised.
    If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                = true) Then
      RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
    End If
  End Sub
  
  Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
    If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                = true) Then
      ' A fresh argument with the property name is created on each call, unlike the shared
      ' changing argument.
      RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End If
  End Sub
  
  ''' <summary>
  ''' Runs when a row joins Tb_Fretes_Precos_Prazos: the carrier signals a pending change, then the
  ''' child's reference is pointed back at this instance.
  ''' </summary>
  Private Sub attach_Tb_Fretes_Precos_Prazos(ByVal entity As Tb_Fretes_Precos_Prazo)
    Me.SendPropertyChanging
    entity.Tb_Frete_Transportadora = Me
  End Sub
  
  ''' <summary>
  ''' Runs on removal; the child's Tb_Frete_Transportadora is set to Nothing so it no longer points
  ''' at this carrier.
  ''' </summary>
  Private Sub detach_Tb_Fretes_Precos_Prazos(ByVal entity As Tb_Fretes_Precos_Prazo)
    Me.SendPropertyChanging
    entity.Tb_Frete_Transportadora = Nothing
  End Sub
  
  ''' <summary>
  ''' Runs when an order joins Tb_Pedidos, linking the order's back-reference to this carrier after
  ''' the change notice.
  ''' </summary>
  Private Sub attach_Tb_Pedidos(ByVal entity As Tb_Pedido)
    Me.SendPropertyChanging
    entity.Tb_Frete_Transportadora = Me
  End Sub
  
  ''' <summary>
  ''' Runs when an order leaves Tb_Pedidos; its carrier reference is cleared after the change
  ''' notice.
  ''' </summary>
  Private Sub detach_Tb_Pedidos(ByVal entity As Tb_Pedido)
    Me.SendPropertyChanging
    entity.Tb_Frete_Transportadora = Nothing
  End Sub
End Class
