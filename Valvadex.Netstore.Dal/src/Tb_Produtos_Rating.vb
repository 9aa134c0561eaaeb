' Maps one row of dbo.Tb_Produtos_Rating, which ties a product to an appraiser through the
' produtoID and appraiserID foreign keys and carries a score, year and priority. Each foreign key
' can be set as a raw number or through the matching object reference: the reference setters keep
' the raw key, the old parent's collection and the new parent's collection in step, while the raw
' key setters refuse to run once a reference has been loaded or assigned. Every setter raises
' PropertyChanging before and PropertyChanged after a real change so a tracking context can detect
' edits.
Imports System
Imports System.Data
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.Tb_Produtos_Rating")> _
Public Class Tb_Produtos_Rating
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _productRatingID As Integer
    
    Private _produtoID As Integer
    
    Private _appraiserID As Integer
    
    Private _productRatingScore As String
    
    Private _productRatingYear As Integer
    
    Private _productRatingPriority As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    Private _Tb_Produto As EntityRef(Of Tb_Produto)
    
    Private _Tb_Appraiser As EntityRef(Of Tb_Appraiser)
    
    Public Sub New() 
        MyBase.New
        ' Both references start with no loaded or assigned value, which is what lets the raw key
        ' setters run until a parent object is set or loaded.
        Me._Tb_Produto = New EntityRef(Of Tb_Produto)
        Me._Tb_Appraiser = New EntityRef(Of Tb_Appraiser)
    End Sub
    
    <Column(Storage:="_productRatingID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property productRatingID() As Integer
        Get
            Return Me._productRatingID
        End Get
        Set
            If ((Me._productRatingID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._productRatingID = value
                Me.SendPropertyChanged("productRatingID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_produtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property produtoID() As Integer
        Get
            Return Me._produtoID
        End Get
        Set
            If ((Me._produtoID = value)  _
                        = false) Then
                ' Once Tb_Produto holds a loaded or assigned value, a new raw key could disagree
                ' with it, so the setter throws and the link can then only change through
                ' Tb_Produto.
                If Me._Tb_Produto.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._produtoID = value
                Me.SendPropertyChanged("produtoID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_appraiserID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property appraiserID() As Integer
        Get
            Return Me._appraiserID
        End Get
        Set
            If ((Me._appraiserID = value)  _
                        = false) Then
                ' Same rule for the appraiser: after Tb_Appraiser is loaded or assigned, only that
                ' property may change this key.
                If Me._Tb_Appraiser.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._appraiserID = value
                Me.SendPropertyChanged("appraiserID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_productRatingScore", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property productRatingScore() As String
        Get
            Return Me._productRatingScore
        End Get
        Set
            If (String.Equals(Me._productRatingScore, value) = false) Then
                Me.SendPropertyChanging
                Me._productRatingScore = value
                Me.SendPropertyChanged("productRatingScore")
            End If
        End Set
    End Property
    
    <Column(Storage:="_productRatingYear", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property productRatingYear() As Integer
        Get
            Return Me._productRatingYear
        End Get
        Set
            If ((Me._productRatingYear = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._productRatingYear = value
                Me.SendPropertyChanged("productRatingYear")
            End If
        End Set
    End Property
    
    <Column(Storage:="_productRatingPriority", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property productRatingPriority() As Integer
        Get
            Return Me._productRatingPriority
        End Get
        Set
            If ((Me._productRatingPriority = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._productRatingPriority = value
                Me.SendPropertyChanged("productRatingPriority")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Rowversion value compared on update and delete; AutoSync.Always reloads it after each write.
    ''' </summary>
    <Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion", IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
    
    ''' <summary>
    ''' DeleteOnNull means that setting this reference to Nothing marks the rating for deletion on
    ''' submit instead of leaving it without a product.
    ''' </summary>
    <Association(Name:="Tb_Produto_Tb_Produtos_Rating", Storage:="_Tb_Produto", ThisKey:="produtoID", OtherKey:="produtoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
    Public Property Tb_Produto As Tb_Produto
        Get
            Return Me._Tb_Produto.Entity
        End Get
        Set
            Dim previousValue As Tb_Produto = Me._Tb_Produto.Entity
            ' The second test lets the first assignment through even when value equals the current
            ' entity, such as assigning Nothing to a reference that was never set.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Produto.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                ' The old entity is cleared before Remove so any nested assignment back to this
                ' property during removal sees Nothing as its previous value and skips this block.
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Produto.Entity = Nothing
                    previousValue.Tb_Produtos_Ratings.Remove(Me)
                End If
                Me._Tb_Produto.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Produtos_Ratings.Add(Me)
                    ' The raw field is written directly because the produtoID setter would throw
                    ' now that the reference has a value.
                    Me._produtoID = value.produtoID
                Else
                    ' Nothing for an Integer is 0, so clearing the product leaves produtoID at 0.
                    Me._produtoID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Produto")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Same shape as Tb_Produto; the appraiser side's attach and detach callbacks assign this
    ''' property back, which the ordering below allows for.
    ''' </summary>
    <Association(Name:="Tb_Appraiser_Tb_Produtos_Rating", Storage:="_Tb_Appraiser", ThisKey:="appraiserID", OtherKey:="appraiserID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
    Public Property Tb_Appraiser As Tb_Appraiser
        Get
            Return Me._Tb_Appraiser.Entity
        End Get
        Set
            Dim previousValue As Tb_Appraiser = Me._Tb_Appraiser.Entity
            ' Also passes when the reference was never set, so a first assignment of Nothing still
            ' marks it as assigned.
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Appraiser.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    ' Remove runs the appraiser's detach callback, which assigns Nothing back
                    ' here; because Entity is already Nothing, that nested call skips the removal
                    ' block instead of removing again.
                    Me._Tb_Appraiser.Entity = Nothing
                    previousValue.Tb_Produtos_Ratings.Remove(Me)
                End If
                Me._Tb_Appraiser.Entity = value
                If (Not (value) Is Nothing) Then
                    ' Add runs the appraiser's attach callback, which assigns this same appraiser
                    ' back here; Entity already holds it, so the nested call finds nothing new to
                    ' store.
                    value.Tb_Produtos_Ratings.Add(Me)
                    ' Copied straight into the field, bypassing the throwing setter; an appraiser
                    ' with key 7 leaves appraiserID at 7, while an unsaved appraiser still gives 0
                    ' here.
                    Me._appraiserID = value.appraiserID
                Else
                    ' Nothing for an Integer is 0, so clearing the appraiser leaves appraiserID at
                    ' 0.
                    Me._appraiserID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Appraiser")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Uses the shared empty-name args, so listeners learn that something is changing but not which
    ''' property.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging() 
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Each call builds new args carrying the changed property's name.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String]) 
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
