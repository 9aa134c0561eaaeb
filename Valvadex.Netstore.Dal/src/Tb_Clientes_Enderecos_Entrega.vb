' Maps a row of dbo.Tb_Clientes_Enderecos_Entrega, owned by one Tb_Cliente, to an object that LINQ
' to SQL loads, tracks and saves. Each column property guards its setter with an equality test. It
' then runs a fixed sequence: Changing hook, PropertyChanging, field write, PropertyChanged with
' the column name, Changed hook. The owner link is held twice, as the clienteID number and as the
' Tb_Cliente reference. The reference setter keeps the number and the owner's
' Tb_Clientes_Enderecos_Entregas collection in step, and the clienteID setter refuses changes once
' the reference is set. Saving checks concurrency only through the verCol rowversion.
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Table(Name:="dbo.Tb_Clientes_Enderecos_Entrega")> _
Partial Public Class Tb_Clientes_Enderecos_Entrega
Implements INotifyPropertyChanging, INotifyPropertyChanged

''' <summary>
''' A single shared args object with an empty name serves every PropertyChanging raise on every
''' instance. No allocation is made per change, but the column is not named.
''' </summary>
Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

Private _clienteEnderecoEntregaID As Integer

Private _clienteID As Integer

Private _clienteEndEntregaIdent As String

Private _clienteEndEntregaNome As String

''' <summary>
''' This is a .NET Char, so a new address holds the zero character until it is set; it maps to
''' Char(1), exactly one character.
''' </summary>
Private _clienteEndEntregaTipo As Char

    Private _clienteEndEntregaLogradouro As String

Private _clienteEndEntregaNumero As String

Private _clienteEndEntregaCompl As String

Private _clienteEndEntregaBairro As String

Private _clienteEndEntregaCidade As String

Private _clienteEndEntregaEstado As String

Private _clienteEndEntregaPais As String

Private _clienteEndEntregaCEP As String

Private _clienteEndEntregaCEPvalido As Boolean

Private _clienteEndEntregaReferencia As String

Private _clienteEndEntregaTelefone As String

Private _voa_version As Integer

Private _verCol As System.Data.Linq.Binary

''' <summary>
''' Holds the owning client, and whether this EntityRef is loaded or assigned decides whether
''' clienteID may still be set directly.
''' </summary>
Private _Tb_Cliente As EntityRef(Of Tb_Cliente)

#Region "Extensibility Method Definitions"
Partial Private Sub OnLoaded()
End Sub
Partial Private Sub OnValidate(ByVal action As System.Data.Linq.ChangeAction)
End Sub
Partial Private Sub OnCreated()
End Sub
Partial Private Sub OnclienteEnderecoEntregaIDChanging(ByVal value As Integer)
End Sub
Partial Private Sub OnclienteEnderecoEntregaIDChanged()
End Sub
Partial Private Sub OnclienteIDChanging(ByVal value As Integer)
End Sub
Partial Private Sub OnclienteIDChanged()
End Sub
Partial Private Sub OnclienteEndEntregaIdentChanging(ByVal value As String)
End Sub
Partial Private Sub OnclienteEndEntregaIdentChanged()
End Sub
Partial Private Sub OnclienteEndEntregaNomeChanging(ByVal value As String)
End Sub
Partial Private Sub OnclienteEndEntregaNomeChanged()
End Sub
Partial Private Sub OnclienteEndEntregaTipoChanging(ByVal value As Char)
End Sub
Partial Private Sub OnclienteEndEntregaTipoChanged()
End Sub
Partial Private Sub OnclienteEndEntregaLogradouroChanging(ByVal value As String)
End Sub
Partial Private Sub OnclienteEndEntregaLogradouroChanged()
End Sub
Partial Private Sub OnclienteEndEntregaNumeroChanging(ByVal value As String)
End Sub
Partial Private Sub OnclienteEndEntregaNumeroChanged()
End Sub
Partial Private Sub OnclienteEndEntregaComplChanging(ByVal value As String)
End Sub
Partial Private Sub OnclienteEndEntregaComplChanged()
End Sub
Partial Private Sub OnclienteEndEntregaBairroChanging(ByVal value As String)
End Sub
Partial Private Sub OnclienteEndEntregaBairroChanged()
End Sub
Partial Private Sub OnclienteEndEntregaCidadeChanging(ByVal value As String)
End Sub
Partial Private Sub OnclienteEndEntregaCidadeChanged()
End Sub
Partial Private Sub OnclienteEndEntregaEstadoChanging(ByVal value As String)
End Sub
Partial Private Sub OnclienteEndEntregaEstadoChanged()
End Sub
Partial Private Sub OnclienteEndEntregaPaisChanging(ByVal value As String)
End Sub
Partial Private Sub OnclienteEndEntregaPaisChanged()
End Sub
Partial Private Sub OnclienteEndEntregaCEPChanging(ByVal value As String)
End Sub
Partial Private Sub OnclienteEndEntregaCEPChanged()
End Sub
Partial Private Sub OnclienteEndEntregaCEPvalidoChanging(ByVal value As Boolean)
End Sub
Partial Private Sub OnclienteEndEntregaCEPvalidoChanged()
End Sub
Partial Private Sub OnclienteEndEntregaReferenciaChanging(ByVal value As String)
End Sub
Partial Private Sub OnclienteEndEntregaReferenciaChanged()
End Sub
Partial Private Sub OnclienteEndEntregaTelefoneChanging(ByVal value As String)
End Sub
Partial Private Sub OnclienteEndEntregaTelefoneChanged()
End Sub
Partial Private Sub Onvoa_versionChanging(ByVal value As Integer)
End Sub
Partial Private Sub Onvoa_versionChanged()
End Sub
Partial Private Sub OnverColChanging(ByVal value As System.Data.Linq.Binary)
End Sub
Partial Private Sub OnverColChanged()
End Sub
#End Region

