' Maps one row of dbo.Tb_Aviseme for LINQ to SQL, with a foreign key produtoID and a Tb_Produto
' reference that must agree. Column setters raise PropertyChanging, write the field and raise
' PropertyChanged only when the value actually changes, which a listening DataContext uses to
' track edits. The key can be set directly through produtoID, but only while the reference has not
' been loaded or assigned. It can also be set through Tb_Produto, which moves this row between
' products' Tb_Avisemes collections and copies the key. Only verCol takes part in concurrency
' checks.
Imports System
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Aviseme")> _
Public Class Tb_Aviseme
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    ''' <summary>
    ''' Shared empty-named args reused by every PropertyChanging raise in this class, so listeners
    ''' cannot tell which property is changing.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _avisemeID As Int64

    Private _avisemeNomeCliente As String

    Private _avisemeEmail As String

    Private _produtoID As Int32

    Private _avisemeDias As Int32

    Private _avisemeDataCad As Date

    Private _avisemeEnviado As Boolean

    Private _avisemeEnviadoData As Date

    Private _avisemeLido As Boolean

    Private _voa_version As Int32

    Private _verCol As System.Data.Linq.Binary

    Private _Tb_Produto As EntityRef(Of Tb_Produto)

    Public Sub New()
        ' The default EntityRef holds no entity and reports HasLoadedOrAssignedValue as False, so
        ' produtoID can be set directly until the reference is loaded or assigned.
        Me._Tb_Produto = CType(Nothing, EntityRef(Of Tb_Produto))
    End Sub

    ''' <summary>
    ''' BigInt identity generated by the database and copied back after insert by AutoSync.OnInsert.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisemeID", AutoSync:=AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisemeID() As Long
        Get
            Return Me._avisemeID
        End Get
        Set(ByVal value As Long)
            If ((Me._avisemeID = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._avisemeID = value
                Me.SendPropertyChanged("avisemeID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisemeNomeCliente", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisemeNomeCliente() As String
        Get
            Return Me._avisemeNomeCliente
        End Get
        Set(ByVal value As String)
            ' String.Equals is ordinal and case-sensitive, so "Ana" replacing "ana" raises both
            ' events, while Nothing replacing Nothing raises none.
            If (String.Equals(Me._avisemeNomeCliente, value) = False) Then
                Me.SendPropertyChanging()
                Me._avisemeNomeCliente = value
                Me.SendPropertyChanged("avisemeNomeCliente")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(50) is non-Unicode and holds at most 50 characters; nothing in this class checks
    ''' length or format, so the database limits apply when changes are submitted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisemeEmail", DbType:="VarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisemeEmail() As String
        Get
            Return Me._avisemeEmail
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._avisemeEmail, value) = False) Then
                Me.SendPropertyChanging()
                Me._avisemeEmail = value
                Me.SendPropertyChanged("avisemeEmail")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoID = value) _
                        = False) Then
                ' Once Tb_Produto has been loaded or assigned, the key must change through that
                ' property, which keeps key and reference together; changing it here instead
                ' throws LINQ to SQL's ForeignKeyReferenceAlreadyHasValueException.
                If Me._Tb_Produto.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisemeDias", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisemeDias() As Integer
        Get
            Return Me._avisemeDias
        End Get
        Set(ByVal value As Integer)
            If ((Me._avisemeDias = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._avisemeDias = value
                Me.SendPropertyChanged("avisemeDias")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime has a narrower range than Date and only minute precision, so the default Date
    ''' value cannot be stored and must be replaced before insert. The setter compares full values,
    ''' so 10:15:20 replacing 10:15:00 still raises events even though both store the same minute.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisemeDataCad", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisemeDataCad() As Date
        Get
            Return Me._avisemeDataCad
        End Get
        Set(ByVal value As Date)
            If ((Me._avisemeDataCad = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._avisemeDataCad = value
                Me.SendPropertyChanged("avisemeDataCad")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisemeEnviado", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisemeEnviado() As Boolean
        Get
            Return Me._avisemeEnviado
        End Get
        Set(ByVal value As Boolean)
            If ((Me._avisemeEnviado = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._avisemeEnviado = value
                Me.SendPropertyChanged("avisemeEnviado")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The same SmallDateTime limits apply, and being NOT NULL, a row not yet sent still needs an
    ''' in-range value here.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisemeEnviadoData", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisemeEnviadoData() As Date
        Get
            Return Me._avisemeEnviadoData
        End Get
        Set(ByVal value As Date)
            If ((Me._avisemeEnviadoData = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._avisemeEnviadoData = value
                Me.SendPropertyChanged("avisemeEnviadoData")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_avisemeLido", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property avisemeLido() As Boolean
        Get
            Return Me._avisemeLido
        End Get
        Set(ByVal value As Boolean)
            If ((Me._avisemeLido = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._avisemeLido = value
                Me.SendPropertyChanged("avisemeLido")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Plain Int written by the client: neither generated nor, under UpdateCheck.Never, compared on
    ''' update.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set(ByVal value As Integer)
            If ((Me._voa_version = value) _
                        = False) Then
                Me.SendPropertyChanging()
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Sole concurrency column; AutoSync.Always reloads it after every insert and update, and
    ''' Binary compares by content.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsVersion:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            If (Object.Equals(Me._verCol, value) = False) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produto_Tb_Aviseme", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=True, DeleteRule:="CASCADE", DeleteOnNull:=True)> _
    Public Property Tb_Produto() As Tb_Produto
        Get
            Return Me._Tb_Produto.Entity
        End Get
        Set(ByVal value As Tb_Produto)
            ' The current product is captured first so it can be detached from its collection
            ' below.
            Dim previousValue As Tb_Produto = Me._Tb_Produto.Entity
            ' Proceeds on a real change, or when the reference was never loaded or assigned, so
            ' even assigning Nothing to a fresh object marks the reference as assigned.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_Produto.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    ' Clearing the reference before Remove means any call back into this setter
                    ' during Remove finds Nothing already current with the reference assigned, and
                    ' stops.
                    Me._Tb_Produto.Entity = Nothing
                    previousValue.Tb_Avisemes.Remove(Me)
                End If
                ' Moving from a product with produtoID 5 to one with 7: this row leaves the first
                ' product's Tb_Avisemes, joins the second's, and _produtoID becomes 7.
                Me._Tb_Produto.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Avisemes.Add(Me)
                    ' The field is written directly, bypassing the produtoID guard, so only the
                    ' Tb_Produto change event is raised.
                    Me._produtoID = value.produtoID
                Else
                    ' Nothing stores 0 in an Int32; with DeleteOnNull set, LINQ to SQL deletes
                    ' this row on submit once it is left without a product.
                    Me._produtoID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Produto")
            End If
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
