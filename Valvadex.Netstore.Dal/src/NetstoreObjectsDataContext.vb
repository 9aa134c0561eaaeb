' Maps a SQL Server database onto LINQ to SQL. The class is a DataContext whose read-only
' properties each return the Table(Of T) for one mapped class, and whose attributed methods
' forward calls to database functions and stored procedures. All instances share one
' attribute-based mapping source, so the model read from the entity classes' attributes is built
' once and reused. Table queries are deferred and turned into SQL only when enumerated. Procedure
' methods run at once through ExecuteMethodCall, which reads the attributes on the calling method
' to build the command. Changes to entities read from the tables are written only when
' SubmitChanges is called on the same instance.
Option Strict On

Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Configuration
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq
Imports System.Linq.Expressions
Imports System.Reflection

''' <summary>
''' The DatabaseAttribute name is the database name LINQ to SQL uses when the connection does not
''' choose one itself, for example in CreateDatabase. The connection string or connection given to a
''' constructor still decides which server and catalog queries actually reach.
''' </summary>
<Global.System.Data.Linq.Mapping.DatabaseAttribute(Name:="store_Netstore_v2010")>  _
Public NotInheritable Class NetstoreObjectsDataContext
	Inherits System.Data.Linq.DataContext
	
	''' <summary>
	''' Shared, so every context instance reuses one AttributeMappingSource. That source reads the
	''' Table, Column, Function and Parameter attributes by reflection and caches the model, so
	''' short-lived contexts do not rebuild it each time. The field is not ReadOnly, so assigning it
	''' would change the mapping for every later instance built through the constructors that use
	''' it.
	''' </summary>
	Private Shared mappingSource As System.Data.Linq.Mapping.MappingSource = New AttributeMappingSource()
	
	''' <summary>
	''' Reads the connection string named NetstoreConnection from application configuration. If that
	''' entry is absent, the indexer returns Nothing and reading ConnectionString throws a
	''' NullReferenceException before the base constructor runs, so a missing entry fails at
	''' construction rather than at the first query.
	''' </summary>
	Public Sub New()
		MyBase.New(ConfigurationManager.ConnectionStrings("NetstoreConnection").ConnectionString, mappingSource)
	End Sub
	
	''' <summary>
	''' Accepts whatever the base DataContext accepts as a string, such as a full connection string
	''' or a database file path, and pairs it with the shared attribute mapping.
	''' </summary>
	Public Sub New(ByVal connection As String)
		MyBase.New(connection, mappingSource)
	End Sub
	
	''' <summary>
	''' Uses an existing connection instead of opening its own. The caller keeps ownership of that
	''' connection and disposes it. A connection that is already open when passed in is not closed
	''' by the context.
	''' </summary>
	Public Sub New(ByVal connection As System.Data.IDbConnection)
		MyBase.New(connection, mappingSource)
	End Sub
	
	''' <summary>
	''' Here the parameter mappingSource shadows the shared field, so the caller's source replaces
	''' the attribute one. Every table and function used must then be described by that source,
	''' because the attributes in this class are read only by an AttributeMappingSource.
	''' </summary>
	Public Sub New(ByVal connection As String, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	''' <summary>
	''' Same shadowing of the shared field as the string overload, combined with a caller-supplied
	''' connection whose lifetime the caller still manages.
	''' </summary>
	Public Sub New(ByVal connection As System.Data.IDbConnection, ByVal mappingSource As System.Data.Linq.Mapping.MappingSource)
		MyBase.New(connection, mappingSource)
	End Sub
	
	''' <summary>
	''' Every property of this shape returns GetTable for its type. Nothing is queried until the
	''' table, or a query built on it, is enumerated. For types with a mapped primary key, rows come
	''' back as objects tracked by this context, so two reads of the same key yield the same
	''' instance.
	''' </summary>
	Public ReadOnly Property Tb_Anuncios_Midias() As System.Data.Linq.Table(Of Tb_Anuncios_Midia)
		Get
			' GetTable throws when the type has no table mapping in the context's mapping source.
			' A property added for a new class therefore also needs that class to carry a Table
			' attribute.
			Return Me.GetTable(Of Tb_Anuncios_Midia)
		End Get
	End Property
	
	''' <summary>
	''' Callers add rows with InsertOnSubmit and remove them with DeleteOnSubmit on the returned
	''' table. Neither reaches the database until SubmitChanges runs on this same context instance.
	''' </summary>
	Public ReadOnly Property Tb_Avisemes() As System.Data.Linq.Table(Of Tb_Aviseme)
		Get
			Return Me.GetTable(Of Tb_Aviseme)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Avisos() As System.Data.Linq.Table(Of Tb_Aviso)
		Get
			Return Me.GetTable(Of Tb_Aviso)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Banners_Containers() As System.Data.Linq.Table(Of Tb_Banners_Container)
		Get
			Return Me.GetTable(Of Tb_Banners_Container)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Banners_Files() As System.Data.Linq.Table(Of Tb_Banners_File)
		Get
			Return Me.GetTable(Of Tb_Banners_File)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Banners_Statistics() As System.Data.Linq.Table(Of Tb_Banners_Statistic)
		Get
			Return Me.GetTable(Of Tb_Banners_Statistic)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Brindes_Configs() As System.Data.Linq.Table(Of Tb_Brindes_Config)
		Get
			Return Me.GetTable(Of Tb_Brindes_Config)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Brindes_Itens() As System.Data.Linq.Table(Of Tb_Brindes_Iten)
		Get
			Return Me.GetTable(Of Tb_Brindes_Iten)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Busca_Controles() As System.Data.Linq.Table(Of Tb_Busca_Controle)
		Get
			Return Me.GetTable(Of Tb_Busca_Controle)
		End Get
	End Property
	
	Public ReadOnly Property Tb_CallCenter_Calls() As System.Data.Linq.Table(Of Tb_CallCenter_Call)
		Get
			Return Me.GetTable(Of Tb_CallCenter_Call)
		End Get
	End Property
	
	Public ReadOnly Property Tb_CallCenter_Controls() As System.Data.Linq.Table(Of Tb_CallCenter_Control)
		Get
			Return Me.GetTable(Of Tb_CallCenter_Control)
		End Get
	End Property
	
	Public ReadOnly Property Tb_CallCenter_Topics() As System.Data.Linq.Table(Of Tb_CallCenter_Topic)
		Get
			Return Me.GetTable(Of Tb_CallCenter_Topic)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Clientes_Agendas() As System.Data.Linq.Table(Of Tb_Clientes_Agenda)
		Get
			Return Me.GetTable(Of Tb_Clientes_Agenda)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Clientes_Agenda_Grupos() As System.Data.Linq.Table(Of Tb_Clientes_Agenda_Grupo)
		Get
			Return Me.GetTable(Of Tb_Clientes_Agenda_Grupo)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Clientes_Agenda_Mail_Queues() As System.Data.Linq.Table(Of Tb_Clientes_Agenda_Mail_Queue)
		Get
			Return Me.GetTable(Of Tb_Clientes_Agenda_Mail_Queue)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Clientes_Change_Logs() As System.Data.Linq.Table(Of Tb_Clientes_Change_Log)
		Get
			Return Me.GetTable(Of Tb_Clientes_Change_Log)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Clientes_Comentarios() As System.Data.Linq.Table(Of Tb_Clientes_Comentario)
		Get
			Return Me.GetTable(Of Tb_Clientes_Comentario)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Clientes_Enderecos_Entregas() As System.Data.Linq.Table(Of Tb_Clientes_Enderecos_Entrega)
		Get
			Return Me.GetTable(Of Tb_Clientes_Enderecos_Entrega)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Clientes_Logs() As System.Data.Linq.Table(Of Tb_Clientes_Log)
		Get
			Return Me.GetTable(Of Tb_Clientes_Log)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Clientes_Profissoes() As System.Data.Linq.Table(Of Tb_Clientes_Profissoe)
		Get
			Return Me.GetTable(Of Tb_Clientes_Profissoe)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Cms_Grupos() As System.Data.Linq.Table(Of Tb_Cms_Grupo)
		Get
			Return Me.GetTable(Of Tb_Cms_Grupo)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Cms_Paginas() As System.Data.Linq.Table(Of Tb_Cms_Pagina)
		Get
			Return Me.GetTable(Of Tb_Cms_Pagina)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Cms_TagClouds() As System.Data.Linq.Table(Of Tb_Cms_TagCloud)
		Get
			Return Me.GetTable(Of Tb_Cms_TagCloud)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Cms_TagCloud_Clientes() As System.Data.Linq.Table(Of Tb_Cms_TagCloud_Cliente)
		Get
			Return Me.GetTable(Of Tb_Cms_TagCloud_Cliente)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Cms_Votes() As System.Data.Linq.Table(Of Tb_Cms_Vote)
		Get
			Return Me.GetTable(Of Tb_Cms_Vote)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Codigo_Fiscals() As System.Data.Linq.Table(Of Tb_Codigo_Fiscal)
		Get
			Return Me.GetTable(Of Tb_Codigo_Fiscal)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Configs() As System.Data.Linq.Table(Of Tb_Config)
		Get
			Return Me.GetTable(Of Tb_Config)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Config_Entregas() As System.Data.Linq.Table(Of Tb_Config_Entrega)
		Get
			Return Me.GetTable(Of Tb_Config_Entrega)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Config_Features() As System.Data.Linq.Table(Of Tb_Config_Feature)
		Get
			Return Me.GetTable(Of Tb_Config_Feature)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Config_Visuals() As System.Data.Linq.Table(Of Tb_Config_Visual)
		Get
			Return Me.GetTable(Of Tb_Config_Visual)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Config_Visual_Items() As System.Data.Linq.Table(Of Tb_Config_Visual_Item)
		Get
			Return Me.GetTable(Of Tb_Config_Visual_Item)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Countries() As System.Data.Linq.Table(Of Tb_Country)
		Get
			Return Me.GetTable(Of Tb_Country)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Cupons() As System.Data.Linq.Table(Of Tb_Cupon)
		Get
			Return Me.GetTable(Of Tb_Cupon)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Datas_Comemorativas() As System.Data.Linq.Table(Of Tb_Datas_Comemorativa)
		Get
			Return Me.GetTable(Of Tb_Datas_Comemorativa)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Departamentos_TagClouds() As System.Data.Linq.Table(Of Tb_Departamentos_TagCloud)
		Get
			Return Me.GetTable(Of Tb_Departamentos_TagCloud)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Embalagens() As System.Data.Linq.Table(Of Tb_Embalagen)
		Get
			Return Me.GetTable(Of Tb_Embalagen)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Enquete_Perguntas() As System.Data.Linq.Table(Of Tb_Enquete_Pergunta)
		Get
			Return Me.GetTable(Of Tb_Enquete_Pergunta)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Enquete_Respostas() As System.Data.Linq.Table(Of Tb_Enquete_Resposta)
		Get
			Return Me.GetTable(Of Tb_Enquete_Resposta)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Estoque_Movimentacaos() As System.Data.Linq.Table(Of Tb_Estoque_Movimentacao)
		Get
			Return Me.GetTable(Of Tb_Estoque_Movimentacao)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Formas_Pagtos() As System.Data.Linq.Table(Of Tb_Formas_Pagto)
		Get
			Return Me.GetTable(Of Tb_Formas_Pagto)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Formas_Pagto_Configs() As System.Data.Linq.Table(Of Tb_Formas_Pagto_Config)
		Get
			Return Me.GetTable(Of Tb_Formas_Pagto_Config)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Fornecedores() As System.Data.Linq.Table(Of Tb_Fornecedore)
		Get
			Return Me.GetTable(Of Tb_Fornecedore)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Frete_Gratis_Regioes() As System.Data.Linq.Table(Of Tb_Frete_Gratis_Regioe)
		Get
			Return Me.GetTable(Of Tb_Frete_Gratis_Regioe)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Frete_Regioes() As System.Data.Linq.Table(Of Tb_Frete_Regioe)
		Get
			Return Me.GetTable(Of Tb_Frete_Regioe)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Frete_Transportadoras() As System.Data.Linq.Table(Of Tb_Frete_Transportadora)
		Get
			Return Me.GetTable(Of Tb_Frete_Transportadora)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Fretes_Precos_Prazos() As System.Data.Linq.Table(Of Tb_Fretes_Precos_Prazo)
		Get
			Return Me.GetTable(Of Tb_Fretes_Precos_Prazo)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Ibges() As System.Data.Linq.Table(Of Tb_Ibge)
		Get
			Return Me.GetTable(Of Tb_Ibge)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Indique_Controls() As System.Data.Linq.Table(Of Tb_Indique_Control)
		Get
			Return Me.GetTable(Of Tb_Indique_Control)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Mailer_Nivers() As System.Data.Linq.Table(Of Tb_Mailer_Niver)
		Get
			Return Me.GetTable(Of Tb_Mailer_Niver)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Mailer_Niver_Configs() As System.Data.Linq.Table(Of Tb_Mailer_Niver_Config)
		Get
			Return Me.GetTable(Of Tb_Mailer_Niver_Config)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Mailings() As System.Data.Linq.Table(Of Tb_Mailing)
		Get
			Return Me.GetTable(Of Tb_Mailing)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Media_Types() As System.Data.Linq.Table(Of Tb_Media_Type)
		Get
			Return Me.GetTable(Of Tb_Media_Type)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Mensagens_Cartaos() As System.Data.Linq.Table(Of Tb_Mensagens_Cartao)
		Get
			Return Me.GetTable(Of Tb_Mensagens_Cartao)
		End Get
	End Property
	
	Public ReadOnly Property Tb_MetaTag_Types() As System.Data.Linq.Table(Of Tb_MetaTag_Type)
		Get
			Return Me.GetTable(Of Tb_MetaTag_Type)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Moedas() As System.Data.Linq.Table(Of Tb_Moeda)
		Get
			Return Me.GetTable(Of Tb_Moeda)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Newsletters() As System.Data.Linq.Table(Of Tb_Newsletter)
		Get
			Return Me.GetTable(Of Tb_Newsletter)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Newsletters_Lists() As System.Data.Linq.Table(Of Tb_Newsletters_List)
		Get
			Return Me.GetTable(Of Tb_Newsletters_List)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Newsletters_Lists_Users() As System.Data.Linq.Table(Of Tb_Newsletters_Lists_User)
		Get
			Return Me.GetTable(Of Tb_Newsletters_Lists_User)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Newsletters_Send_Logs() As System.Data.Linq.Table(Of Tb_Newsletters_Send_Log)
		Get
			Return Me.GetTable(Of Tb_Newsletters_Send_Log)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Noticias() As System.Data.Linq.Table(Of Tb_Noticia)
		Get
			Return Me.GetTable(Of Tb_Noticia)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Noticias_Areas() As System.Data.Linq.Table(Of Tb_Noticias_Area)
		Get
			Return Me.GetTable(Of Tb_Noticias_Area)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Noticias_TagClouds() As System.Data.Linq.Table(Of Tb_Noticias_TagCloud)
		Get
			Return Me.GetTable(Of Tb_Noticias_TagCloud)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Noticias_TagCloud_Clientes() As System.Data.Linq.Table(Of Tb_Noticias_TagCloud_Cliente)
		Get
			Return Me.GetTable(Of Tb_Noticias_TagCloud_Cliente)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Noticias_Votes() As System.Data.Linq.Table(Of Tb_Noticias_Vote)
		Get
			Return Me.GetTable(Of Tb_Noticias_Vote)
		End Get
	End Property
	
	Public ReadOnly Property Tb_PagSeguroTransacoes() As System.Data.Linq.Table(Of Tb_PagSeguroTransacoe)
		Get
			Return Me.GetTable(Of Tb_PagSeguroTransacoe)
		End Get
	End Property
	
	Public ReadOnly Property Tb_PagSeguroTransacoesProdutos() As System.Data.Linq.Table(Of Tb_PagSeguroTransacoesProduto)
		Get
			Return Me.GetTable(Of Tb_PagSeguroTransacoesProduto)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Parceiros() As System.Data.Linq.Table(Of Tb_Parceiro)
		Get
			Return Me.GetTable(Of Tb_Parceiro)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Parceiros_Acessos() As System.Data.Linq.Table(Of Tb_Parceiros_Acesso)
		Get
			Return Me.GetTable(Of Tb_Parceiros_Acesso)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Parceiros_Bins() As System.Data.Linq.Table(Of Tb_Parceiros_Bin)
		Get
			Return Me.GetTable(Of Tb_Parceiros_Bin)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Parceiros_Xml_Configs() As System.Data.Linq.Table(Of Tb_Parceiros_Xml_Config)
		Get
			Return Me.GetTable(Of Tb_Parceiros_Xml_Config)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Parceiros_Xml_Produtos() As System.Data.Linq.Table(Of Tb_Parceiros_Xml_Produto)
		Get
			Return Me.GetTable(Of Tb_Parceiros_Xml_Produto)
		End Get
	End Property
	
	''' <summary>
	''' Queries on this table and the pedidoID procedures further down can share one context.
	''' Procedure calls execute immediately, but edits to entities read here wait for SubmitChanges,
	''' so a procedure reading the same rows does not see unsubmitted changes.
	''' </summary>
	Public ReadOnly Property Tb_Pedidos() As System.Data.Linq.Table(Of Tb_Pedido)
		Get
			Return Me.GetTable(Of Tb_Pedido)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Adicionais() As System.Data.Linq.Table(Of Tb_Pedidos_Adicionai)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Adicionai)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Adicionais_Tipos() As System.Data.Linq.Table(Of Tb_Pedidos_Adicionais_Tipo)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Adicionais_Tipo)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Controles() As System.Data.Linq.Table(Of Tb_Pedidos_Controle)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Controle)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Dados_Acessos() As System.Data.Linq.Table(Of Tb_Pedidos_Dados_Acesso)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Dados_Acesso)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Descontos() As System.Data.Linq.Table(Of Tb_Pedidos_Desconto)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Desconto)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Descontos_Tipos() As System.Data.Linq.Table(Of Tb_Pedidos_Descontos_Tipo)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Descontos_Tipo)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Detalhes() As System.Data.Linq.Table(Of Tb_Pedidos_Detalhe)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Detalhe)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Itens() As System.Data.Linq.Table(Of Tb_Pedidos_Iten)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Iten)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Logs() As System.Data.Linq.Table(Of Tb_Pedidos_Log)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Log)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Mensagens() As System.Data.Linq.Table(Of Tb_Pedidos_Mensagen)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Mensagen)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Pagamentos() As System.Data.Linq.Table(Of Tb_Pedidos_Pagamento)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Pagamento)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Pagamentos_Cheques() As System.Data.Linq.Table(Of Tb_Pedidos_Pagamentos_Cheque)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Pagamentos_Cheque)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_Pagamentos_Logs() As System.Data.Linq.Table(Of Tb_Pedidos_Pagamentos_Log)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Pagamentos_Log)
		End Get
	End Property
	
	''' <summary>
	''' The property has the same name as its entity type. Inside Of, VB resolves the name as a
	''' type, so the call still returns the Tb_Pedidos_Status table rather than referring to this
	''' property.
	''' </summary>
	Public ReadOnly Property Tb_Pedidos_Status() As System.Data.Linq.Table(Of Tb_Pedidos_Status)
		Get
			Return Me.GetTable(Of Tb_Pedidos_Status)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Pedidos_tClearsales() As System.Data.Linq.Table(Of Tb_Pedidos_tClearsale)
		Get
			Return Me.GetTable(Of Tb_Pedidos_tClearsale)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Popup_Configs() As System.Data.Linq.Table(Of Tb_Popup_Config)
		Get
			Return Me.GetTable(Of Tb_Popup_Config)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Prateleiras() As System.Data.Linq.Table(Of Tb_Prateleira)
		Get
			Return Me.GetTable(Of Tb_Prateleira)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Attributes() As System.Data.Linq.Table(Of Tb_Produtos_Attribute)
		Get
			Return Me.GetTable(Of Tb_Produtos_Attribute)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_AutoCadastros() As System.Data.Linq.Table(Of Tb_Produtos_AutoCadastro)
		Get
			Return Me.GetTable(Of Tb_Produtos_AutoCadastro)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Bundles() As System.Data.Linq.Table(Of Tb_Produtos_Bundle)
		Get
			Return Me.GetTable(Of Tb_Produtos_Bundle)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Bundles_Packs() As System.Data.Linq.Table(Of Tb_Produtos_Bundles_Pack)
		Get
			Return Me.GetTable(Of Tb_Produtos_Bundles_Pack)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Colors() As System.Data.Linq.Table(Of Tb_Produtos_Color)
		Get
			Return Me.GetTable(Of Tb_Produtos_Color)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Comentarios() As System.Data.Linq.Table(Of Tb_Produtos_Comentario)
		Get
			Return Me.GetTable(Of Tb_Produtos_Comentario)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Consultas() As System.Data.Linq.Table(Of Tb_Produtos_Consulta)
		Get
			Return Me.GetTable(Of Tb_Produtos_Consulta)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Crosses() As System.Data.Linq.Table(Of Tb_Produtos_Cross)
		Get
			Return Me.GetTable(Of Tb_Produtos_Cross)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Departamentos() As System.Data.Linq.Table(Of Tb_Produtos_Departamento)
		Get
			Return Me.GetTable(Of Tb_Produtos_Departamento)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Disponibilidades() As System.Data.Linq.Table(Of Tb_Produtos_Disponibilidade)
		Get
			Return Me.GetTable(Of Tb_Produtos_Disponibilidade)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Informacoes() As System.Data.Linq.Table(Of Tb_Produtos_Informacoe)
		Get
			Return Me.GetTable(Of Tb_Produtos_Informacoe)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Informacoes_Titulos() As System.Data.Linq.Table(Of Tb_Produtos_Informacoes_Titulo)
		Get
			Return Me.GetTable(Of Tb_Produtos_Informacoes_Titulo)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Medias() As System.Data.Linq.Table(Of Tb_Produtos_Media)
		Get
			Return Me.GetTable(Of Tb_Produtos_Media)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Meta_Tags() As System.Data.Linq.Table(Of Tb_Produtos_Meta_Tag)
		Get
			Return Me.GetTable(Of Tb_Produtos_Meta_Tag)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Precos() As System.Data.Linq.Table(Of Tb_Produtos_Preco)
		Get
			Return Me.GetTable(Of Tb_Produtos_Preco)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Precos_Grupos() As System.Data.Linq.Table(Of Tb_Produtos_Precos_Grupo)
		Get
			Return Me.GetTable(Of Tb_Produtos_Precos_Grupo)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Precos_Regras() As System.Data.Linq.Table(Of Tb_Produtos_Precos_Regra)
		Get
			Return Me.GetTable(Of Tb_Produtos_Precos_Regra)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Regioes_Entregas() As System.Data.Linq.Table(Of Tb_Produtos_Regioes_Entrega)
		Get
			Return Me.GetTable(Of Tb_Produtos_Regioes_Entrega)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_TagClouds() As System.Data.Linq.Table(Of Tb_Produtos_TagCloud)
		Get
			Return Me.GetTable(Of Tb_Produtos_TagCloud)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_TagCloud_Clientes() As System.Data.Linq.Table(Of Tb_Produtos_TagCloud_Cliente)
		Get
			Return Me.GetTable(Of Tb_Produtos_TagCloud_Cliente)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Regras_Pagamentos() As System.Data.Linq.Table(Of Tb_Regras_Pagamento)
		Get
			Return Me.GetTable(Of Tb_Regras_Pagamento)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Regras_Parcelamentos() As System.Data.Linq.Table(Of Tb_Regras_Parcelamento)
		Get
			Return Me.GetTable(Of Tb_Regras_Parcelamento)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Statistics_Trackers() As System.Data.Linq.Table(Of Tb_Statistics_Tracker)
		Get
			Return Me.GetTable(Of Tb_Statistics_Tracker)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Tributacao_Servicos() As System.Data.Linq.Table(Of Tb_Tributacao_Servico)
		Get
			Return Me.GetTable(Of Tb_Tributacao_Servico)
		End Get
	End Property
	
	''' <summary>
	''' From here, properties expose RandomView and the nsvw_ and nsmvw_ classes through the same
	''' GetTable call. Whether those tables accept inserts or updates depends on each type's mapping
	''' and on the database object behind it, so treat them as read paths unless the mapping shows
	''' otherwise.
	''' </summary>
	Public ReadOnly Property RandomViews() As System.Data.Linq.Table(Of RandomView)
		Get
			Return Me.GetTable(Of RandomView)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_Categorias() As System.Data.Linq.Table(Of nsvw_Categoria)
		Get
			Return Me.GetTable(Of nsvw_Categoria)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_CategoriasMenuFirstLevels() As System.Data.Linq.Table(Of nsvw_CategoriasMenuFirstLevel)
		Get
			Return Me.GetTable(Of nsvw_CategoriasMenuFirstLevel)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_CMSprivateMenus() As System.Data.Linq.Table(Of nsvw_CMSprivateMenu)
		Get
			Return Me.GetTable(Of nsvw_CMSprivateMenu)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_CMSpublicMenus() As System.Data.Linq.Table(Of nsvw_CMSpublicMenu)
		Get
			Return Me.GetTable(Of nsvw_CMSpublicMenu)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ConfigPrateleiras() As System.Data.Linq.Table(Of nsvw_ConfigPrateleira)
		Get
			Return Me.GetTable(Of nsvw_ConfigPrateleira)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_DadosCompras() As System.Data.Linq.Table(Of nsvw_DadosCompra)
		Get
			Return Me.GetTable(Of nsvw_DadosCompra)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_Enquetes() As System.Data.Linq.Table(Of nsvw_Enquete)
		Get
			Return Me.GetTable(Of nsvw_Enquete)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_EnquetePerguntaRnds() As System.Data.Linq.Table(Of nsvw_EnquetePerguntaRnd)
		Get
			Return Me.GetTable(Of nsvw_EnquetePerguntaRnd)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_Frete_Gratis_Regioes() As System.Data.Linq.Table(Of nsvw_Frete_Gratis_Regioe)
		Get
			Return Me.GetTable(Of nsvw_Frete_Gratis_Regioe)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_GiftsCarrinhos() As System.Data.Linq.Table(Of nsvw_GiftsCarrinho)
		Get
			Return Me.GetTable(Of nsvw_GiftsCarrinho)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_PedidoRecuperars() As System.Data.Linq.Table(Of nsvw_PedidoRecuperar)
		Get
			Return Me.GetTable(Of nsvw_PedidoRecuperar)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_PedidosAdicionaisTotais() As System.Data.Linq.Table(Of nsvw_PedidosAdicionaisTotai)
		Get
			Return Me.GetTable(Of nsvw_PedidosAdicionaisTotai)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_PedidosDescontosTotais() As System.Data.Linq.Table(Of nsvw_PedidosDescontosTotai)
		Get
			Return Me.GetTable(Of nsvw_PedidosDescontosTotai)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_PedidosSubtotais() As System.Data.Linq.Table(Of nsvw_PedidosSubtotai)
		Get
			Return Me.GetTable(Of nsvw_PedidosSubtotai)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_PesosPedidos() As System.Data.Linq.Table(Of nsvw_PesosPedido)
		Get
			Return Me.GetTable(Of nsvw_PesosPedido)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutoDetalhesToolTips() As System.Data.Linq.Table(Of nsvw_ProdutoDetalhesToolTip)
		Get
			Return Me.GetTable(Of nsvw_ProdutoDetalhesToolTip)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosAvaliacoes() As System.Data.Linq.Table(Of nsvw_ProdutosAvaliacoe)
		Get
			Return Me.GetTable(Of nsvw_ProdutosAvaliacoe)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosCarrinhos() As System.Data.Linq.Table(Of nsvw_ProdutosCarrinho)
		Get
			Return Me.GetTable(Of nsvw_ProdutosCarrinho)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosCategorias() As System.Data.Linq.Table(Of nsvw_ProdutosCategoria)
		Get
			Return Me.GetTable(Of nsvw_ProdutosCategoria)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosDestaqueDias() As System.Data.Linq.Table(Of nsvw_ProdutosDestaqueDia)
		Get
			Return Me.GetTable(Of nsvw_ProdutosDestaqueDia)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosDetalhes() As System.Data.Linq.Table(Of nsvw_ProdutosDetalhe)
		Get
			Return Me.GetTable(Of nsvw_ProdutosDetalhe)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosInformacoes() As System.Data.Linq.Table(Of nsvw_ProdutosInformacoe)
		Get
			Return Me.GetTable(Of nsvw_ProdutosInformacoe)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosMaisVendidos() As System.Data.Linq.Table(Of nsvw_ProdutosMaisVendido)
		Get
			Return Me.GetTable(Of nsvw_ProdutosMaisVendido)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosMetaTags() As System.Data.Linq.Table(Of nsvw_ProdutosMetaTag)
		Get
			Return Me.GetTable(Of nsvw_ProdutosMetaTag)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosPrecos() As System.Data.Linq.Table(Of nsvw_ProdutosPreco)
		Get
			Return Me.GetTable(Of nsvw_ProdutosPreco)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosPrecosGrupos() As System.Data.Linq.Table(Of nsvw_ProdutosPrecosGrupo)
		Get
			Return Me.GetTable(Of nsvw_ProdutosPrecosGrupo)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosTagClouds() As System.Data.Linq.Table(Of nsvw_ProdutosTagCloud)
		Get
			Return Me.GetTable(Of nsvw_ProdutosTagCloud)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosVariacoes() As System.Data.Linq.Table(Of nsvw_ProdutosVariacoe)
		Get
			Return Me.GetTable(Of nsvw_ProdutosVariacoe)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_RegrasDescontoVistas() As System.Data.Linq.Table(Of nsvw_RegrasDescontoVista)
		Get
			Return Me.GetTable(Of nsvw_RegrasDescontoVista)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_RegrasPagamentos() As System.Data.Linq.Table(Of nsvw_RegrasPagamento)
		Get
			Return Me.GetTable(Of nsvw_RegrasPagamento)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_RegrasParcelamentos() As System.Data.Linq.Table(Of nsvw_RegrasParcelamento)
		Get
			Return Me.GetTable(Of nsvw_RegrasParcelamento)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_Totais() As System.Data.Linq.Table(Of nsvw_Totai)
		Get
			Return Me.GetTable(Of nsvw_Totai)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_TotalEmbalagems() As System.Data.Linq.Table(Of nsvw_TotalEmbalagem)
		Get
			Return Me.GetTable(Of nsvw_TotalEmbalagem)
		End Get
	End Property
	
	Public ReadOnly Property nsmvw_RegrasParcelamentos() As System.Data.Linq.Table(Of nsmvw_RegrasParcelamento)
		Get
			Return Me.GetTable(Of nsmvw_RegrasParcelamento)
		End Get
	End Property
	
	Public ReadOnly Property nsmvw_RegrasPagamentos() As System.Data.Linq.Table(Of nsmvw_RegrasPagamento)
		Get
			Return Me.GetTable(Of nsmvw_RegrasPagamento)
		End Get
	End Property
	
	Public ReadOnly Property nsmvw_ProdutosMedias() As System.Data.Linq.Table(Of nsmvw_ProdutosMedia)
		Get
			Return Me.GetTable(Of nsmvw_ProdutosMedia)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosSearchByTags() As System.Data.Linq.Table(Of nsvw_ProdutosSearchByTag)
		Get
			Return Me.GetTable(Of nsvw_ProdutosSearchByTag)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosSearchByTagIDs() As System.Data.Linq.Table(Of nsvw_ProdutosSearchByTagID)
		Get
			Return Me.GetTable(Of nsvw_ProdutosSearchByTagID)
		End Get
	End Property
	
	''' <summary>
	''' Property order in the class has no effect on behaviour. Each property is independent, and
	''' GetTable is keyed only by its type argument, so these members could sit anywhere.
	''' </summary>
	Public ReadOnly Property Tb_Clientes_Perfis() As System.Data.Linq.Table(Of Tb_Clientes_Perfi)
		Get
			Return Me.GetTable(Of Tb_Clientes_Perfi)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Clientes() As System.Data.Linq.Table(Of Tb_Cliente)
		Get
			Return Me.GetTable(Of Tb_Cliente)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Departamentos() As System.Data.Linq.Table(Of Tb_Departamento)
		Get
			Return Me.GetTable(Of Tb_Departamento)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_Pedidos() As System.Data.Linq.Table(Of nsvw_Pedido)
		Get
			Return Me.GetTable(Of nsvw_Pedido)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_BasketGoogleAnalytics() As System.Data.Linq.Table(Of nsvw_BasketGoogleAnalytic)
		Get
			Return Me.GetTable(Of nsvw_BasketGoogleAnalytic)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosVitrines() As System.Data.Linq.Table(Of nsvw_ProdutosVitrine)
		Get
			Return Me.GetTable(Of nsvw_ProdutosVitrine)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosRatingClientes() As System.Data.Linq.Table(Of nsvw_ProdutosRatingCliente)
		Get
			Return Me.GetTable(Of nsvw_ProdutosRatingCliente)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProductsCategories() As System.Data.Linq.Table(Of nsvw_ProductsCategory)
		Get
			Return Me.GetTable(Of nsvw_ProductsCategory)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos() As System.Data.Linq.Table(Of Tb_Produto)
		Get
			Return Me.GetTable(Of Tb_Produto)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Produtos_Ratings() As System.Data.Linq.Table(Of Tb_Produtos_Rating)
		Get
			Return Me.GetTable(Of Tb_Produtos_Rating)
		End Get
	End Property
	
	Public ReadOnly Property Tb_Appraisers() As System.Data.Linq.Table(Of Tb_Appraiser)
		Get
			Return Me.GetTable(Of Tb_Appraiser)
		End Get
	End Property
	
	Public ReadOnly Property nsvw_ProdutosPrateleiras() As System.Data.Linq.Table(Of nsvw_ProdutosPrateleira)
		Get
			Return Me.GetTable(Of nsvw_ProdutosPrateleira)
		End Get
	End Property
	
	Public ReadOnly Property Tb_CustomForm_Listitems() As System.Data.Linq.Table(Of Tb_CustomForm_Listitem)
		Get
			Return Me.GetTable(Of Tb_CustomForm_Listitem)
		End Get
	End Property
	
	''' <summary>
	''' Last table accessor. The members below map database routines instead of tables and share one
	''' pattern: attributes describe the routine, and the body forwards the call through
	''' ExecuteMethodCall or CreateMethodCallQuery.
	''' </summary>
	Public ReadOnly Property Tb_CustomForms() As System.Data.Linq.Table(Of Tb_CustomForm)
		Get
			Return Me.GetTable(Of Tb_CustomForm)
		End Get
	End Property
	
	''' <summary>
	''' Composable, so this method can appear inside a LINQ query. There it is translated into a
	''' call to dbo.GetNewId in the generated SQL and evaluated by the server. Called directly
	''' outside a query, it costs its own round trip.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.GetNewId", IsComposable:=true)>  _
	Public Function GetNewId() As System.Nullable(Of System.Guid)
		' MethodInfo.GetCurrentMethod must run inside the attributed method itself.
		' ExecuteMethodCall reads the FunctionAttribute and ParameterAttribute from the MethodInfo
		' it receives, so moving this line into a shared helper would pass the helper's metadata,
		' which has no mapping. Any arguments after the MethodInfo must follow the declared
		' parameter order.
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo))
		' ReturnValue is typed Object. A SQL NULL comes back as Nothing, and CType turns it into
		' an empty Nullable(Of Guid) instead of failing.
		Return CType(result.ReturnValue,System.Nullable(Of System.Guid))
	End Function
	
	''' <summary>
	''' Composable scalar function taking one non-Unicode VarChar(255) argument. Inside a query it
	''' becomes dbo.nsfn_DELETECHARS(...) in the SQL; a direct call executes it alone. Passing
	''' Nothing sends SQL NULL.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsfn_DELETECHARS", IsComposable:=true)>  _
	Public Function nsfn_DELETECHARS(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(255)")> ByVal address As String) As String
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), address)
		' The String cast passes a SQL NULL result through as Nothing, so callers must be ready
		' for Nothing here.
		Return CType(result.ReturnValue,String)
	End Function
	
	''' <summary>
	''' Both the argument and the result are Nullable(Of Date) mapped to DateTime. Nothing goes in
	''' as NULL, and a NULL result comes back as Nothing. A Date earlier than the SQL DateTime
	''' range, such as Date.MinValue, cannot be sent and fails when the command runs.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsfn_GetDateOnly", IsComposable:=true)>  _
	Public Function nsfn_GetDateOnly(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="DateTime")> ByVal pInputDate As System.Nullable(Of Date)) As System.Nullable(Of Date)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pInputDate)
		Return CType(result.ReturnValue,System.Nullable(Of Date))
	End Function
	
	''' <summary>
	''' Table-valued and composable. Unlike the other methods, it calls CreateMethodCallQuery, which
	''' builds an IQueryable without touching the database. The call is sent only when the result is
	''' enumerated. Further Where, Join or Select calls are folded into the same SQL statement, so
	''' its rows can be joined against the mapped tables on the server.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsfn_SPLIT", IsComposable:=true)>  _
	Public Function nsfn_SPLIT(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="List", DbType:="VarChar(8000)")> ByVal list As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="SplitOn", DbType:="VarChar(5)")> ByVal splitOn As String) As IQueryable(Of nsfn_SPLITResult)
		' List is sent as VarChar(8000) and SplitOn as VarChar(5). Which columns are read back
		' from each row is decided by the mapping on nsfn_SPLITResult.
		Return Me.CreateMethodCallQuery(Of nsfn_SPLITResult)(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), list, splitOn)
	End Function
	
	''' <summary>
	''' Not composable, so dbo.nsp_Statistics_IncrementTracker runs as a stored procedure at the
	''' moment of the call. It uses this context's connection and its Transaction, if one is set,
	''' independent of pending SubmitChanges work. The explicit Name values fix the SQL parameter
	''' names, so renaming the camel-cased VB parameters leaves the call unchanged.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_Statistics_IncrementTracker")>  _
	Public Function nsp_Statistics_IncrementTracker(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="TrackerDate", DbType:="SmallDateTime")> ByVal trackerDate As System.Nullable(Of Date), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="UniqueUsers", DbType:="Int")> ByVal uniqueUsers As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="PageViews", DbType:="Int")> ByVal pageViews As System.Nullable(Of Integer)) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), trackerDate, uniqueUsers, pageViews)
		' For a procedure mapped with an Integer result, ReturnValue holds the procedure's RETURN
		' status, not a row count. CType of Nothing to Integer would give 0.
		Return CType(result.ReturnValue,Integer)
	End Function
	
	''' <summary>
	''' Without a Name on the ParameterAttribute, the VB parameter names pedidoID and boletoBanco
	''' become the SQL parameter names, so renaming either one changes what the procedure receives.
	''' pedidoID is BigInt, hence Long.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_BoletoGerarNumero")>  _
	Public Function nsp_BoletoGerarNumero(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal boletoBanco As System.Nullable(Of Integer)) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID, boletoBanco)
		' The mapping declares no output parameters and no result set. The only value this call
		' brings back is the Integer the procedure returns as its status.
		Return CType(result.ReturnValue,Integer)
	End Function
	
	''' <summary>
	''' One input plus seven ByRef parameters. LINQ to SQL sends ByRef parameters as input-output,
	''' so their current values go in as well as come back. dszipcode is Char(8), a fixed-length
	''' type, so a shorter value reaches the procedure padded to eight characters.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_Busca_Cep")>  _
	Public Function nsp_Busca_Cep(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Char(8)")> ByVal dszipcode As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="CEP", DbType:="VarChar(8)")> ByRef cEP As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="TIPO", DbType:="NVarChar(36)")> ByRef tIPO As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="LOGRADOURO", DbType:="NVarChar(100)")> ByRef lOGRADOURO As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="COMPLEMENTO", DbType:="NVarChar(100)")> ByRef cOMPLEMENTO As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="BAIRRO", DbType:="NVarChar(72)")> ByRef bAIRRO As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="CIDADE", DbType:="NVarChar(72)")> ByRef cIDADE As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="UF", DbType:="VarChar(2)")> ByRef uF As String) As Integer
		' All eight arguments are passed in declaration order so each ParameterAttribute lines up
		' with its value. The output values are readable only after this call returns.
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), dszipcode, cEP, tIPO, lOGRADOURO, cOMPLEMENTO, bAIRRO, cIDADE, uF)
		' GetParameterValue indexes by position in the method signature, counting from 0. Index 0
		' is dszipcode, so the outputs are 1 through 7; for example, cEP is position 1 and uF is
		' position 7. Adding or reordering parameters means renumbering every read below.
		cEP = CType(result.GetParameterValue(1),String)
		tIPO = CType(result.GetParameterValue(2),String)
		lOGRADOURO = CType(result.GetParameterValue(3),String)
		cOMPLEMENTO = CType(result.GetParameterValue(4),String)
		bAIRRO = CType(result.GetParameterValue(5),String)
		cIDADE = CType(result.GetParameterValue(6),String)
		uF = CType(result.GetParameterValue(7),String)
		' The Integer returned is the procedure's RETURN status, separate from the seven values
		' written back through the ByRef arguments. A NULL output arrives in its argument as
		' Nothing.
		Return CType(result.ReturnValue,Integer)
	End Function
	
	''' <summary>
	''' Returns ISingleResult: one result set whose rows are built as nsp_CalcularFretePedidoResult
	''' while being enumerated. An ISingleResult can be enumerated only once, so callers needing the
	''' rows twice should copy them, for example with ToList. Its ReturnValue property still carries
	''' the procedure's RETURN status.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_CalcularFretePedido")>  _
	Public Function nsp_CalcularFretePedido(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Char(8)")> ByVal cepBusca As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal local As System.Nullable(Of Integer)) As ISingleResult(Of nsp_CalcularFretePedidoResult)
		' pedidoID is BigInt, cepBusca Char(8) and local Int. Nothing for either nullable argument
		' sends SQL NULL.
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID, cepBusca, local)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_CalcularFretePedidoResult))
	End Function
	
	''' <summary>
	''' Same arguments and SQL types as nsp_CalcularFretePedido, but mapped to a different procedure
	''' and result class. Each result class decides which columns it reads, so changing one
	''' procedure's output requires updating only its own class.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_CalcularFretePedidoTxt")>  _
	Public Function nsp_CalcularFretePedidoTxt(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Char(8)")> ByVal cepBusca As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal local As System.Nullable(Of Integer)) As ISingleResult(Of nsp_CalcularFretePedidoTxtResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID, cepBusca, local)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_CalcularFretePedidoTxtResult))
	End Function
	
	''' <summary>
	''' Takes produtoID as BigInt in place of pedidoID and clientePerfilID in place of local, while
	''' cepBusca stays Char(8). Rows are read lazily as nsp_CalcularFreteProdutoResult.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_CalcularFreteProduto")>  _
	Public Function nsp_CalcularFreteProduto(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal produtoID As System.Nullable(Of Long), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Char(8)")> ByVal cepBusca As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal clientePerfilID As System.Nullable(Of Integer)) As ISingleResult(Of nsp_CalcularFreteProdutoResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), produtoID, cepBusca, clientePerfilID)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_CalcularFreteProdutoResult))
	End Function
	
	''' <summary>
	''' Sends the order and profile keys and hands back only the procedure's RETURN status as
	''' Integer.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_CheckStockPriceBasket")>  _
	Public Function nsp_CheckStockPriceBasket(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal clientePerfilID As System.Nullable(Of Integer)) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID, clientePerfilID)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	''' <summary>
	''' Single-argument procedure returning one result set of nsp_GeraDepositoIdentificadoResult. As
	''' with every ISingleResult here, the rows are read lazily and only once.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_GeraDepositoIdentificado")>  _
	Public Function nsp_GeraDepositoIdentificado(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long)) As ISingleResult(Of nsp_GeraDepositoIdentificadoResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_GeraDepositoIdentificadoResult))
	End Function
	
	''' <summary>
	''' totalCompra is mapped to Money, which keeps four decimal places, so finer Decimal precision
	''' does not reach the procedure. regraPagtoID is sent as a nullable Int.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_GetRegrasDescontoVista")>  _
	Public Function nsp_GetRegrasDescontoVista(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal regraPagtoID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal totalCompra As System.Nullable(Of Decimal)) As ISingleResult(Of nsp_GetRegrasDescontoVistaResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), regraPagtoID, totalCompra)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_GetRegrasDescontoVistaResult))
	End Function
	
	''' <summary>
	''' Same argument shape as nsp_GetRegrasDescontoVista, an Int rule key and a Money total, but
	''' rows are read into nsp_GetRegrasParcelamentoResult.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_GetRegrasParcelamento")>  _
	Public Function nsp_GetRegrasParcelamento(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal regraPagtoID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal totalCompra As System.Nullable(Of Decimal)) As ISingleResult(Of nsp_GetRegrasParcelamentoResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), regraPagtoID, totalCompra)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_GetRegrasParcelamentoResult))
	End Function
	
	''' <summary>
	''' dadosAcesso is NVarChar(MAX), so it has no fixed size limit and Unicode text is kept. prt is
	''' a nullable Int. Whatever the procedure selects comes back as nsp_Pedido_AbrirResult rows.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_Pedido_Abrir")>  _
	Public Function nsp_Pedido_Abrir(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal prt As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="NVarChar(MAX)")> ByVal dadosAcesso As String) As ISingleResult(Of nsp_Pedido_AbrirResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), prt, dadosAcesso)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_Pedido_AbrirResult))
	End Function
	
	''' <summary>
	''' The percentage and the value are both sent as Money, and either may be Nothing. The method
	''' passes them through unchanged, so which one applies is decided inside the procedure.
	''' adicionalDescr is NVarChar(255).
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_PedidoAdicional")>  _
	Public Function nsp_PedidoAdicional(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal adicionalID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal adicionalPercentual As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal adicionalValor As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="NVarChar(255)")> ByVal adicionalDescr As String) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID, adicionalID, adicionalPercentual, adicionalValor, adicionalDescr)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	''' <summary>
	''' Mirrors nsp_PedidoAdicional argument for argument: a BigInt order key, an Int identifier,
	''' two Money amounts and an NVarChar(255) description, in that order.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_PedidoDesconto")>  _
	Public Function nsp_PedidoDesconto(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal descontoID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal descontoPercentual As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal descontoValor As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="NVarChar(255)")> ByVal descontoDescr As String) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID, descontoID, descontoPercentual, descontoValor, descontoDescr)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	''' <summary>
	''' Twelve arguments. The first six take their SQL names from the VB parameter names; the last
	''' six take them from explicit Name values such as PedidoPagtoParcelas. adValorem is Float, so
	''' it travels as Double. updateRecibo is Bit, so Nothing sends NULL rather than False.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_PedidosUpdateFechamento")>  _
	Public Function nsp_PedidosUpdateFechamento(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="NVarChar(MAX)")> ByVal dadosAcesso As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal pagtoID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal pagtoDepositoBanco As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Float")> ByVal adValorem As System.Nullable(Of Double), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Bit")> ByVal updateRecibo As System.Nullable(Of Boolean), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="PedidoPagtoParcelas", DbType:="Int")> ByVal pedidoPagtoParcelas As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="PedidoPagtoParcelaValor", DbType:="Money")> ByVal pedidoPagtoParcelaValor As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="PedidoPagtoTaxaJuros", DbType:="Money")> ByVal pedidoPagtoTaxaJuros As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="PedidoPagtoDesconto", DbType:="Money")> ByVal pedidoPagtoDesconto As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="PedidoPagtoPercentualDesconto", DbType:="Money")> ByVal pedidoPagtoPercentualDesconto As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="PedidoIPaddress", DbType:="VarChar(50)")> ByVal pedidoIPaddress As String) As Integer
		' Twelve values for twelve parameters, in declaration order. ExecuteMethodCall pairs them
		' by position with the ParameterAttribute data it reads from the MethodInfo.
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID, dadosAcesso, pagtoID, pagtoDepositoBanco, adValorem, updateRecibo, pedidoPagtoParcelas, pedidoPagtoParcelaValor, pedidoPagtoTaxaJuros, pedidoPagtoDesconto, pedidoPagtoPercentualDesconto, pedidoIPaddress)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	''' <summary>
	''' detalhe_descricao is NVarChar(1024) and recibo_cliente is Bit. No Name overrides these
	''' parameters, so the underscores in their names carry into the SQL parameter names.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_ReciboPedido")>  _
	Public Function nsp_ReciboPedido(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal clienteID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="NVarChar(1024)")> ByVal detalhe_descricao As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Bit")> ByVal recibo_cliente As System.Nullable(Of Boolean)) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID, clienteID, detalhe_descricao, recibo_cliente)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	''' <summary>
	''' Thirteen inputs: order and payment keys, an instalment count, two Money amounts, seven
	''' VarChar(255) strings and a VarChar(50) address. VarChar is non-Unicode, so characters
	''' outside the database code page do not survive the trip.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_SaveCreditCardInfo")>  _
	Public Function nsp_SaveCreditCardInfo(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal pagtoID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal pedidoPagtoParcelas As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal pedidoPagtoParcelaValor As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal pedidoPagtoTaxaJuros As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(255)")> ByVal pedidoPagtoOfflineCCH As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(255)")> ByVal pedidoPagtoOfflineCCT As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(255)")> ByVal pedidoPagtoOfflineCCD As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(255)")> ByVal pedidoPagtoOfflineCCN As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(255)")> ByVal pedidoPagtoOfflineCCS As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(255)")> ByVal pedidoPagtoOfflineCCE As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(255)")> ByVal pedidoPagtoOfflineCCPF As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(50)")> ByVal pedidoIPaddress As String) As Integer
		' Values go straight through in declaration order, the method keeps none of them, and only
		' the procedure's RETURN status comes back.
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID, pagtoID, pedidoPagtoParcelas, pedidoPagtoParcelaValor, pedidoPagtoTaxaJuros, pedidoPagtoOfflineCCH, pedidoPagtoOfflineCCT, pedidoPagtoOfflineCCD, pedidoPagtoOfflineCCN, pedidoPagtoOfflineCCS, pedidoPagtoOfflineCCE, pedidoPagtoOfflineCCPF, pedidoIPaddress)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	''' <summary>
	''' Returns the procedure's RETURN status as Integer. Passing Nothing for pedidoID makes the
	''' procedure receive NULL.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_ShopCart_CountItems")>  _
	Public Function nsp_ShopCart_CountItems(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long)) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	''' <summary>
	''' One result set of nsp_ShopCart_GetPackageDataResult for the given BigInt order key, readable
	''' once.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_ShopCart_GetPackageData")>  _
	Public Function nsp_ShopCart_GetPackageData(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long)) As ISingleResult(Of nsp_ShopCart_GetPackageDataResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_ShopCart_GetPackageDataResult))
	End Function
	
	''' <summary>
	''' ForYear and ForMonth are named explicitly, so the SQL parameter names stay fixed whatever
	''' the VB names are. Both are nullable Int.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_Statistics_GetDailyReport")>  _
	Public Function nsp_Statistics_GetDailyReport(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ForYear", DbType:="Int")> ByVal forYear As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ForMonth", DbType:="Int")> ByVal forMonth As System.Nullable(Of Integer)) As ISingleResult(Of nsp_Statistics_GetDailyReportResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), forYear, forMonth)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_Statistics_GetDailyReportResult))
	End Function
	
	''' <summary>
	''' Same as the daily report without ForMonth; rows come back as
	''' nsp_Statistics_GetMonthlyReportResult.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_Statistics_GetMonthlyReport")>  _
	Public Function nsp_Statistics_GetMonthlyReport(<Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ForYear", DbType:="Int")> ByVal forYear As System.Nullable(Of Integer)) As ISingleResult(Of nsp_Statistics_GetMonthlyReportResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), forYear)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_Statistics_GetMonthlyReportResult))
	End Function
	
	''' <summary>
	''' No arguments: ExecuteMethodCall receives only the context and the MethodInfo, and rows come
	''' back as nsp_Statistics_GetYearlyReportResult.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_Statistics_GetYearlyReport")>  _
	Public Function nsp_Statistics_GetYearlyReport() As ISingleResult(Of nsp_Statistics_GetYearlyReportResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo))
		Return CType(result.ReturnValue,ISingleResult(Of nsp_Statistics_GetYearlyReportResult))
	End Function
	
	''' <summary>
	''' departParentID is a nullable Int. Passing Nothing sends NULL, and the rows returned for that
	''' case are whatever the procedure selects.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsmsp_subcategorias_select")>  _
	Public Function nsmsp_subcategorias_select(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal departParentID As System.Nullable(Of Integer)) As ISingleResult(Of nsmsp_subcategorias_selectResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), departParentID)
		Return CType(result.ReturnValue,ISingleResult(Of nsmsp_subcategorias_selectResult))
	End Function
	
	''' <summary>
	''' produtoID is Int here, mapped to Integer, while nsp_CalcularFreteProduto takes a BigInt
	''' produtoID as Long. Under Option Strict On, a Long value must be converted explicitly before
	''' this call, and a value beyond Integer range overflows in that conversion.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_ProdutoAdicionaConsulta")>  _
	Public Function nsp_ProdutoAdicionaConsulta(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal produtoID As System.Nullable(Of Integer)) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), produtoID)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	''' <summary>
	''' topItems is sent as a nullable Int alongside the product and profile keys. Rows come back
	''' lazily as nsp_GetAlsoPurchasedProductsResult.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_GetAlsoPurchasedProducts")>  _
	Public Function nsp_GetAlsoPurchasedProducts(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal produtoID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal clientePerfilID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal topItems As System.Nullable(Of Integer)) As ISingleResult(Of nsp_GetAlsoPurchasedProductsResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), produtoID, clientePerfilID, topItems)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_GetAlsoPurchasedProductsResult))
	End Function
	
	''' <summary>
	''' Composable scalar function taking two Money values and returning Money as Nullable(Of
	''' Decimal). In a query such as Select db.nsfn_CalculaDescontoGrupo(x, y), it is computed by
	''' the server for each row instead of in .NET.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsfn_CalculaDescontoGrupo", IsComposable:=true)>  _
	Public Function nsfn_CalculaDescontoGrupo(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal preco_final As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal desconto_grupo As System.Nullable(Of Decimal)) As System.Nullable(Of Decimal)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), preco_final, desconto_grupo)
		' A NULL result comes back as an empty Nullable(Of Decimal), not as zero.
		Return CType(result.ReturnValue,System.Nullable(Of Decimal))
	End Function
	
	''' <summary>
	''' cupom_codigo is declared VarChar(30). ID_pedido is named explicitly, so the SQL parameter
	''' keeps that exact spelling whatever the VB parameter is called.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_Cupom_Calc")>  _
	Public Function nsp_Cupom_Calc(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(30)")> ByVal cupom_codigo As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ID_pedido", DbType:="BigInt")> ByVal iD_pedido As System.Nullable(Of Long)) As ISingleResult(Of nsp_Cupom_CalcResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), cupom_codigo, iD_pedido)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_Cupom_CalcResult))
	End Function
	
	''' <summary>
	''' Adds cep as VarChar(8). That is a variable-length type, unlike the Char(8) cepBusca of the
	''' freight procedures, so a short value is sent without padding.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_Cupom_Calc_Basket")>  _
	Public Function nsp_Cupom_Calc_Basket(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(30)")> ByVal cupom_codigo As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(Name:="ID_pedido", DbType:="BigInt")> ByVal iD_pedido As System.Nullable(Of Long), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(8)")> ByVal cep As String) As ISingleResult(Of nsp_Cupom_Calc_BasketResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), cupom_codigo, iD_pedido, cep)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_Cupom_Calc_BasketResult))
	End Function
	
	''' <summary>
	''' Five inputs: a BigInt order key, freight and freight discount as Money, the coupon code as
	''' VarChar(30) (the same size as in nsp_Cupom_Calc), and the coupon amount as Money.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_PedidoUpdateCupom")>  _
	Public Function nsp_PedidoUpdateCupom(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="BigInt")> ByVal pedidoID As System.Nullable(Of Long), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal valorFrete As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal descontoFrete As System.Nullable(Of Decimal), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="VarChar(30)")> ByVal cupom As String, <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal cupomValor As System.Nullable(Of Decimal)) As Integer
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), pedidoID, valorFrete, descontoFrete, cupom, cupomValor)
		Return CType(result.ReturnValue,Integer)
	End Function
	
	''' <summary>
	''' Takes an Int rule key and a Money product value, and returns one result set of
	''' nsp_SelectFormasPagamentoProdutoResult.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_SelectFormasPagamentoProduto")>  _
	Public Function nsp_SelectFormasPagamentoProduto(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal regraPagtoID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Money")> ByVal valorProduto As System.Nullable(Of Decimal)) As ISingleResult(Of nsp_SelectFormasPagamentoProdutoResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), regraPagtoID, valorProduto)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_SelectFormasPagamentoProdutoResult))
	End Function
	
	''' <summary>
	''' Four nullable inputs. exibirEsgotados is Bit, so Nothing reaches the procedure as NULL,
	''' which is distinct from False.
	''' </summary>
	<Global.System.Data.Linq.Mapping.FunctionAttribute(Name:="dbo.nsp_ProdutosVitrineRandom")>  _
	Public Function nsp_ProdutosVitrineRandom(<Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal topQtd As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal clientePerfilID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Int")> ByVal mediaTypeID As System.Nullable(Of Integer), <Global.System.Data.Linq.Mapping.ParameterAttribute(DbType:="Bit")> ByVal exibirEsgotados As System.Nullable(Of Boolean)) As ISingleResult(Of nsp_ProdutosVitrineRandomResult)
		Dim result As IExecuteResult = Me.ExecuteMethodCall(Me, CType(MethodInfo.GetCurrentMethod,MethodInfo), topQtd, clientePerfilID, mediaTypeID, exibirEsgotados)
		Return CType(result.ReturnValue,ISingleResult(Of nsp_ProdutosVitrineRandomResult))
	End Function
End Class