''' <summary>
''' The owner reference starts empty and unassigned, then the OnCreated hook runs. String columns
''' stay Nothing until assigned, even where the table forbids NULL.
''' </summary>
Public Sub New()
MyBase.New
Me._Tb_Cliente = New EntityRef(Of Tb_Cliente)
OnCreated
End Sub

''' <summary>
''' This is the database identity and primary key. It is 0 on a new address until SubmitChanges
''' inserts the row and AutoSync.OnInsert copies the new number back.
''' </summary>
<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEnderecoEntregaID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEnderecoEntregaID() As Integer
Get
Return Me._clienteEnderecoEntregaID
End Get
Set
If ((Me._clienteEnderecoEntregaID = value)  _
			= false) Then
	Me.OnclienteEnderecoEntregaIDChanging(value)
	Me.SendPropertyChanging
	Me._clienteEnderecoEntregaID = value
	Me.SendPropertyChanged("clienteEnderecoEntregaID")
	Me.OnclienteEnderecoEntregaIDChanged
End If

End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteID() As Integer
Get
Return Me._clienteID
End Get
Set
If ((Me._clienteID = value)  _
			= false) Then
	' Direct key edits are allowed only while the owner reference is untouched. After Tb_Cliente
	' is loaded or assigned, writing a different number throws
	' ForeignKeyReferenceAlreadyHasValueException. Writing the same number fails the equality test
	' and does nothing.
	If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
		Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
	End If
	Me.OnclienteIDChanging(value)
	Me.SendPropertyChanging
	Me._clienteID = value
	Me.SendPropertyChanged("clienteID")
	Me.OnclienteIDChanged
End If

End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaIdent", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaIdent() As String
Get
Return Me._clienteEndEntregaIdent
End Get
Set
' String.Equals compares ordinally, so "Casa" and "casa" are different values and raise events.
' The column is NVarChar(100) NOT NULL, yet nothing here rejects Nothing or longer text before
' save.
If (String.Equals(Me._clienteEndEntregaIdent, value) = false) Then
	Me.OnclienteEndEntregaIdentChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaIdent = value
	Me.SendPropertyChanged("clienteEndEntregaIdent")
	Me.OnclienteEndEntregaIdentChanged
End If

End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaNome", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaNome() As String
Get
Return Me._clienteEndEntregaNome
End Get
Set
If (String.Equals(Me._clienteEndEntregaNome, value) = false) Then
	Me.OnclienteEndEntregaNomeChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaNome = value
	Me.SendPropertyChanged("clienteEndEntregaNome")
	Me.OnclienteEndEntregaNomeChanged
End If

End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaTipo", DbType:="Char(1) NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaTipo() As Char
Get
Return Me._clienteEndEntregaTipo
End Get
Set
If ((Me._clienteEndEntregaTipo = value)  _
			= false) Then
	Me.OnclienteEndEntregaTipoChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaTipo = value
	Me.SendPropertyChanged("clienteEndEntregaTipo")
	Me.OnclienteEndEntregaTipoChanged
End If

End Set
End Property

''' <summary>
''' At up to 110 Unicode characters this is the longest text column in the table, and it is
''' required.
''' </summary>
<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaLogradouro", DbType:="NVarChar(110) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaLogradouro() As String
Get
Return Me._clienteEndEntregaLogradouro
End Get
Set
If (String.Equals(Me._clienteEndEntregaLogradouro, value) = false) Then
	Me.OnclienteEndEntregaLogradouroChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaLogradouro = value
	Me.SendPropertyChanged("clienteEndEntregaLogradouro")
	Me.OnclienteEndEntregaLogradouroChanged
