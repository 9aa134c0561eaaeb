Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions


<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Moeda")>  _
Public Class Tb_Moeda
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _moedaID As Integer
    
    Private _moedaNome As String
    
    Private _moedaValor As Decimal
    
    Private _moedaDataCotacao As Date
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    Private _Tb_Produtos_Precos As EntitySet(Of Tb_Produtos_Preco)
    
    Public Sub New()
        MyBase.New
        Me._Tb_Produtos_Precos = New EntitySet(Of Tb_Produtos_Preco)(AddressOf Me.attach_Tb_Produtos_Precos, AddressOf Me.detach_Tb_Produtos_Precos)
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_moedaID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property moedaID() As Integer
        Get
            Return Me._moedaID
        End Get
        Set
            If ((Me._moedaID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._moedaID = value
                Me.SendPropertyChanged("moedaID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_moedaNome", DbType:="NVarChar(25) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property moedaNome() As String
        Get
            Return Me._moedaNome
        End Get
        Set
            If (String.Equals(Me._moedaNome, value) = false) Then
                Me.SendPropertyChanging
                Me._moedaNome = value
                Me.SendPropertyChanged("moedaNome")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_moedaValor", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property moedaValor() As Decimal
        Get
            Return Me._moedaValor
        End Get
        Set
            If ((Me._moedaValor = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._moedaValor = value
                Me.SendPropertyChanged("moedaValor")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_moedaDataCotacao", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property moedaDataCotacao() As Date
        Get
            Return Me._moedaDataCotacao
        End Get
        Set
            If ((Me._moedaDataCotacao = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._moedaDataCotacao = value
                Me.SendPropertyChanged("moedaDataCotacao")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set
            If ((Me._voa_version = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Moeda_Tb_Produtos_Preco", Storage:="_Tb_Produtos_Precos", ThisKey:="moedaID", OtherKey:="moedaID")>  _
    Public Property Tb_Produtos_Precos() As EntitySet(Of Tb_Produtos_Preco)
        Get
            Return Me._Tb_Produtos_Precos
        End Get
        Set
            Me._Tb_Produtos_Precos.Assign(value)
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_Tb_Produtos_Precos(ByVal entity As Tb_Produtos_Preco)
        Me.SendPropertyChanging
        entity.Tb_Moeda = Me
    End Sub
    
    Private Sub detach_Tb_Produtos_Precos(ByVal entity As Tb_Produtos_Preco)
        Me.SendPropertyChanging
        entity.Tb_Moeda = Nothing
    End Sub
End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Newsletters")>  _
Public Class Tb_Newsletter
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Private _newsID As Integer
    
    Private _newsName As String
    
    Private _newsFromAddress As String
    
    Private _newsFromName As String
    
    Private _newsReplyTo As String
    
    Private _newsSubject As String
    
    Private _newsBodyText As String
    
    Private _newsBodyHtml As String
    
    Private _newsSchedulerDate As Date
    
    Private _newsCreatedOn As Date
    
    Private _newsChangedOn As Date
    
    Private _newsStatus As Integer
    
    Private _newsMessagesToSend As Integer
    
    Private _newsMessagesSend As Integer
    
    Private _newsTrackRead As Boolean
    
    Private _newsSendToCustomers As Boolean
    
    Private _newsSendToMailing As Boolean
    
    Private _newsSendToCustomList As Boolean
    
    Private _newsListID As Integer
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    Private _Tb_Newsletters_Send_Logs As EntitySet(Of Tb_Newsletters_Send_Log)
    
    Private _Tb_Newsletters_List As EntityRef(Of Tb_Newsletters_List)
    
    Public Sub New()
        MyBase.New
        Me._Tb_Newsletters_Send_Logs = New EntitySet(Of Tb_Newsletters_Send_Log)(AddressOf Me.attach_Tb_Newsletters_Send_Logs, AddressOf Me.detach_Tb_Newsletters_Send_Logs)
        Me._Tb_Newsletters_List = New EntityRef(Of Tb_Newsletters_List)()
    End Sub
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsID() As Integer
        Get
            Return Me._newsID
        End Get
        Set
            If ((Me._newsID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._newsID = value
                Me.SendPropertyChanged("newsID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsName() As String
        Get
            Return Me._newsName
        End Get
        Set
            If (String.Equals(Me._newsName, value) = false) Then
                Me.SendPropertyChanging
                Me._newsName = value
                Me.SendPropertyChanged("newsName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsFromAddress", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsFromAddress() As String
        Get
            Return Me._newsFromAddress
        End Get
        Set
            If (String.Equals(Me._newsFromAddress, value) = false) Then
                Me.SendPropertyChanging
                Me._newsFromAddress = value
                Me.SendPropertyChanged("newsFromAddress")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsFromName", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsFromName() As String
        Get
            Return Me._newsFromName
        End Get
        Set
            If (String.Equals(Me._newsFromName, value) = false) Then
                Me.SendPropertyChanging
                Me._newsFromName = value
                Me.SendPropertyChanged("newsFromName")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsReplyTo", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsReplyTo() As String
        Get
            Return Me._newsReplyTo
        End Get
        Set
            If (String.Equals(Me._newsReplyTo, value) = false) Then
                Me.SendPropertyChanging
                Me._newsReplyTo = value
                Me.SendPropertyChanged("newsReplyTo")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsSubject", DbType:="NVarChar(200) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsSubject() As String
        Get
            Return Me._newsSubject
        End Get
        Set
            If (String.Equals(Me._newsSubject, value) = false) Then
                Me.SendPropertyChanging
                Me._newsSubject = value
                Me.SendPropertyChanged("newsSubject")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsBodyText", DbType:="NVarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsBodyText() As String
        Get
            Return Me._newsBodyText
        End Get
        Set
            If (String.Equals(Me._newsBodyText, value) = false) Then
                Me.SendPropertyChanging
                Me._newsBodyText = value
                Me.SendPropertyChanged("newsBodyText")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsBodyHtml", DbType:="NVarChar(MAX)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsBodyHtml() As String
        Get
            Return Me._newsBodyHtml
        End Get
        Set
            If (String.Equals(Me._newsBodyHtml, value) = false) Then
                Me.SendPropertyChanging
                Me._newsBodyHtml = value
                Me.SendPropertyChanged("newsBodyHtml")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsSchedulerDate", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsSchedulerDate() As Date
        Get
            Return Me._newsSchedulerDate
        End Get
        Set
            If ((Me._newsSchedulerDate = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._newsSchedulerDate = value
                Me.SendPropertyChanged("newsSchedulerDate")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsCreatedOn", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsCreatedOn() As Date
        Get
            Return Me._newsCreatedOn
        End Get
        Set
            If ((Me._newsCreatedOn = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._newsCreatedOn = value
                Me.SendPropertyChanged("newsCreatedOn")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsChangedOn", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsChangedOn() As Date
        Get
            Return Me._newsChangedOn
        End Get
        Set
            If ((Me._newsChangedOn = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._newsChangedOn = value
                Me.SendPropertyChanged("newsChangedOn")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsStatus", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsStatus() As Integer
        Get
            Return Me._newsStatus
        End Get
        Set
            If ((Me._newsStatus = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._newsStatus = value
                Me.SendPropertyChanged("newsStatus")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsMessagesToSend", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsMessagesToSend() As Integer
        Get
            Return Me._newsMessagesToSend
        End Get
        Set
            If ((Me._newsMessagesToSend = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._newsMessagesToSend = value
                Me.SendPropertyChanged("newsMessagesToSend")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsMessagesSend", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsMessagesSend() As Integer
        Get
            Return Me._newsMessagesSend
        End Get
        Set
            If ((Me._newsMessagesSend = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._newsMessagesSend = value
                Me.SendPropertyChanged("newsMessagesSend")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsTrackRead", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsTrackRead() As Boolean
        Get
            Return Me._newsTrackRead
        End Get
        Set
            If ((Me._newsTrackRead = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._newsTrackRead = value
                Me.SendPropertyChanged("newsTrackRead")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsSendToCustomers", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsSendToCustomers() As Boolean
        Get
            Return Me._newsSendToCustomers
        End Get
        Set
            If ((Me._newsSendToCustomers = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._newsSendToCustomers = value
                Me.SendPropertyChanged("newsSendToCustomers")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsSendToMailing", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsSendToMailing() As Boolean
        Get
            Return Me._newsSendToMailing
        End Get
        Set
            If ((Me._newsSendToMailing = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._newsSendToMailing = value
                Me.SendPropertyChanged("newsSendToMailing")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsSendToCustomList", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsSendToCustomList() As Boolean
        Get
            Return Me._newsSendToCustomList
        End Get
        Set
            If ((Me._newsSendToCustomList = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._newsSendToCustomList = value
                Me.SendPropertyChanged("newsSendToCustomList")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_newsListID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property newsListID() As Integer
        Get
            Return Me._newsListID
        End Get
        Set
            If ((Me._newsListID = value)  _
                        = false) Then
                If Me._Tb_Newsletters_List.HasLoadedOrAssignedValue Then
                    Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
                End If
                Me.SendPropertyChanging
                Me._newsListID = value
                Me.SendPropertyChanged("newsListID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property voa_version() As Integer
        Get
            Return Me._voa_version
        End Get
        Set
            If ((Me._voa_version = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._voa_version = value
                Me.SendPropertyChanged("voa_version")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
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
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Newsletter_Tb_Newsletters_Send_Log", Storage:="_Tb_Newsletters_Send_Logs", ThisKey:="newsID", OtherKey:="newsID")>  _
    Public Property Tb_Newsletters_Send_Logs() As EntitySet(Of Tb_Newsletters_Send_Log)
        Get
            Return Me._Tb_Newsletters_Send_Logs
        End Get
        Set
            Me._Tb_Newsletters_Send_Logs.Assign(value)
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Newsletters_List_Tb_Newsletter", Storage:="_Tb_Newsletters_List", ThisKey:="newsListID", OtherKey:="newsListID", IsForeignKey:=true)>  _
    Public Property Tb_Newsletters_List() As Tb_Newsletters_List
        Get
            Return Me._Tb_Newsletters_List.Entity
        End Get
        Set
            Dim previousValue As Tb_Newsletters_List = Me._Tb_Newsletters_List.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Newsletters_List.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Newsletters_List.Entity = Nothing
                    previousValue.Tb_Newsletters.Remove(Me)
                End If
                Me._Tb_Newsletters_List.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Newsletters.Add(Me)
                    Me._newsListID = value.newsListID
                Else
                    Me._newsListID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Tb_Newsletters_List")
            End If
        End Set
    End Property
    
    Public Event PropertyChanging As PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub
    
    Private Sub attach_Tb_Newsletters_Send_Logs(ByVal entity As Tb_Newsletters_Send_Log)
        Me.SendPropertyChanging
        entity.Tb_Newsletter = Me
    End Sub
    
    Private Sub detach_Tb_Newsletters_Send_Logs(ByVal entity As Tb_Newsletters_Send_Log)
        Me.SendPropertyChanging
        entity.Tb_Newsletter = Nothing
    End Sub
End Class
