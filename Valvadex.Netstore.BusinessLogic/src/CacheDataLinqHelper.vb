' Gives the business layer named, read-only access to lists of table and view row types from
' NetstoreObjectsDataContext. Every property is a one-line getter that calls the shared generic
' GetCacheList with the data context type and the row type. That helper alone decides how each
' list is obtained, and the properties keep no state of their own. Adding a list means adding
' another property with the new row type as the second type argument.
#Region "Imports"
Imports System.Data.Linq
Imports System.Collections.Generic
Imports Valvadex.Netstore.Dal
#End Region

Partial Public Class CacheDataLinqHelper

#Region "Cached Objects Access"
    ''' <summary>
    ''' Each read calls GetCacheList anew, and the type arguments, not the property name, select
    ''' what comes back; here that is Tb_Produtos_Disponibilidade.
    ''' </summary>
    Public Shared ReadOnly Property PrazosDisponibilidadeList() As IList(Of Tb_Produtos_Disponibilidade)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Produtos_Disponibilidade)()
        End Get
    End Property
    Public Shared ReadOnly Property RegioesEntregaList() As IList(Of Tb_Produtos_Regioes_Entrega)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Produtos_Regioes_Entrega)()
        End Get
    End Property
    Public Shared ReadOnly Property RegioesFreteGratisList() As IList(Of Tb_Frete_Regioe)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Frete_Regioe)()
        End Get
    End Property
    Public Shared ReadOnly Property RegrasPagamentoList() As IList(Of Tb_Regras_Pagamento)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Regras_Pagamento)()
        End Get
    End Property
    ''' <summary>
    ''' Returns rows of a view type rather than a Tb_ table type, through the same GetCacheList call
    ''' the table-backed properties use.
    ''' </summary>
    Public Shared ReadOnly Property RegrasParcelamentoViewList() As IList(Of nsmvw_RegrasParcelamento)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, nsmvw_RegrasParcelamento)()
        End Get
    End Property
    Public Shared ReadOnly Property AtributosList() As IList(Of Tb_Produtos_Attribute)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Produtos_Attribute)()
        End Get
    End Property
    Public Shared ReadOnly Property CoresList() As IList(Of Tb_Produtos_Color)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Produtos_Color)()
        End Get
    End Property
    ''' <summary>
    ''' DataLinqHelper has a property with the same name and row type, but it goes through GetList
    ''' and returns List, so swapping one for the other means changing callers.
    ''' </summary>
    Public Shared ReadOnly Property ProdutosTagCloudList() As IList(Of Tb_Produtos_TagCloud)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Produtos_TagCloud)()
        End Get
    End Property
    Public Shared ReadOnly Property MediaTypeList() As IList(Of Tb_Media_Type)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Media_Type)()
        End Get
    End Property
    ''' <summary>
    ''' Tb_Departamento is also exposed by DataLinqHelper.DepartamentosList through GetList; this
    ''' property uses GetCacheList and returns IList instead.
    ''' </summary>
    Public Shared ReadOnly Property CategoriesList() As IList(Of Tb_Departamento)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Departamento)()
        End Get
    End Property
    Public Shared ReadOnly Property GiftPackagesList() As IList(Of Tb_Embalagen)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Embalagen)()
        End Get
    End Property
    ''' <summary>
    ''' The public and private menus use two separate view types, so each is fetched through its own
    ''' GetCacheList call.
    ''' </summary>
    Public Shared ReadOnly Property CmsPublicMenuList() As IList(Of nsvw_CMSpublicMenu)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, nsvw_CMSpublicMenu)()
        End Get
    End Property
    Public Shared ReadOnly Property CmsPrivateMenuList() As IList(Of nsvw_CMSprivateMenu)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, nsvw_CMSprivateMenu)()
        End Get
    End Property
    Public Shared ReadOnly Property CmsGruposList() As IList(Of Tb_Cms_Grupo)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Cms_Grupo)()
        End Get
    End Property
    Public Shared ReadOnly Property CmsPaginasList() As IList(Of Tb_Cms_Pagina)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Cms_Pagina)()
        End Get
    End Property
    Public Shared ReadOnly Property CmsNoticiasAreasList() As IList(Of Tb_Noticias_Area)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Noticias_Area)()
        End Get
    End Property
    Public Shared ReadOnly Property CmsNoticiasList() As IList(Of Tb_Noticia)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, Tb_Noticia)()
        End Get
    End Property
    ''' <summary>
    ''' Unlike CategoriesList, this returns the nsvw_ProductsCategory view type, not
    ''' Tb_Departamento.
    ''' </summary>
    Public Shared ReadOnly Property ProductsCategoriesList() As IList(Of nsvw_ProductsCategory)
        Get
            Return CacheDataLinqHelper.GetCacheList(Of NetstoreObjectsDataContext, nsvw_ProductsCategory)()
        End Get
    End Property
#End Region

End Class
