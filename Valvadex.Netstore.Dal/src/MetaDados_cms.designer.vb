Option Strict On
Option Explicit On

Imports System
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions



<System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Cms_Paginas")>  _
Public Class Tb_Cms_Pagina
	Inherits Object
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _cmsID As Integer
	
	Private _cmsGrupoID As Integer
	
	Private _cmsNome As String
	
	Private _cmsConteudo As String
	
	Private _cmsMetaTitle As String
	
	Private _cmsMetaDescription As String
	
	Private _cmsMetaKeywords As String
	
	Private _cmsIndice As Integer
	
	Private _cmsExibirEsquerda As Boolean
	
	Private _cmsExibirRodape As Boolean
	
	Private _cmsExibirTopo As Boolean
	
	Private _cmsExibirFeed As Boolean
	
	Private _cmsPublicar As Boolean
	
	Private _cmsAcessoRestrito As Boolean
	
	Private _cmsMasterPage As String
	
	Private _cmsCreatedOn As Date
	
	Private _cmsHits As Integer
	
	Private _cmsNavigateUrl As String
	
	Private _cmsNavigateUrlTarget As String
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Cms_TagClouds As EntitySet(Of Tb_Cms_TagCloud)
	
	Private _Tb_Cms_Votes As EntitySet(Of Tb_Cms_Vote)
	
	Private _Tb_Cms_Grupo As EntityRef(Of Tb_Cms_Grupo)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Cms_TagClouds = New System.Data.Linq.EntitySet(Of Tb_Cms_TagCloud)(AddressOf Me.attach_Tb_Cms_TagClouds, AddressOf Me.detach_Tb_Cms_TagClouds)
		Me._Tb_Cms_Votes = New System.Data.Linq.EntitySet(Of Tb_Cms_Vote)(AddressOf Me.attach_Tb_Cms_Votes, AddressOf Me.detach_Tb_Cms_Votes)
		Me._Tb_Cms_Grupo = New System.Data.Linq.EntityRef(Of Tb_Cms_Grupo)
	End Sub
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsID", AutoSync:=System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsID() As Integer
		Get
			Return Me._cmsID
		End Get
		Set
			If ((Me._cmsID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cmsID = value
				Me.SendPropertyChanged("cmsID")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsGrupoID", DbType:="Int NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsGrupoID() As Integer
		Get
			Return Me._cmsGrupoID
		End Get
		Set
			If ((Me._cmsGrupoID = value)  _
						= false) Then
				If Me._Tb_Cms_Grupo.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._cmsGrupoID = value
				Me.SendPropertyChanged("cmsGrupoID")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsNome() As String
		Get
			Return Me._cmsNome
		End Get
		Set
			If (String.Equals(Me._cmsNome, value) = false) Then
				Me.SendPropertyChanging
				Me._cmsNome = value
				Me.SendPropertyChanged("cmsNome")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsConteudo", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsConteudo() As String
		Get
			Return Me._cmsConteudo
		End Get
		Set
			If (String.Equals(Me._cmsConteudo, value) = false) Then
				Me.SendPropertyChanging
				Me._cmsConteudo = value
				Me.SendPropertyChanged("cmsConteudo")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsMetaTitle", DbType:="NVarChar(150)", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsMetaTitle() As String
		Get
			Return Me._cmsMetaTitle
		End Get
		Set
			If (String.Equals(Me._cmsMetaTitle, value) = false) Then
				Me.SendPropertyChanging
				Me._cmsMetaTitle = value
				Me.SendPropertyChanged("cmsMetaTitle")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsMetaDescription", DbType:="NVarChar(255)", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsMetaDescription() As String
		Get
			Return Me._cmsMetaDescription
		End Get
		Set
			If (String.Equals(Me._cmsMetaDescription, value) = false) Then
				Me.SendPropertyChanging
				Me._cmsMetaDescription = value
				Me.SendPropertyChanged("cmsMetaDescription")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsMetaKeywords", DbType:="NVarChar(350)", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsMetaKeywords() As String
		Get
			Return Me._cmsMetaKeywords
		End Get
		Set
			If (String.Equals(Me._cmsMetaKeywords, value) = false) Then
				Me.SendPropertyChanging
				Me._cmsMetaKeywords = value
				Me.SendPropertyChanged("cmsMetaKeywords")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsIndice", DbType:="Int NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsIndice() As Integer
		Get
			Return Me._cmsIndice
		End Get
		Set
			If ((Me._cmsIndice = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cmsIndice = value
				Me.SendPropertyChanged("cmsIndice")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsExibirEsquerda", DbType:="Bit NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsExibirEsquerda() As Boolean
		Get
			Return Me._cmsExibirEsquerda
		End Get
		Set
			If ((Me._cmsExibirEsquerda = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cmsExibirEsquerda = value
				Me.SendPropertyChanged("cmsExibirEsquerda")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsExibirRodape", DbType:="Bit NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsExibirRodape() As Boolean
		Get
			Return Me._cmsExibirRodape
		End Get
		Set
			If ((Me._cmsExibirRodape = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cmsExibirRodape = value
				Me.SendPropertyChanged("cmsExibirRodape")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsExibirTopo", DbType:="Bit NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsExibirTopo() As Boolean
		Get
			Return Me._cmsExibirTopo
		End Get
		Set
			If ((Me._cmsExibirTopo = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cmsExibirTopo = value
				Me.SendPropertyChanged("cmsExibirTopo")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsExibirFeed", DbType:="Bit NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsExibirFeed() As Boolean
		Get
			Return Me._cmsExibirFeed
		End Get
		Set
			If ((Me._cmsExibirFeed = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cmsExibirFeed = value
				Me.SendPropertyChanged("cmsExibirFeed")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsPublicar", DbType:="Bit NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsPublicar() As Boolean
		Get
			Return Me._cmsPublicar
		End Get
		Set
			If ((Me._cmsPublicar = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cmsPublicar = value
				Me.SendPropertyChanged("cmsPublicar")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsAcessoRestrito", DbType:="Bit NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsAcessoRestrito() As Boolean
		Get
			Return Me._cmsAcessoRestrito
		End Get
		Set
			If ((Me._cmsAcessoRestrito = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cmsAcessoRestrito = value
				Me.SendPropertyChanged("cmsAcessoRestrito")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsMasterPage", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsMasterPage() As String
		Get
			Return Me._cmsMasterPage
		End Get
		Set
			If (String.Equals(Me._cmsMasterPage, value) = false) Then
				Me.SendPropertyChanging
				Me._cmsMasterPage = value
				Me.SendPropertyChanged("cmsMasterPage")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsCreatedOn", DbType:="SmallDateTime NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsCreatedOn() As Date
		Get
			Return Me._cmsCreatedOn
		End Get
		Set
			If ((Me._cmsCreatedOn = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cmsCreatedOn = value
				Me.SendPropertyChanged("cmsCreatedOn")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsHits", DbType:="Int NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsHits() As Integer
		Get
			Return Me._cmsHits
		End Get
		Set
			If ((Me._cmsHits = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._cmsHits = value
				Me.SendPropertyChanged("cmsHits")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsNavigateUrl", DbType:="VarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsNavigateUrl() As String
		Get
			Return Me._cmsNavigateUrl
		End Get
		Set
			If (String.Equals(Me._cmsNavigateUrl, value) = false) Then
				Me.SendPropertyChanging
				Me._cmsNavigateUrl = value
				Me.SendPropertyChanged("cmsNavigateUrl")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsNavigateUrlTarget", DbType:="VarChar(20) NOT NULL", CanBeNull:=false, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsNavigateUrlTarget() As String
		Get
			Return Me._cmsNavigateUrlTarget
		End Get
		Set
			If (String.Equals(Me._cmsNavigateUrlTarget, value) = false) Then
				Me.SendPropertyChanging
				Me._cmsNavigateUrlTarget = value
				Me.SendPropertyChanged("cmsNavigateUrlTarget")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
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
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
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
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cms_Pagina_Tb_Cms_TagCloud", Storage:="_Tb_Cms_TagClouds", ThisKey:="cmsID", OtherKey:="cmsID")>  _
	Public Property Tb_Cms_TagClouds() As EntitySet(Of Tb_Cms_TagCloud)
		Get
			Return Me._Tb_Cms_TagClouds
		End Get
		Set
			Me._Tb_Cms_TagClouds.Assign(value)
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cms_Pagina_Tb_Cms_Vote", Storage:="_Tb_Cms_Votes", ThisKey:="cmsID", OtherKey:="cmsID")>  _
	Public Property Tb_Cms_Votes() As EntitySet(Of Tb_Cms_Vote)
		Get
			Return Me._Tb_Cms_Votes
		End Get
		Set
			Me._Tb_Cms_Votes.Assign(value)
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cms_Grupo_Tb_Cms_Pagina", Storage:="_Tb_Cms_Grupo", ThisKey:="cmsGrupoID", OtherKey:="cmsGrupoID", IsForeignKey:=true)>  _
	Public Property Tb_Cms_Grupo() As Tb_Cms_Grupo
		Get
			Return Me._Tb_Cms_Grupo.Entity
		End Get
		Set
			Dim previousValue As Tb_Cms_Grupo = Me._Tb_Cms_Grupo.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cms_Grupo.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Cms_Grupo.Entity = Nothing
					previousValue.Tb_Cms_Paginas.Remove(Me)
				End If
				Me._Tb_Cms_Grupo.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Cms_Paginas.Add(Me)
					Me._cmsGrupoID = value.cmsGrupoID
				Else
					Me._cmsGrupoID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Cms_Grupo")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent)  _
					Is Nothing)  _
					= false Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent)  _
					Is Nothing)  _
					= false Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub attach_Tb_Cms_TagClouds(ByVal entity As Tb_Cms_TagCloud)
		Me.SendPropertyChanging
		entity.Tb_Cms_Pagina = Me
	End Sub
	
	Private Sub detach_Tb_Cms_TagClouds(ByVal entity As Tb_Cms_TagCloud)
		Me.SendPropertyChanging
		entity.Tb_Cms_Pagina = Nothing
	End Sub
	
	Private Sub attach_Tb_Cms_Votes(ByVal entity As Tb_Cms_Vote)
		Me.SendPropertyChanging
		entity.Tb_Cms_Pagina = Me
	End Sub
	
	Private Sub detach_Tb_Cms_Votes(ByVal entity As Tb_Cms_Vote)
		Me.SendPropertyChanging
		entity.Tb_Cms_Pagina = Nothing
	End Sub
	
End Class

<System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Cms_TagCloud")>  _
Public Class Tb_Cms_TagCloud
	Inherits Object
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _tagID As Integer
	
	Private _tagName As String
	
	Private _cmsID As Integer
	
	Private _tagAproved As Boolean
	
	Private _tagDate As Date
	
	Private _tagHits As Long
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Private _Tb_Cms_TagCloud_Clientes As EntitySet(Of Tb_Cms_TagCloud_Cliente)
	
	Private _Tb_Cms_Pagina As EntityRef(Of Tb_Cms_Pagina)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Cms_TagCloud_Clientes = New System.Data.Linq.EntitySet(Of Tb_Cms_TagCloud_Cliente)(AddressOf Me.attach_Tb_Cms_TagCloud_Clientes, AddressOf Me.detach_Tb_Cms_TagCloud_Clientes)
		Me._Tb_Cms_Pagina = New System.Data.Linq.EntityRef(Of Tb_Cms_Pagina)
	End Sub
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagID", AutoSync:=System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property tagID() As Integer
		Get
			Return Me._tagID
		End Get
		Set
			If ((Me._tagID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagID = value
				Me.SendPropertyChanged("tagID")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagName", DbType:="NVarChar(30) NOT NULL", CanBeNull:=false, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property tagName() As String
		Get
			Return Me._tagName
		End Get
		Set
			If (String.Equals(Me._tagName, value) = false) Then
				Me.SendPropertyChanging
				Me._tagName = value
				Me.SendPropertyChanged("tagName")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cmsID", DbType:="Int NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property cmsID() As Integer
		Get
			Return Me._cmsID
		End Get
		Set
			If ((Me._cmsID = value)  _
						= false) Then
				If Me._Tb_Cms_Pagina.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._cmsID = value
				Me.SendPropertyChanged("cmsID")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagAproved", DbType:="Bit NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property tagAproved() As Boolean
		Get
			Return Me._tagAproved
		End Get
		Set
			If ((Me._tagAproved = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagAproved = value
				Me.SendPropertyChanged("tagAproved")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property tagDate() As Date
		Get
			Return Me._tagDate
		End Get
		Set
			If ((Me._tagDate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagDate = value
				Me.SendPropertyChanged("tagDate")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_tagHits", DbType:="BigInt NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property tagHits() As Long
		Get
			Return Me._tagHits
		End Get
		Set
			If ((Me._tagHits = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._tagHits = value
				Me.SendPropertyChanged("tagHits")
			End If
		End Set
	End Property
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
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
	
	<System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=System.Data.Linq.Mapping.UpdateCheck.Never)>  _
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
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cms_TagCloud_Tb_Cms_TagCloud_Cliente", Storage:="_Tb_Cms_TagCloud_Clientes", ThisKey:="tagID", OtherKey:="tagID")>  _
	Public Property Tb_Cms_TagCloud_Clientes() As EntitySet(Of Tb_Cms_TagCloud_Cliente)
		Get
			Return Me._Tb_Cms_TagCloud_Clientes
		End Get
		Set
			Me._Tb_Cms_TagCloud_Clientes.Assign(value)
		End Set
	End Property
	
	<System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cms_Pagina_Tb_Cms_TagCloud", Storage:="_Tb_Cms_Pagina", ThisKey:="cmsID", OtherKey:="cmsID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Cms_Pagina() As Tb_Cms_Pagina
		Get
			Return Me._Tb_Cms_Pagina.Entity
		End Get
		Set
			Dim previousValue As Tb_Cms_Pagina = Me._Tb_Cms_Pagina.Entity
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Cms_Pagina.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					Me._Tb_Cms_Pagina.Entity = Nothing
					previousValue.Tb_Cms_TagClouds.Remove(Me)
				End If
				Me._Tb_Cms_Pagina.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Cms_TagClouds.Add(Me)
					Me._cmsID = value.cmsID
				Else
					Me._cmsID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Cms_Pagina")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent)  _
					Is Nothing)  _
					= false Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent)  _
					Is Nothing)  _
					= false Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
	
	Private Sub attach_Tb_Cms_TagCloud_Clientes(ByVal entity As Tb_Cms_TagCloud_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Cms_TagCloud = Me
	End Sub
	
	Private Sub detach_Tb_Cms_TagCloud_Clientes(ByVal entity As Tb_Cms_TagCloud_Cliente)
		Me.SendPropertyChanging
		entity.Tb_Cms_TagCloud = Nothing
	End Sub
	
End Class
