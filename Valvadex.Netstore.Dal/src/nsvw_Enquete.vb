' Carries one result row of dbo.nsvw_Enquete as a LINQ to SQL object holding two Int identifiers
' and two text values, each loaded into its private field through the Storage argument. No column
' is marked as primary key, so LINQ to SQL only reads these rows, and rows with equal identifiers
' still become separate objects.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.nsvw_Enquete")> _
Public Class nsvw_Enquete
    Private _enquetePerguntaID As Integer
    
    Private _enquetePerguntaTexto As String
    
    Private _enqueteRespostaID As Integer
    
    Private _enqueteRespostaTexto As String
    
    Public Sub New()
        ' LINQ to SQL needs this public parameterless constructor to create objects from result
        ' rows.
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Int NOT NULL maps to plain Integer; only the database guarantees a value, and the setter
    ''' accepts any Integer.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_enquetePerguntaID", DbType:="Int NOT NULL")> _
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
    
    ''' <summary>
    ''' VarChar(100) and VarChar(50) are database limits only; the setters store strings of any
    ''' length without checking.
    ''' </summary>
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
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_enqueteRespostaID", DbType:="Int NOT NULL")> _
    Public Property enqueteRespostaID() As Integer
        Get
            Return Me._enqueteRespostaID
        End Get
        Set
            If ((Me._enqueteRespostaID = value)  _
                        = false) Then
                Me._enqueteRespostaID = value
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_enqueteRespostaTexto", DbType:="VarChar(50) NOT NULL", CanBeNull:=false)> _
    Public Property enqueteRespostaTexto() As String
        Get
            Return Me._enqueteRespostaTexto
        End Get
        Set
            ' Ordinal, case-sensitive comparison: changing only the letter case of the text counts
            ' as a change and assigns.
            If (String.Equals(Me._enqueteRespostaTexto, value) = false) Then
                Me._enqueteRespostaTexto = value
            End If
        End Set
    End Property
End Class
