' Maps one row of the dbo.Tb_Appraiser table to an object that LINQ to SQL can load, track and
' write back, and links it to the rating rows that point at it through appraiserID. Each column
' setter compares the new value with the stored one and, only when they differ, raises
' PropertyChanging before writing the field and PropertyChanged with the property name after,
' which is how a tracking context learns what to update. The ratings collection calls back into
' this class when an item is added or removed, and those callbacks set the rating's own
' Tb_Appraiser reference so both sides of the link stay in step.
Imports System
Imports System.Data
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.Tb_Appraiser")> _
Public Class Tb_Appraiser
    Implements INotifyPropertyChanging, INotifyPropertyChanged
    
    ''' <summary>
    ''' One shared args object with an empty property name serves every PropertyChanging event, so
    ''' raising it allocates nothing but does not say which property is about to change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _appraiserID As Integer
    
    Private _appraiserName As String
    
    Private _appraiserLegend As String
    
    Private _appraiserShortDescription As String
    
    Private _appraiserFullDescription As String
    
    Private _appraiserLogo As String
    
    Private _appraiserWebSite As String
    
    Private _verCol As System.Data.Linq.Binary
    
    ''' <summary>
    ''' Created once in the constructor and never replaced; the property setter below only copies
    ''' items into it.
    ''' </summary>
    Private _Tb_Produtos_Ratings As EntitySet(Of Tb_Produtos_Rating)
    
    Public Sub New() 
        MyBase.New
        ' Passing the two callbacks here makes adding a rating to the set point that rating's
        ' Tb_Appraiser at this object and removing one clear it.
        Me._Tb_Produtos_Ratings = New EntitySet(Of Tb_Produtos_Rating)(AddressOf Me.attach_Tb_Produtos_Ratings, AddressOf Me.detach_Tb_Produtos_Ratings)
    End Sub
    
    ''' <summary>
    ''' The database supplies this identity key and AutoSync.OnInsert copies it back after an
    ''' insert, so a new unsaved object reads 0 here.
    ''' </summary>
    <Column(Storage:="_appraiserID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property appraiserID() As Integer
        Get
            Return Me._appraiserID
        End Get
        Set
            ' Assigning the same number is a no-op: no events fire, so the object is not seen as
            ' changed.
            If ((Me._appraiserID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._appraiserID = value
                Me.SendPropertyChanged("appraiserID")
            End If
        End Set
    End Property
    
    <Column(Storage:="_appraiserName", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property appraiserName() As String
        Get
            Return Me._appraiserName
        End Get
        Set
            ' String.Equals returns True for two Nothing values, so no events fire then; the
            ' setter itself does not check for Nothing despite the NOT NULL column type.
            If (String.Equals(Me._appraiserName, value) = false) Then
                Me.SendPropertyChanging
                Me._appraiserName = value
                Me.SendPropertyChanged("appraiserName")
            End If
        End Set
    End Property
    
    <Column(Storage:="_appraiserLegend", DbType:="VarChar(5) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property appraiserLegend() As String
        Get
            Return Me._appraiserLegend
        End Get
        Set
            If (String.Equals(Me._appraiserLegend, value) = false) Then
                Me.SendPropertyChanging
                Me._appraiserLegend = value
                Me.SendPropertyChanged("appraiserLegend")
            End If
        End Set
    End Property
    
    <Column(Storage:="_appraiserShortDescription", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property appraiserShortDescription() As String
        Get
            Return Me._appraiserShortDescription
        End Get
        Set
            If (String.Equals(Me._appraiserShortDescription, value) = false) Then
                Me.SendPropertyChanging
                Me._appraiserShortDescription = value
                Me.SendPropertyChanged("appraiserShortDescription")
            End If
        End Set
    End Property
    
    <Column(Storage:="_appraiserFullDescription", DbType:="NVarChar(MAX) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property appraiserFullDescription() As String
        Get
            Return Me._appraiserFullDescription
        End Get
        Set
            If (String.Equals(Me._appraiserFullDescription, value) = false) Then
                Me.SendPropertyChanging
                Me._appraiserFullDescription = value
                Me.SendPropertyChanged("appraiserFullDescription")
            End If
        End Set
    End Property
    
    <Column(Storage:="_appraiserLogo", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property appraiserLogo() As String
        Get
            Return Me._appraiserLogo
        End Get
        Set
            If (String.Equals(Me._appraiserLogo, value) = false) Then
                Me.SendPropertyChanging
                Me._appraiserLogo = value
                Me.SendPropertyChanged("appraiserLogo")
            End If
        End Set
    End Property
    
    <Column(Storage:="_appraiserWebSite", DbType:="NVarChar(255) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property appraiserWebSite() As String
        Get
            Return Me._appraiserWebSite
        End Get
        Set
            If (String.Equals(Me._appraiserWebSite, value) = false) Then
                Me.SendPropertyChanging
                Me._appraiserWebSite = value
                Me.SendPropertyChanged("appraiserWebSite")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' IsVersion makes this rowversion the value compared on update and delete, since every other
    ''' column uses UpdateCheck.Never; AutoSync.Always reloads it after each insert or update.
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
    ''' ThisKey and OtherKey pair the two appraiserID columns, so an appraiser with key 7 holds
    ''' every rating whose appraiserID is 7.
    ''' </summary>
    <Association(Name:="Tb_Appraiser_Tb_Produtos_Rating", Storage:="_Tb_Produtos_Ratings", ThisKey:="appraiserID", OtherKey:="appraiserID")>  _
    Public Property Tb_Produtos_Ratings As EntitySet(Of Tb_Produtos_Rating)
        Get
            Return Me._Tb_Produtos_Ratings
        End Get
        Set
            ' Assign copies the items of value into the existing set instead of storing the passed
            ' object, so the attach and detach callbacks stay wired.
            Me._Tb_Produtos_Ratings.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Skips raising when no handler is attached.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging() 
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String]) 
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    ''' <summary>
    ''' Setting the rating's Tb_Appraiser runs that setter, which also copies this appraiser's key
    ''' into the rating's appraiserID.
    ''' </summary>
    Private Sub attach_Tb_Produtos_Ratings(ByVal entity As Tb_Produtos_Rating) 
        Me.SendPropertyChanging
        entity.Tb_Appraiser = Me
    End Sub
    
    ''' <summary>
    ''' The rating's Tb_Appraiser setter, given Nothing, also sets its appraiserID to 0.
    ''' </summary>
    Private Sub detach_Tb_Produtos_Ratings(ByVal entity As Tb_Produtos_Rating) 
        Me.SendPropertyChanging
        entity.Tb_Appraiser = Nothing
    End Sub
End Class
