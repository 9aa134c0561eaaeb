' Maps one row of dbo.Tb_Produtos_Colors for LINQ to SQL: an identity colorID, three text columns,
' a row version, and the EntitySet of Tb_Produto rows whose colorID points here. The scalar
' setters raise PropertyChanging and PropertyChanged around each real change. The EntitySet is
' built with attach and detach callbacks. When a product is added to or removed from Tb_Produtos,
' the callback sets that product's Tb_Produtos_Color to this color or to Nothing, which keeps both
' ends of the association consistent.
Imports System.Data.Linq.Mapping

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Produtos_Colors")> _
Public Class Tb_Produtos_Color
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _colorID As Integer

    Private _colorName As String

    Private _colorHexa As String

    Private _colorIcon As String

    Private _voa_version As Integer

    Private _verCol As System.Data.Linq.Binary

    Private _Tb_Produtos As System.Data.Linq.EntitySet(Of Tb_Produto)

#Region "Construtor"
    Public Sub New()
        MyBase.New()
        ' The callbacks run whenever the set gains or loses a product; the field is never
        ' reassigned after this, only refilled through Assign, so the wiring made here lasts for
        ' the whole life of the object.
        Me._Tb_Produtos = New System.Data.Linq.EntitySet(Of Tb_Produto)(New System.Action(Of Tb_Produto)(AddressOf Me.attach_Tb_Produtos), New System.Action(Of Tb_Produto)(AddressOf Me.detach_Tb_Produtos))
    End Sub
#End Region

#Region "Propriedades"
    ''' <summary>
    ''' Identity key generated by the database and read back after insert through AutoSync.OnInsert.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_colorID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property colorID() As Integer
        Get
            Return Me._colorID
        End Get
        Set(ByVal value As Integer)
            If ((Me._colorID = value) _
                = False) Then
                Me.SendPropertyChanging()
                Me._colorID = value
                Me.SendPropertyChanged("colorID")
            End If

        End Set
    End Property

    ''' <summary>
    ''' The setter accepts any string, including Nothing; the 25-character and NOT NULL limits
    ''' belong to the column and only matter when the row is written.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_colorName", CanBeNull:=False, DbType:="NVarChar(25) NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property colorName() As String
        Get
            Return Me._colorName
        End Get
        Set(ByVal value As String)
            ' String.Equals compares ordinally and treats two Nothing values as equal, so only a
            ' real text change raises events.
            If (String.Equals(Me._colorName, value) = False) Then
                Me.SendPropertyChanging()
                Me._colorName = value
                Me.SendPropertyChanged("colorName")
            End If

        End Set
    End Property

    ''' <summary>
    ''' The setter checks neither length nor format; only the VarChar(7) column limits the stored
    ''' text to seven characters.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_colorHexa", CanBeNull:=False, DbType:="VarChar(7) NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property colorHexa() As String
        Get
            Return Me._colorHexa
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._colorHexa, value) = False) Then
                Me.SendPropertyChanging()
                Me._colorHexa = value
                Me.SendPropertyChanged("colorHexa")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_colorIcon", CanBeNull:=False, DbType:="VarChar(50) NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property colorIcon() As String
        Get
            Return Me._colorIcon
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._colorIcon, value) = False) Then
                Me.SendPropertyChanging()
                Me._colorIcon = value
                Me.SendPropertyChanged("colorIcon")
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
    ''' Version column used for concurrency and refreshed after every insert and update; the other
    ''' columns use UpdateCheck.Never because of it.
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

    ''' <summary>
    ''' One-to-many side of the colorID link to Tb_Produto; it lacks IsForeignKey because the key
    ''' column sits on the product rows.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Produtos_Color_Tb_Produto", Storage:="_Tb_Produtos", ThisKey:="colorID", OtherKey:="colorID")> _
    Public Property Tb_Produtos() As System.Data.Linq.EntitySet(Of Tb_Produto)
        Get
            Return Me._Tb_Produtos
        End Get
        Set(ByVal value As System.Data.Linq.EntitySet(Of Tb_Produto))
            ' Assign refills the existing EntitySet from value instead of swapping the field, so
            ' the attach and detach callbacks still run for every product copied in or dropped.
            Me._Tb_Produtos.Assign(value)
        End Set
    End Property
#End Region

#Region "Eventos"

    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If

    End Sub
#End Region

#Region "Métodos de Associação"

    ''' <summary>
    ''' Called by the EntitySet when a product joins; PropertyChanging is raised first so tracking
    ''' sees this color as changed, then the product's Tb_Produtos_Color setter records the link on
    ''' its side.
    ''' </summary>
    Private Sub attach_Tb_Produtos(ByVal entity As Tb_Produto)
        Me.SendPropertyChanging()
        entity.Tb_Produtos_Color = Me
    End Sub

    ''' <summary>
    ''' Called when a product leaves the set; setting its Tb_Produtos_Color to Nothing clears the
    ''' product's side of the link.
    ''' </summary>
    Private Sub detach_Tb_Produtos(ByVal entity As Tb_Produto)
        Me.SendPropertyChanging()
        entity.Tb_Produtos_Color = Nothing
    End Sub

#End Region

End Class
