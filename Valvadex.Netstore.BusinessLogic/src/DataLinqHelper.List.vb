#Region "Imports"
Imports System.Data.Linq
Imports System.Collections.Generic
#End Region

Partial Public Class DataLinqHelper

    ''' <summary>
    ''' The whole table or view of TEntity, read from a new TContext on each call.
    ''' </summary>
    Public Shared Function GetList(Of TContext As {DataContext, New}, TEntity As Class)() As List(Of TEntity)
        Using dc As New TContext()
            Return dc.GetTable(Of TEntity)().ToList()
        End Using
    End Function

End Class