End If

End Set
End Property

''' <summary>
''' The column is VarChar(11), not NVarChar, so this is non-Unicode text of at most 11 characters,
''' and characters outside the database code page may not survive the round trip.
''' </summary>
<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaNumero", DbType:="VarChar(11) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaNumero() As String
Get
Return Me._clienteEndEntregaNumero
End Get
Set
If (String.Equals(Me._clienteEndEntregaNumero, value) = false) Then
	Me.OnclienteEndEntregaNumeroChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaNumero = value
	Me.SendPropertyChanged("clienteEndEntregaNumero")
	Me.OnclienteEndEntregaNumeroChanged
End If

End Set
End Property

''' <summary>
''' This is one of the two nullable columns in this table, along with clienteEndEntregaBairro.
''' Nothing is a valid stored value, and Nothing versus an empty string still counts as a change.
''' </summary>
<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaCompl", DbType:="NVarChar(100)", UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaCompl() As String
Get
Return Me._clienteEndEntregaCompl
End Get
Set
If (String.Equals(Me._clienteEndEntregaCompl, value) = false) Then
	Me.OnclienteEndEntregaComplChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaCompl = value
	Me.SendPropertyChanged("clienteEndEntregaCompl")
	Me.OnclienteEndEntregaComplChanged
End If

End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaBairro", DbType:="NVarChar(72)", UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaBairro() As String
Get
Return Me._clienteEndEntregaBairro
End Get
Set
If (String.Equals(Me._clienteEndEntregaBairro, value) = false) Then
	Me.OnclienteEndEntregaBairroChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaBairro = value
	Me.SendPropertyChanged("clienteEndEntregaBairro")
	Me.OnclienteEndEntregaBairroChanged
End If

End Set
End Property

''' <summary>
''' Cidade, Estado and Pais are required Unicode columns of 72, 30 and 72 characters, and none of
''' these limits is enforced before save.
''' </summary>
<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaCidade", DbType:="NVarChar(72) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaCidade() As String
Get
Return Me._clienteEndEntregaCidade
End Get
Set
If (String.Equals(Me._clienteEndEntregaCidade, value) = false) Then
	Me.OnclienteEndEntregaCidadeChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaCidade = value
	Me.SendPropertyChanged("clienteEndEntregaCidade")
	Me.OnclienteEndEntregaCidadeChanged
End If

End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaEstado", DbType:="NVarChar(30) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaEstado() As String
Get
Return Me._clienteEndEntregaEstado
End Get
Set
If (String.Equals(Me._clienteEndEntregaEstado, value) = false) Then
	Me.OnclienteEndEntregaEstadoChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaEstado = value
	Me.SendPropertyChanged("clienteEndEntregaEstado")
	Me.OnclienteEndEntregaEstadoChanged
End If

End Set
End Property

<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaPais", DbType:="NVarChar(72) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaPais() As String
Get
Return Me._clienteEndEntregaPais
End Get
Set
If (String.Equals(Me._clienteEndEntregaPais, value) = false) Then
	Me.OnclienteEndEntregaPaisChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaPais = value
	Me.SendPropertyChanged("clienteEndEntregaPais")
	Me.OnclienteEndEntregaPaisChanged
End If

End Set
End Property

''' <summary>
''' The value is kept as VarChar(15) text rather than a number, so leading zeros and separators are
''' preserved. Changing it does not touch clienteEndEntregaCEPvalido.
''' </summary>
<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaCEP", DbType:="VarChar(15) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaCEP() As String
Get
Return Me._clienteEndEntregaCEP
End Get
Set
If (String.Equals(Me._clienteEndEntregaCEP, value) = false) Then
	Me.OnclienteEndEntregaCEPChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaCEP = value
	Me.SendPropertyChanged("clienteEndEntregaCEP")
	Me.OnclienteEndEntregaCEPChanged
End If

End Set
End Property

