' Maps four SQL Server views onto plain LINQ to SQL row classes, one class per view. Each class
' has a private backing field per column and a public property whose Column attribute names that
' field as its Storage. When a DataContext materializes query results, it writes straight into
' those fields, so the property setters run only when other code assigns a value. No member is
' marked IsPrimaryKey, so LINQ to SQL cannot insert, update or delete through these classes, and
' their instances serve as query results only. Both CMS menu classes map the same eight columns
' from different views, and the department menu and shelf-config classes both carry departID and
' prateleiraID.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

''' <summary>
''' LINQ to SQL writes this schema-qualified Name into the FROM clause of every query on the class,
''' so renaming the view in the database breaks those queries until the Name here is changed to
''' match.
''' </summary>
<Table(Name:="dbo.nsvw_CategoriasMenuFirstLevel")> _
Public Class nsvw_CategoriasMenuFirstLevel

	''' <summary>
	''' Each private field below is the Storage target of the Column attribute on its property, and
	''' the mapping looks it up by that exact string, so renaming a field without editing its
	''' Storage value makes the mapping fail when the type is loaded.
	''' </summary>
	Private _departID As Integer

	''' <summary>
	''' Nullable because the mapped column is plain Int without NOT NULL, so a database null arrives
	''' as Nothing instead of being turned into zero.
	''' </summary>
	Private _departParentID As System.Nullable(Of Integer)

	Private _departNome As String

	Private _departNomeTotal As String

	Private _departNavigateUrl As String

	Private _departOrdenacao As Integer

	Private _departLoadChildWebservice As Boolean

	Private _departLeftNavBarOnlyChild As Boolean

	Private _departLeftNavBarShowTotal As Boolean

	Private _ChildrenCount As Integer

	Private _departShowPosition As Integer

	Private _departNavigateUrlTarget As String

	Private _prateleiraID As Integer

	Private _departMenuExpanded As Boolean

	Private _departHTMLheader As String

	Private _departMetaTitle As String

	Private _departMetaDescription As String

	Private _departMetaKeywords As String

	Private _departIcone As String

	Private _departLogo As String

	Private _departBreadCrumbShow As Boolean

	Private _departBreadCrumbOrder As Integer

	Private _departAtivo As Boolean

	''' <summary>
	''' LINQ to SQL needs a parameterless constructor to create each instance before filling its
	''' fields from a result row, so removing or hiding it stops these rows from being materialized.
	''' </summary>
	Public Sub New()
	End Sub

	<Column(Storage:="_departID", DbType:="Int NOT NULL")> _
	Public Property departID() As Integer
		Get
			Return Me._departID
		End Get
		Set(ByVal value As Integer)
			' The comparison only skips writing an equal value again; no change events are raised,
			' so assigning the same value or a new one has no effect beyond the field itself.
			If ((Me._departID = value) = False) Then
				Me._departID = value
			End If
		End Set
	End Property

	<Column(Storage:="_departParentID", DbType:="Int")> _
	Public Property departParentID() As System.Nullable(Of Integer)
		Get
			Return Me._departParentID
		End Get
		Set(ByVal value As System.Nullable(Of Integer))
			' Nullable Equals treats two Nothing values as equal and checks HasValue before
			' comparing values, so going from Nothing to 0, or from 0 to Nothing, counts as a
			' difference and is stored.
			If (Me._departParentID.Equals(value) = False) Then
				Me._departParentID = value
			End If
		End Set
	End Property

	''' <summary>
	''' CanBeNull False tells LINQ to SQL the column is non-nullable, which matches the NOT NULL in
	''' DbType; the NVarChar(50) length is not checked by the setter, so a longer string is kept in
	''' memory as given.
	''' </summary>
	<Column(Storage:="_departNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)> _
	Public Property departNome() As String
		Get
			Return Me._departNome
		End Get
		Set(ByVal value As String)
			' The shared String.Equals compares ordinally and accepts Nothing on either side, so
			' this setter does not throw when the current or the new value is Nothing.
			If (String.Equals(Me._departNome, value) = False) Then
				Me._departNome = value
			End If
		End Set
	End Property

	''' <summary>
	''' This column has neither NOT NULL nor CanBeNull False, unlike departNome, so a row may carry
	''' Nothing here and callers should check before using the text.
	''' </summary>
	<Column(Storage:="_departNomeTotal", DbType:="NVarChar(62)")> _
	Public Property departNomeTotal() As String
		Get
			Return Me._departNomeTotal
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._departNomeTotal, value) = False) Then
				Me._departNomeTotal = value
			End If
		End Set
	End Property

	''' <summary>
	''' Declared VarChar rather than NVarChar, so LINQ to SQL types parameters for this column as
	''' non-Unicode; the same holds for the other VarChar columns in this file.
	''' </summary>
	<Column(Storage:="_departNavigateUrl", DbType:="VarChar(255) NOT NULL", CanBeNull:=False)> _
	Public Property departNavigateUrl() As String
		Get
			Return Me._departNavigateUrl
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._departNavigateUrl, value) = False) Then
				Me._departNavigateUrl = value
			End If
		End Set
	End Property

	<Column(Storage:="_departOrdenacao", DbType:="Int NOT NULL")> _
	Public Property departOrdenacao() As Integer
		Get
			Return Me._departOrdenacao
		End Get
		Set(ByVal value As Integer)
			If ((Me._departOrdenacao = value) = False) Then
				Me._departOrdenacao = value
			End If
		End Set
	End Property

	<Column(Storage:="_departLoadChildWebservice", DbType:="Bit NOT NULL")> _
	Public Property departLoadChildWebservice() As Boolean
		Get
			Return Me._departLoadChildWebservice
		End Get
		Set(ByVal value As Boolean)
			If ((Me._departLoadChildWebservice = value) = False) Then
				Me._departLoadChildWebservice = value
			End If
		End Set
	End Property

	<Column(Storage:="_departLeftNavBarOnlyChild", DbType:="Bit NOT NULL")> _
	Public Property departLeftNavBarOnlyChild() As Boolean
		Get
			Return Me._departLeftNavBarOnlyChild
		End Get
		Set(ByVal value As Boolean)
			If ((Me._departLeftNavBarOnlyChild = value) = False) Then
				Me._departLeftNavBarOnlyChild = value
			End If
		End Set
	End Property

	<Column(Storage:="_departLeftNavBarShowTotal", DbType:="Bit NOT NULL")> _
	Public Property departLeftNavBarShowTotal() As Boolean
		Get
			Return Me._departLeftNavBarShowTotal
		End Get
		Set(ByVal value As Boolean)
			If ((Me._departLeftNavBarShowTotal = value) = False) Then
				Me._departLeftNavBarShowTotal = value
			End If
		End Set
	End Property

	''' <summary>
	''' The count is read from the view like any other column, not worked out from loaded objects,
	''' so it reflects the database at the moment the query ran.
	''' </summary>
	<Column(Storage:="_ChildrenCount", DbType:="Int NOT NULL")> _
	Public Property ChildrenCount() As Integer
		Get
			Return Me._ChildrenCount
		End Get
		Set(ByVal value As Integer)
			If ((Me._ChildrenCount = value) = False) Then
				Me._ChildrenCount = value
			End If
		End Set
	End Property

	<Column(Storage:="_departShowPosition", DbType:="Int NOT NULL")> _
	Public Property departShowPosition() As Integer
		Get
			Return Me._departShowPosition
		End Get
		Set(ByVal value As Integer)
			If ((Me._departShowPosition = value) = False) Then
				Me._departShowPosition = value
			End If
		End Set
	End Property

	''' <summary>
	''' Limited to 15 characters here, while the CMS menu classes declare their target column as
	''' VarChar(20); code that copies a target between them should respect the smaller width.
	''' </summary>
	<Column(Storage:="_departNavigateUrlTarget", DbType:="VarChar(15) NOT NULL", CanBeNull:=False)> _
	Public Property departNavigateUrlTarget() As String
		Get
			Return Me._departNavigateUrlTarget
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._departNavigateUrlTarget, value) = False) Then
				Me._departNavigateUrlTarget = value
			End If
		End Set
	End Property

	''' <summary>
	''' prateleiraID also appears in nsvw_ConfigPrateleira, so the value read here can be matched
	''' against that class in a query.
	''' </summary>
	<Column(Storage:="_prateleiraID", DbType:="Int NOT NULL")> _
	Public Property prateleiraID() As Integer
		Get
			Return Me._prateleiraID
		End Get
		Set(ByVal value As Integer)
			If ((Me._prateleiraID = value) = False) Then
				Me._prateleiraID = value
			End If
		End Set
	End Property

	<Column(Storage:="_departMenuExpanded", DbType:="Bit NOT NULL")> _
	Public Property departMenuExpanded() As Boolean
		Get
			Return Me._departMenuExpanded
		End Get
		Set(ByVal value As Boolean)
			If ((Me._departMenuExpanded = value) = False) Then
				Me._departMenuExpanded = value
			End If
		End Set
	End Property

	''' <summary>
	''' NVarChar(MAX) with a nullable mapping, so the header text has no declared length limit and
	''' may be Nothing.
	''' </summary>
	<Column(Storage:="_departHTMLheader", DbType:="NVarChar(MAX)")> _
	Public Property departHTMLheader() As String
		Get
			Return Me._departHTMLheader
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._departHTMLheader, value) = False) Then
				Me._departHTMLheader = value
			End If
		End Set
	End Property

	''' <summary>
	''' The three meta columns are all NOT NULL with CanBeNull False, so LINQ to SQL treats them as
	''' always present, unlike the nullable header text above.
	''' </summary>
	<Column(Storage:="_departMetaTitle", DbType:="NVarChar(150) NOT NULL", CanBeNull:=False)> _
	Public Property departMetaTitle() As String
		Get
			Return Me._departMetaTitle
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._departMetaTitle, value) = False) Then
				Me._departMetaTitle = value
			End If
		End Set
	End Property

	<Column(Storage:="_departMetaDescription", DbType:="NVarChar(255) NOT NULL", CanBeNull:=False)> _
	Public Property departMetaDescription() As String
		Get
			Return Me._departMetaDescription
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._departMetaDescription, value) = False) Then
				Me._departMetaDescription = value
			End If
		End Set
	End Property

	<Column(Storage:="_departMetaKeywords", DbType:="NVarChar(350) NOT NULL", CanBeNull:=False)> _
	Public Property departMetaKeywords() As String
		Get
			Return Me._departMetaKeywords
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._departMetaKeywords, value) = False) Then
				Me._departMetaKeywords = value
			End If
		End Set
	End Property

	''' <summary>
	''' Icon and logo are both nullable VarChar(50); a row without them comes back with Nothing
	''' rather than an empty string.
	''' </summary>
	<Column(Storage:="_departIcone", DbType:="VarChar(50)")> _
	Public Property departIcone() As String
		Get
			Return Me._departIcone
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._departIcone, value) = False) Then
				Me._departIcone = value
			End If
		End Set
	End Property

	<Column(Storage:="_departLogo", DbType:="VarChar(50)")> _
	Public Property departLogo() As String
		Get
			Return Me._departLogo
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._departLogo, value) = False) Then
				Me._departLogo = value
			End If
		End Set
	End Property

	<Column(Storage:="_departBreadCrumbShow", DbType:="Bit NOT NULL")> _
	Public Property departBreadCrumbShow() As Boolean
		Get
			Return Me._departBreadCrumbShow
		End Get
		Set(ByVal value As Boolean)
			If ((Me._departBreadCrumbShow = value) = False) Then
				Me._departBreadCrumbShow = value
			End If
		End Set
	End Property

	<Column(Storage:="_departBreadCrumbOrder", DbType:="Int NOT NULL")> _
	Public Property departBreadCrumbOrder() As Integer
		Get
			Return Me._departBreadCrumbOrder
		End Get
		Set(ByVal value As Integer)
			If ((Me._departBreadCrumbOrder = value) = False) Then
				Me._departBreadCrumbOrder = value
			End If
		End Set
	End Property

	''' <summary>
	''' Mapped as a plain Bit column like the other flags, so this value only reports what the view
	''' returned; nothing in the class itself filters rows by it.
	''' </summary>
	<Column(Storage:="_departAtivo", DbType:="Bit NOT NULL")> _
	Public Property departAtivo() As Boolean
		Get
			Return Me._departAtivo
		End Get
		Set(ByVal value As Boolean)
			If ((Me._departAtivo = value) = False) Then
				Me._departAtivo = value
			End If
		End Set
	End Property
End Class

''' <summary>
''' Same eight columns, types, lengths and nullability as nsvw_CMSpublicMenu, with only the Table
''' name different; the two classes share no base type, so a change to the shared columns has to be
''' made in each one separately.
''' </summary>
<Table(Name:="dbo.nsvw_CMSprivateMenu")> _
Public Class nsvw_CMSprivateMenu

	''' <summary>
	''' As in the other classes, every field here is named by a Storage string below, and the two
	''' must stay in step.
	''' </summary>
	Private _cmsID As Integer

	Private _cmsGrupoID As Integer

	Private _cmsNome As String

	Private _cmsExibirEsquerda As Boolean

	Private _cmsExibirRodape As Boolean

	Private _cmsExibirFeed As Boolean

	Private _cmsNavigateUrl As String

	Private _cmsNavigateUrlTarget As String

	Public Sub New()
	End Sub

	<Column(Storage:="_cmsID", DbType:="Int NOT NULL")> _
	Public Property cmsID() As Integer
		Get
			Return Me._cmsID
		End Get
		Set(ByVal value As Integer)
			If ((Me._cmsID = value) = False) Then
				Me._cmsID = value
			End If
		End Set
	End Property

	<Column(Storage:="_cmsGrupoID", DbType:="Int NOT NULL")> _
	Public Property cmsGrupoID() As Integer
		Get
			Return Me._cmsGrupoID
		End Get
		Set(ByVal value As Integer)
			If ((Me._cmsGrupoID = value) = False) Then
				Me._cmsGrupoID = value
			End If
		End Set
	End Property

	''' <summary>
	''' Non-nullable NVarChar(50) name, mapped with CanBeNull False like the department name, so no
	''' null check is needed when reading it.
	''' </summary>
	<Column(Storage:="_cmsNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)> _
	Public Property cmsNome() As String
		Get
			Return Me._cmsNome
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._cmsNome, value) = False) Then
				Me._cmsNome = value
			End If
		End Set
	End Property

	''' <summary>
	''' The three Exibir flags are independent Bit NOT NULL columns, so a single row can have any
	''' combination of them set.
	''' </summary>
	<Column(Storage:="_cmsExibirEsquerda", DbType:="Bit NOT NULL")> _
	Public Property cmsExibirEsquerda() As Boolean
		Get
			Return Me._cmsExibirEsquerda
		End Get
		Set(ByVal value As Boolean)
			If ((Me._cmsExibirEsquerda = value) = False) Then
				Me._cmsExibirEsquerda = value
			End If
		End Set
	End Property

	<Column(Storage:="_cmsExibirRodape", DbType:="Bit NOT NULL")> _
	Public Property cmsExibirRodape() As Boolean
		Get
			Return Me._cmsExibirRodape
		End Get
		Set(ByVal value As Boolean)
			If ((Me._cmsExibirRodape = value) = False) Then
				Me._cmsExibirRodape = value
			End If
		End Set
	End Property

	<Column(Storage:="_cmsExibirFeed", DbType:="Bit NOT NULL")> _
	Public Property cmsExibirFeed() As Boolean
		Get
			Return Me._cmsExibirFeed
		End Get
		Set(ByVal value As Boolean)
			If ((Me._cmsExibirFeed = value) = False) Then
				Me._cmsExibirFeed = value
			End If
		End Set
	End Property

	<Column(Storage:="_cmsNavigateUrl", DbType:="VarChar(255) NOT NULL", CanBeNull:=False)> _
	Public Property cmsNavigateUrl() As String
		Get
			Return Me._cmsNavigateUrl
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._cmsNavigateUrl, value) = False) Then
				Me._cmsNavigateUrl = value
			End If
		End Set
	End Property

	''' <summary>
	''' Declared VarChar(20) here, wider than the department menu's VarChar(15) target column.
	''' </summary>
	<Column(Storage:="_cmsNavigateUrlTarget", DbType:="VarChar(20) NOT NULL", CanBeNull:=False)> _
	Public Property cmsNavigateUrlTarget() As String
		Get
			Return Me._cmsNavigateUrlTarget
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._cmsNavigateUrlTarget, value) = False) Then
				Me._cmsNavigateUrlTarget = value
			End If
		End Set
	End Property
End Class

''' <summary>
''' Shares its column set with nsvw_CMSprivateMenu exactly; LINQ to SQL tells the two apart only by
''' this Table name, so queries must use the class for the view they intend to read.
''' </summary>
<Table(Name:="dbo.nsvw_CMSpublicMenu")> _
Public Class nsvw_CMSpublicMenu

	Private _cmsID As Integer

	Private _cmsGrupoID As Integer

	Private _cmsNome As String

	Private _cmsExibirEsquerda As Boolean

	Private _cmsExibirRodape As Boolean

	Private _cmsExibirFeed As Boolean

	Private _cmsNavigateUrl As String

	Private _cmsNavigateUrlTarget As String

	Public Sub New()
	End Sub

	''' <summary>
	''' Identical in mapping to cmsID in nsvw_CMSprivateMenu; as with every class here, it carries
	''' no IsPrimaryKey flag.
	''' </summary>
	<Column(Storage:="_cmsID", DbType:="Int NOT NULL")> _
	Public Property cmsID() As Integer
		Get
			Return Me._cmsID
		End Get
		Set(ByVal value As Integer)
			If ((Me._cmsID = value) = False) Then
				Me._cmsID = value
			End If
		End Set
	End Property

	<Column(Storage:="_cmsGrupoID", DbType:="Int NOT NULL")> _
	Public Property cmsGrupoID() As Integer
		Get
			Return Me._cmsGrupoID
		End Get
		Set(ByVal value As Integer)
			If ((Me._cmsGrupoID = value) = False) Then
				Me._cmsGrupoID = value
			End If
		End Set
	End Property

	<Column(Storage:="_cmsNome", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False)> _
	Public Property cmsNome() As String
		Get
			Return Me._cmsNome
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._cmsNome, value) = False) Then
				Me._cmsNome = value
			End If
		End Set
	End Property

	<Column(Storage:="_cmsExibirEsquerda", DbType:="Bit NOT NULL")> _
	Public Property cmsExibirEsquerda() As Boolean
		Get
			Return Me._cmsExibirEsquerda
		End Get
		Set(ByVal value As Boolean)
			If ((Me._cmsExibirEsquerda = value) = False) Then
				Me._cmsExibirEsquerda = value
			End If
		End Set
	End Property

	<Column(Storage:="_cmsExibirRodape", DbType:="Bit NOT NULL")> _
	Public Property cmsExibirRodape() As Boolean
		Get
			Return Me._cmsExibirRodape
		End Get
		Set(ByVal value As Boolean)
			If ((Me._cmsExibirRodape = value) = False) Then
				Me._cmsExibirRodape = value
			End If
		End Set
	End Property

	<Column(Storage:="_cmsExibirFeed", DbType:="Bit NOT NULL")> _
	Public Property cmsExibirFeed() As Boolean
		Get
			Return Me._cmsExibirFeed
		End Get
		Set(ByVal value As Boolean)
			If ((Me._cmsExibirFeed = value) = False) Then
				Me._cmsExibirFeed = value
			End If
		End Set
	End Property

	<Column(Storage:="_cmsNavigateUrl", DbType:="VarChar(255) NOT NULL", CanBeNull:=False)> _
	Public Property cmsNavigateUrl() As String
		Get
			Return Me._cmsNavigateUrl
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._cmsNavigateUrl, value) = False) Then
				Me._cmsNavigateUrl = value
			End If
		End Set
	End Property

	<Column(Storage:="_cmsNavigateUrlTarget", DbType:="VarChar(20) NOT NULL", CanBeNull:=False)> _
	Public Property cmsNavigateUrlTarget() As String
		Get
			Return Me._cmsNavigateUrlTarget
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._cmsNavigateUrlTarget, value) = False) Then
				Me._cmsNavigateUrlTarget = value
			End If
		End Set
	End Property
End Class

''' <summary>
''' The class name is singular while the mapped view name is plural; queries refer to the class,
''' while the SQL sent to the server uses the Name given here.
''' </summary>
<Table(Name:="dbo.nsvw_ConfigPrateleiras")> _
Public Class nsvw_ConfigPrateleira

	''' <summary>
	''' departID and prateleiraID are both plain NOT NULL ints with no key marking, so nothing in
	''' the mapping stops a query from returning several rows with the same pair.
	''' </summary>
	Private _departID As Integer

	Private _prateleiraID As Integer

	Private _prateleiraQtdProdutos As Integer

	Private _prateleiraQtdColunas As Integer

	Private _prateleiraTamFoto As Integer

	''' <summary>
	''' The ordering text is stored exactly as read, with no parsing or validation here, and is
	''' never Nothing because the column is NOT NULL with CanBeNull False.
	''' </summary>
	Private _prateleiraOrderBy As String

	Private _prateleiraExibirEsgotados As Boolean

	''' <summary>
	''' NOT NULL int, so a row always supplies a number, and zero arrives as 0 rather than Nothing.
	''' </summary>
	Private _prateleiraCacheMinutes As Integer

	Private _prateleiraUserControl As String

	Public Sub New()
	End Sub

	<Column(Storage:="_departID", DbType:="Int NOT NULL")> _
	Public Property departID() As Integer
		Get
			Return Me._departID
		End Get
		Set(ByVal value As Integer)
			If ((Me._departID = value) = False) Then
				Me._departID = value
			End If
		End Set
	End Property

	<Column(Storage:="_prateleiraID", DbType:="Int NOT NULL")> _
	Public Property prateleiraID() As Integer
		Get
			Return Me._prateleiraID
		End Get
		Set(ByVal value As Integer)
			If ((Me._prateleiraID = value) = False) Then
				Me._prateleiraID = value
			End If
		End Set
	End Property

	<Column(Storage:="_prateleiraQtdProdutos", DbType:="Int NOT NULL")> _
	Public Property prateleiraQtdProdutos() As Integer
		Get
			Return Me._prateleiraQtdProdutos
		End Get
		Set(ByVal value As Integer)
			If ((Me._prateleiraQtdProdutos = value) = False) Then
				Me._prateleiraQtdProdutos = value
			End If
		End Set
	End Property

	<Column(Storage:="_prateleiraQtdColunas", DbType:="Int NOT NULL")> _
	Public Property prateleiraQtdColunas() As Integer
		Get
			Return Me._prateleiraQtdColunas
		End Get
		Set(ByVal value As Integer)
			If ((Me._prateleiraQtdColunas = value) = False) Then
				Me._prateleiraQtdColunas = value
			End If
		End Set
	End Property

	<Column(Storage:="_prateleiraTamFoto", DbType:="Int NOT NULL")> _
	Public Property prateleiraTamFoto() As Integer
		Get
			Return Me._prateleiraTamFoto
		End Get
		Set(ByVal value As Integer)
			If ((Me._prateleiraTamFoto = value) = False) Then
				Me._prateleiraTamFoto = value
			End If
		End Set
	End Property

	<Column(Storage:="_prateleiraOrderBy", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
	Public Property prateleiraOrderBy() As String
		Get
			Return Me._prateleiraOrderBy
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._prateleiraOrderBy, value) = False) Then
				Me._prateleiraOrderBy = value
			End If
		End Set
	End Property

	<Column(Storage:="_prateleiraExibirEsgotados", DbType:="Bit NOT NULL")> _
	Public Property prateleiraExibirEsgotados() As Boolean
		Get
			Return Me._prateleiraExibirEsgotados
		End Get
		Set(ByVal value As Boolean)
			If ((Me._prateleiraExibirEsgotados = value) = False) Then
				Me._prateleiraExibirEsgotados = value
			End If
		End Set
	End Property

	<Column(Storage:="_prateleiraCacheMinutes", DbType:="Int NOT NULL")> _
	Public Property prateleiraCacheMinutes() As Integer
		Get
			Return Me._prateleiraCacheMinutes
		End Get
		Set(ByVal value As Integer)
			If ((Me._prateleiraCacheMinutes = value) = False) Then
				Me._prateleiraCacheMinutes = value
			End If
		End Set
	End Property

	''' <summary>
	''' Last mapped column of the class: a non-nullable VarChar(50) held as read, with the same
	''' compare-before-assign setter as every other property here.
	''' </summary>
	<Column(Storage:="_prateleiraUserControl", DbType:="VarChar(50) NOT NULL", CanBeNull:=False)> _
	Public Property prateleiraUserControl() As String
		Get
			Return Me._prateleiraUserControl
		End Get
		Set(ByVal value As String)
			If (String.Equals(Me._prateleiraUserControl, value) = False) Then
				Me._prateleiraUserControl = value
			End If
		End Set
	End Property
End Class
