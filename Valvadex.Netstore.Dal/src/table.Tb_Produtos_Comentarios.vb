' Maps one row of dbo.Tb_Produtos_Comentarios for LINQ to SQL: a review with an identity key, the
' product and client it belongs to, its text, rating, date, published flag and row version. Every
' scalar setter compares against the stored value and acts only on a change. It then raises
' PropertyChanging, stores the value and raises PropertyChanged, which is the order a tracking
' DataContext relies on. The foreign keys produtoID and clienteID each pair with an EntityRef. The
' association setters copy the key from the assigned entity and move this review between the
' parents' Tb_Produtos_Comentarios collections. The bare key setters throw once their reference
' has been loaded or assigned.
Imports System.Data.Linq.Mapping

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Produtos_Comentarios")> _
Public Class Tb_Produtos_Comentario
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' A single shared args object with an empty property name, reused for every PropertyChanging
    ''' raise in this class.
    ''' </summary>
    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _produtoReviewID As Integer

    Private _produtoID As Integer

    Private _clienteID As Integer

    Private _Comments As String

    Private _Rating As Decimal

    Private _ReviewDate As DateTime

    Private _Published As Boolean

    Private _voa_version As Integer

    Private _verCol As System.Data.Linq.Binary

    ''' <summary>
    ''' Both references stay empty until loaded or assigned; that state decides whether produtoID
    ''' and clienteID may still be set directly.
    ''' </summary>
    Private _Tb_Cliente As System.Data.Linq.EntityRef(Of Tb_Cliente)

    Private _Tb_Produto As System.Data.Linq.EntityRef(Of Tb_Produto)

    ''' <summary>
    ''' New EntityRef values start with no entity and HasLoadedOrAssignedValue False, so a new
    ''' review can take its keys either through the integer properties or through the associations.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._Tb_Cliente = New System.Data.Linq.EntityRef(Of Tb_Cliente)()
        Me._Tb_Produto = New System.Data.Linq.EntityRef(Of Tb_Produto)()
    End Sub

    ''' <summary>
    ''' Identity key: not sent on insert, and AutoSync.OnInsert copies the database's number back
    ''' afterwards.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_produtoReviewID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property produtoReviewID() As Integer
        Get
            Return Me._produtoReviewID
        End Get
        Set(ByVal value As Integer)
            If ((Me._produtoReviewID = value) _
                = False) Then
                Me.SendPropertyChanging()
                Me._produtoReviewID = value
                Me.SendPropertyChanged("produtoReviewID")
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
                ' After Tb_Produto is loaded or assigned, a different produtoID must come through
                ' that association; setting it here throws
                ' ForeignKeyReferenceAlreadyHasValueException.
                If Me._Tb_Produto.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If

                Me.SendPropertyChanging()
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_clienteID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property clienteID() As Integer
        Get
            Return Me._clienteID
        End Get
        Set(ByVal value As Integer)
            If ((Me._clienteID = value) _
                = False) Then
                ' Same rule for clienteID: once Tb_Cliente is loaded or assigned, the client must
                ' be changed through Tb_Cliente, or this throws.
                If Me._Tb_Cliente.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If

                Me.SendPropertyChanging()
                Me._clienteID = value
                Me.SendPropertyChanged("clienteID")
            End If

        End Set
    End Property

    ''' <summary>
    ''' The setter accepts any length and Nothing; the 3000-character and NOT NULL limits of the
    ''' column only apply when the row is written.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Comments", CanBeNull:=False, DbType:="NVarChar(3000) NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property Comments() As String
        Get
            Return Me._Comments
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Comments, value) = False) Then
                Me.SendPropertyChanging()
                Me._Comments = value
                Me.SendPropertyChanged("Comments")
            End If

        End Set
    End Property

    ''' <summary>
    ''' Stored in a Money column, which keeps four decimal places, so a Decimal with more places is
    ''' not stored exactly.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Rating", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property Rating() As Decimal
        Get
            Return Me._Rating
        End Get
        Set(ByVal value As Decimal)
            ' Decimal equality is by value and ignores scale, so changing 4.0 to 4.00 raises no
            ' events.
            If ((Me._Rating = value) _
                = False) Then
                Me.SendPropertyChanging()
                Me._Rating = value
                Me.SendPropertyChanged("Rating")
            End If

        End Set
    End Property

    ''' <summary>
    ''' SmallDateTime keeps whole minutes and covers years 1900 to 2079, so a DateTime outside that
    ''' range cannot be stored, and the seconds set here do not come back after a reload.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_ReviewDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property ReviewDate() As DateTime
        Get
            Return Me._ReviewDate
        End Get
        Set(ByVal value As DateTime)
            ' DateTime equality compares ticks only and ignores Kind, so the same clock value with
            ' a different Kind raises no events.
            If ((Me._ReviewDate = value) _
                = False) Then
                Me.SendPropertyChanging()
                Me._ReviewDate = value
                Me.SendPropertyChanged("ReviewDate")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_Published", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property Published() As Boolean
        Get
            Return Me._Published
        End Get
        Set(ByVal value As Boolean)
            If ((Me._Published = value) _
                = False) Then
                Me.SendPropertyChanging()
                Me._Published = value
                Me.SendPropertyChanged("Published")
            End If

        End Set
    End Property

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
    ''' Row version used as the concurrency token on update and delete, reread after each write by
    ''' AutoSync.Always.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, CanBeNull:=False, DbType:="rowversion NOT NULL", IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As System.Data.Linq.Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As System.Data.Linq.Binary)
            If (System.Data.Linq.Binary.Equals(Me._verCol, value) = False) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Cliente_Tb_Produtos_Comentario", Storage:="_Tb_Cliente", ThisKey:="clienteID", OtherKey:="clienteID", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")> _
    Public Property Tb_Cliente() As Tb_Cliente
        Get
            Return Me._Tb_Cliente.Entity
        End Get
        Set(ByVal value As Tb_Cliente)
            Dim previousValue As Tb_Cliente = Me._Tb_Cliente.Entity
            ' Runs when the client differs or the reference is still untouched, so setting Nothing
            ' on a new review still marks the reference as assigned.
            If ((Object.Equals(previousValue, value) _
                = False) _
                OrElse (Me._Tb_Cliente.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) _
                    = False) Then
                    ' Clearing the reference before removing this review from the old client's
                    ' collection means a call back into this setter with Nothing finds nothing
                    ' left to do.
                    Me._Tb_Cliente.Entity = Nothing
                    previousValue.Tb_Produtos_Comentarios.Remove(Me)
                End If

                Me._Tb_Cliente.Entity = value
                If ((value Is Nothing) _
                    = False) Then
                    ' The review is added to the new client's collection only after Entity holds
                    ' that client; the key is then copied, e.g. a client with clienteID 12 makes
                    ' _clienteID 12 without going through the guarded setter.
                    value.Tb_Produtos_Comentarios.Add(Me)
                    Me._clienteID = value.clienteID
                Else
                    ' Nothing sets clienteID to 0; with DeleteOnNull the review is then treated as
                    ' an orphan to delete on submit.
                    Me._clienteID = CType(Nothing, Integer)
                End If

                Me.SendPropertyChanged("Tb_Cliente")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produto_Tb_Produtos_Comentario", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")> _
    Public Property Tb_Produto() As Tb_Produto
        Get
            Return Me._Tb_Produto.Entity
        End Get
        Set(ByVal value As Tb_Produto)
            ' Same sequence as Tb_Cliente, using the product's Tb_Produtos_Comentarios collection
            ' and copying produtoID, or setting it to 0 for Nothing.
            Dim previousValue As Tb_Produto = Me._Tb_Produto.Entity
            If ((Object.Equals(previousValue, value) _
                = False) _
                OrElse (Me._Tb_Produto.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If ((previousValue Is Nothing) _
                    = False) Then
                    Me._Tb_Produto.Entity = Nothing
                    previousValue.Tb_Produtos_Comentarios.Remove(Me)
                End If

                Me._Tb_Produto.Entity = value
                If ((value Is Nothing) _
                    = False) Then
                    value.Tb_Produtos_Comentarios.Add(Me)
                    Me._produtoID = value.produtoID
                Else
                    Me._produtoID = CType(Nothing, Integer)
                End If

                Me.SendPropertyChanged("Tb_Produto")
            End If

        End Set
    End Property

    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    ''' <summary>
    ''' Raises nothing when no handler is attached; otherwise it passes the shared empty-name args.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' New args on each call carry the changed property's name, which is why the association
    ''' setters pass names such as Tb_Cliente and Tb_Produto.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If

    End Sub

End Class
