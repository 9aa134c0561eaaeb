' Carries one result row of dbo.nsvw_EnquetePerguntaRnd as a LINQ to SQL object with an Int
' identifier and a text value, loaded into private fields through Storage; with no primary key
' column LINQ to SQL only reads it.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_EnquetePerguntaRnd")> _
Public Class nsvw_EnquetePerguntaRnd
    Private _enquetePerguntaID As Integer
    
    Private _enquetePerguntaTexto As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' IsDbGenerated with AutoSync.Always marks the value as produced by a database IDENTITY and
    ''' tells LINQ to SQL to read it back after any insert or update; on a query it is filled like
    ''' any other column.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_enquetePerguntaID", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=true)> _
    Public Property enquetePerguntaID() As Integer
        Get
            Return Me._enquetePerguntaID
        End Get
        Set
            If ((Me._enquetePerguntaID = value)  _
                        = false) Then
                Me._enquetePerguntaID = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_enquetePerguntaTexto", DbType:="VarChar(100) NOT NULL", CanBeNull:=false)> _
    Public Property enquetePerguntaTexto() As String
        Get
            Return Me._enquetePerguntaTexto
        End Get
        Set
            If (String.Equals(Me._enquetePerguntaTexto, value) = false) Then
                Me._enquetePerguntaTexto = value
            End If
        End Set
    End Property
End Class