''' <summary>
''' Starts False on a new address and changes only when assigned; no other setter here writes it.
''' </summary>
<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaCEPvalido", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaCEPvalido() As Boolean
Get
Return Me._clienteEndEntregaCEPvalido
End Get
Set
If ((Me._clienteEndEntregaCEPvalido = value)  _
			= false) Then
	Me.OnclienteEndEntregaCEPvalidoChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaCEPvalido = value
	Me.SendPropertyChanged("clienteEndEntregaCEPvalido")
	Me.OnclienteEndEntregaCEPvalidoChanged
End If

End Set
End Property

''' <summary>
''' The NVarChar(100) column is required, so Nothing here still fails at save even though this
''' setter accepts it.
''' </summary>
<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaReferencia", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaReferencia() As String
Get
Return Me._clienteEndEntregaReferencia
End Get
Set
If (String.Equals(Me._clienteEndEntregaReferencia, value) = false) Then
	Me.OnclienteEndEntregaReferenciaChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaReferencia = value
	Me.SendPropertyChanged("clienteEndEntregaReferencia")
	Me.OnclienteEndEntregaReferenciaChanged
End If

End Set
End Property

''' <summary>
''' Free text of up to 25 Unicode characters with no format check in this setter.
''' </summary>
<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteEndEntregaTelefone", DbType:="NVarChar(25) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
Public Property clienteEndEntregaTelefone() As String
Get
Return Me._clienteEndEntregaTelefone
End Get
Set
If (String.Equals(Me._clienteEndEntregaTelefone, value) = false) Then
	Me.OnclienteEndEntregaTelefoneChanging(value)
	Me.SendPropertyChanging
	Me._clienteEndEntregaTelefone = value
	Me.SendPropertyChanged("clienteEndEntregaTelefone")
	Me.OnclienteEndEntregaTelefoneChanged
End If

End Set
End Property

''' <summary>
''' Plain integer column with no role in concurrency; nothing here increments it on save.
''' </summary>
<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
Public Property voa_version() As Integer
Get
Return Me._voa_version
End Get
Set
If ((Me._voa_version = value)  _
			= false) Then
	Me.Onvoa_versionChanging(value)
	Me.SendPropertyChanging
	Me._voa_version = value
	Me.SendPropertyChanged("voa_version")
	Me.Onvoa_versionChanged
End If

End Set
End Property

''' <summary>
''' The database rewrites this rowversion on each insert and update, and AutoSync.Always copies it
''' back. IsVersion puts it in the WHERE clause of updates and deletes, so a row changed since it
''' was read makes SubmitChanges report a conflict. Object.Equals accepts Nothing on either side,
''' which is the state of a new, unsaved address.
''' </summary>
<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
Public Property verCol() As System.Data.Linq.Binary
Get
Return Me._verCol
End Get
Set
If (Object.Equals(Me._verCol, value) = false) Then
	Me.OnverColChanging(value)
	Me.SendPropertyChanging
	Me._verCol = value
	Me.SendPropertyChanged("verCol")
	Me.OnverColChanged
End If

End Set
End Property

<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Clientes_Enderecos_Entrega", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
Public Property Tb_Cliente() As Tb_Cliente
Get
Return Me._Tb_Cliente.Entity
End Get
Set
' The setter runs when the owner differs or the reference has never been loaded or assigned. For
' example, an address of client 3 given client 7 leaves client 3's Tb_Clientes_Enderecos_Entregas,
' joins client 7's, and _clienteID becomes 7. PropertyChanged is raised for Tb_Cliente only, not
' for clienteID.
Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
If ((Object.Equals(previousValue, value) = false)  _
			OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = false)) Then
	Me.SendPropertyChanging
	If (Not (previousValue) Is Nothing) Then
		' Clearing the reference first means that a re-entrant call from the old owner's
		' collection removal sees Nothing on both sides with an assigned reference, and returns at
		' once.
		Me._Tb_Cliente.Entity = Nothing
		previousValue.Tb_Clientes_Enderecos_Entregas.Remove(Me)
	End If
	Me._Tb_Cliente.Entity = value
	If (Not (value) Is Nothing) Then
		value.Tb_Clientes_Enderecos_Entregas.Add(Me)
		' The field, not the property, is written here because the clienteID setter would throw
		' with the reference assigned. Assigning Nothing stores 0, and because of DeleteOnNull the
		' address is deleted at SubmitChanges rather than saved without an owner.
		Me._clienteID = value.clienteID
	Else
		Me._clienteID = CType(Nothing,Integer)
	End If
	Me.SendPropertyChanged("Tb_Cliente")
End If

End Set
End Property

Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

Protected Overridable Sub SendPropertyChanging() 
' The PropertyChangingEvent backing field is Nothing when no handler is attached, and then nothing
' is raised. LINQ to SQL change tracking listens to this event to learn that an object is about to
' be modified.
If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
		= true) Then
RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
End If

End Sub

Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String]) 
' Raised after the field is written, with a new args object naming the property, so listeners can
' re-read exactly that value.
If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
		= true) Then
RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
End If

End Sub
End Class
