' Maps one row of dbo.Tb_Banners_Statistics to a LINQ to SQL entity that points to one
' Tb_Banners_File through bannerFileID. The bannerFileID column and the Tb_Banners_File reference
' are two views of the same link. The reference setter keeps the id in step and updates the
' parent's Tb_Banners_Statistics collection, and the id setter refuses changes once the reference
' has been loaded or assigned. Column setters raise PropertyChanging before the write and
' PropertyChanged after it, and only when the value differs.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<TableAttribute(Name:="dbo.Tb_Banners_Statistics")>
Public Class Tb_Banners_Statistic
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private _statID As Integer
    Private _bannerFileID As Integer
    Private _bannerClicks As Integer
    Private _voa_version As Integer
    Private _verCol As Binary
    ''' <summary>
    ''' A structure, not an object: it records both the parent entity and whether a value has been
    ''' loaded or assigned yet.
    ''' </summary>
    Private _Tb_Banners_File As EntityRef(Of Tb_Banners_File)

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Public Sub New()
        MyBase.New
        ' Assigning Nothing resets the structure to its default, in which no value is loaded or
        ' assigned, so the foreign key may still be set directly.
        Me._Tb_Banners_File = Nothing
    End Sub

    ''' <summary>
    ''' The database fills this identity key, and it is read back after insert.
    ''' </summary>
    <ColumnAttribute(Storage:="_statID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property statID() As Integer
        Get
            Return Me._statID
        End Get
        Set(ByVal value As Integer)
            If Me._statID <> value Then
                Me.SendPropertyChanging()
                Me._statID = value
                Me.SendPropertyChanged("statID")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_bannerFileID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property bannerFileID() As Integer
        Get
            Return Me._bannerFileID
        End Get
        Set(ByVal value As Integer)
            If Me._bannerFileID <> value Then
                ' Once the reference has been loaded or assigned, the id may change only through
                ' the Tb_Banners_File property. After reading Tb_Banners_File, setting
                ' bannerFileID from 3 to 4 throws; assigning the file whose bannerFileID is 4
                ' updates both.
                If Me._Tb_Banners_File.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging()
                Me._bannerFileID = value
                Me.SendPropertyChanged("bannerFileID")
            End If
        End Set
    End Property

    <ColumnAttribute(Storage:="_bannerClicks", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property bannerClicks() As Integer
        Get
            Return Me._bannerClicks
        End Get
        Set(ByVal value As Integer)
            If Me._bannerClicks <> value Then
                Me.SendPropertyChanging()
                Me._bannerClicks = value
                Me.SendPropertyChanged("bannerClicks")
            End If
        End Set
    End Property

    ''' <summary>
    ''' An ordinary column that this class neither increments nor uses for conflict detection.
    ''' </summary>
    <ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set(ByVal value As Integer)
            If Me._voa_version <> value Then
                Me.SendPropertyChanging()
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other classes' rowversion columns, this one is not declared NOT NULL; it is still
    ''' generated by the database and synced after each insert and update.
    ''' </summary>
    <ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion", IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)>
    Public Property verCol() As Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As Binary)
            If Not Object.Equals(Me._verCol, value) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    ''' <summary>
    ''' DeleteOnNull means that setting this reference to Nothing makes LINQ to SQL delete this
    ''' statistic row on submit, instead of saving it with an empty key.
    ''' </summary>
    <AssociationAttribute(Name:="Tb_Banners_File_Tb_Banners_Statistic", Storage:="_Tb_Banners_File", ThisKey:="bannerFileID", OtherKey:="bannerFileID", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")>
    Public Property Tb_Banners_File() As Tb_Banners_File
        Get
            Return Me._Tb_Banners_File.Entity
        End Get
        Set(ByVal value As Tb_Banners_File)
            Dim previousValue As Tb_Banners_File = Me._Tb_Banners_File.Entity
            ' The second test lets even an equal value through while nothing is loaded yet, so the
            ' first assignment, including Nothing, always marks the reference as assigned.
            If Not Object.Equals(previousValue, value) OrElse Not Me._Tb_Banners_File.HasLoadedOrAssignedValue Then
                Me.SendPropertyChanging()
                If previousValue IsNot Nothing Then
                    ' The reference is cleared before removal from the old parent, so if that
                    ' removal re-enters this setter, the setter finds Nothing on both sides and
                    ' does nothing.
                    Me._Tb_Banners_File.Entity = Nothing
                    previousValue.Tb_Banners_Statistics.Remove(Me)
                End If
                ' Written before the Add, so any call back into this setter from the parent sees
                ' the same value and stops at the equality check.
                Me._Tb_Banners_File.Entity = value
                If value IsNot Nothing Then
                    value.Tb_Banners_Statistics.Add(Me)
                    ' Written to the field directly, because the bannerFileID property would throw
                    ' now that the reference is assigned.
                    Me._bannerFileID = value.bannerFileID
                Else
                    ' With no parent, the key falls back to 0.
                    Me._bannerFileID = 0
                End If
                Me.SendPropertyChanged("Tb_Banners_File")
            End If
        End Set
    End Property

    Protected Overridable Sub SendPropertyChanging()
        If Me.PropertyChangingEvent IsNot Nothing Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If Me.PropertyChangedEvent IsNot Nothing Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
