' Exposes two lists through the shared generic GetList, with NetstoreObjectsDataContext and the
' row type as type arguments. CacheDataLinqHelper also serves these row types, but through
' GetCacheList and as IList.
#Region "Imports"
Imports System.Data.Linq
Imports System.Collections.Generic
Imports Valvadex.Netstore.Dal
#End Region

Partial Public Class DataLinqHelper

#Region "Not Cached Objects Access"
    Public Shared ReadOnly Property DepartamentosList() As List(Of Tb_Departamento)
        Get
            Return DataLinqHelper.GetList(Of NetstoreObjectsDataContext, Tb_Departamento)()
        End Get
    End Property
    Public Shared ReadOnly Property ProdutosTagCloudList() As List(Of Tb_Produtos_TagCloud)
        Get
            Return DataLinqHelper.GetList(Of NetstoreObjectsDataContext, Tb_Produtos_TagCloud)()
        End Get
    End Property
#End Region

End Class
