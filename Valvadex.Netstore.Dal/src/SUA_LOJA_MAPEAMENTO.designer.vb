Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Fornecedores")>  _
Public Class Tb_Fornecedore
    Implements INotifyPropertyChanging, INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)

    Private _fornecedorID As Integer

    Private _fornecedorNome As String

    Private _fornecedorEndereco As String

    Private _fornecedorNumero As String

    Private _fornecedorComplemento As String

    Private _fornecedorBairro As String

    Private _fornecedorCidade As String

    Private _fornecedorUF As String

    Private _fornecedorCEP As String

    Private _fornecedorEmail As String

    Private _fornecedorTelefone As String

    Private _fornecedorFax As String

    Private _fornecedorContato As String

    Private _fornecedorDataCad As System.Nullable(Of Date)

    Private _voa_version As Integer

    Private _verCol As System.Data.Linq.Binary

    Private _Tb_Produtos As EntitySet(Of Tb_Produto)

    Public Sub New()
        MyBase.New
        Me._Tb_Produtos = New EntitySet(Of Tb_Produto)(AddressOf Me.attach_Tb_Produtos, AddressOf Me.detach_Tb_Produtos)
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorID() As Integer
        Get
            Return Me._fornecedorID
        End Get
        Set
            If ((Me._fornecedorID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._fornecedorID = value
                Me.SendPropertyChanged("fornecedorID")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorNome", DbType:="NVarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorNome() As String
        Get
            Return Me._fornecedorNome
        End Get
        Set
            If (String.Equals(Me._fornecedorNome, value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorNome = value
                Me.SendPropertyChanged("fornecedorNome")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorEndereco", DbType:="NVarChar(110)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorEndereco() As String
        Get
            Return Me._fornecedorEndereco
        End Get
        Set
            If (String.Equals(Me._fornecedorEndereco, value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorEndereco = value
                Me.SendPropertyChanged("fornecedorEndereco")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorNumero", DbType:="NVarChar(11)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorNumero() As String
        Get
            Return Me._fornecedorNumero
        End Get
        Set
            If (String.Equals(Me._fornecedorNumero, value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorNumero = value
                Me.SendPropertyChanged("fornecedorNumero")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorComplemento", DbType:="NVarChar(100)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorComplemento() As String
        Get
            Return Me._fornecedorComplemento
        End Get
        Set
            If (String.Equals(Me._fornecedorComplemento, value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorComplemento = value
                Me.SendPropertyChanged("fornecedorComplemento")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorBairro", DbType:="NVarChar(72)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorBairro() As String
        Get
            Return Me._fornecedorBairro
        End Get
        Set
            If (String.Equals(Me._fornecedorBairro, value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorBairro = value
                Me.SendPropertyChanged("fornecedorBairro")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorCidade", DbType:="NVarChar(72)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorCidade() As String
        Get
            Return Me._fornecedorCidade
        End Get
        Set
            If (String.Equals(Me._fornecedorCidade, value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorCidade = value
                Me.SendPropertyChanged("fornecedorCidade")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorUF", DbType:="Char(2)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorUF() As String
        Get
            Return Me._fornecedorUF
        End Get
        Set
            If (String.Equals(Me._fornecedorUF, value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorUF = value
                Me.SendPropertyChanged("fornecedorUF")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorCEP", DbType:="VarChar(8)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorCEP() As String
        Get
            Return Me._fornecedorCEP
        End Get
        Set
            If (String.Equals(Me._fornecedorCEP, value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorCEP = value
                Me.SendPropertyChanged("fornecedorCEP")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorEmail", DbType:="VarChar(100)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorEmail() As String
        Get
            Return Me._fornecedorEmail
        End Get
        Set
            If (String.Equals(Me._fornecedorEmail, value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorEmail = value
                Me.SendPropertyChanged("fornecedorEmail")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorTelefone", DbType:="VarChar(25)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorTelefone() As String
        Get
            Return Me._fornecedorTelefone
        End Get
        Set
            If (String.Equals(Me._fornecedorTelefone, value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorTelefone = value
                Me.SendPropertyChanged("fornecedorTelefone")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorFax", DbType:="VarChar(25)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorFax() As String
        Get
            Return Me._fornecedorFax
        End Get
        Set
            If (String.Equals(Me._fornecedorFax, value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorFax = value
                Me.SendPropertyChanged("fornecedorFax")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorContato", DbType:="NVarChar(100)", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorContato() As String
        Get
            Return Me._fornecedorContato
        End Get
        Set
            If (String.Equals(Me._fornecedorContato, value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorContato = value
                Me.SendPropertyChanged("fornecedorContato")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fornecedorDataCad", DbType:="SmallDateTime", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property fornecedorDataCad() As System.Nullable(Of Date)
        Get
            Return Me._fornecedorDataCad
        End Get
        Set
            If (Me._fornecedorDataCad.Equals(value) = false) Then
                Me.SendPropertyChanging
                Me._fornecedorDataCad = value
                Me.SendPropertyChanged("fornecedorDataCad")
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

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Fornecedore_Tb_Produto", Storage:="_Tb_Produtos", ThisKey:="fornecedorID", OtherKey:="fornecedorID")>  _
    Public Property Tb_Produtos() As EntitySet(Of Tb_Produto)
        Get
            Return Me._Tb_Produtos
        End Get
        Set
            Me._Tb_Produtos.Assign(value)
        End Set
    End Property

    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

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

    Private Sub attach_Tb_Produtos(ByVal entity As Tb_Produto)
        Me.SendPropertyChanging
        entity.Tb_Fornecedore = Me
    End Sub

    Private Sub detach_Tb_Produtos(ByVal entity As Tb_Produto)
        Me.SendPropertyChanging
        entity.Tb_Fornecedore = Nothing
    End Sub

End Class

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Frete_Gratis_Regioes")>  _
Public Class Tb_Frete_Gratis_Regioe
    Implements Global.System.ComponentModel.INotifyPropertyChanging, Global.System.ComponentModel.INotifyPropertyChanged

    Private Shared emptyChangingEventArgs As Global.System.ComponentModel.PropertyChangingEventArgs = New Global.System.ComponentModel.PropertyChangingEventArgs(String.Empty)

    Private _freteGratisID As Integer

    Private _freteRegiaoID As Integer

    Private _freteGratisCepIni As String

    Private _freteGratisCepFim As String

    Private _voa_version As Integer

    Private _verCol As Global.System.Data.Linq.Binary

    Private _Tb_Frete_Regioe As Global.System.Data.Linq.EntityRef(Of Tb_Frete_Regioe)

    Public Sub New()
        MyBase.New
        Me._Tb_Frete_Regioe = CType(Nothing,Global.System.Data.Linq.EntityRef(Of Tb_Frete_Regioe))
    End Sub

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteGratisID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property freteGratisID() As Integer
        Get
            Return Me._freteGratisID
        End Get
        Set
            If ((Me._freteGratisID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._freteGratisID = value
                Me.SendPropertyChanged("freteGratisID")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiaoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property freteRegiaoID() As Integer
        Get
            Return Me._freteRegiaoID
        End Get
        Set
            If ((Me._freteRegiaoID = value)  _
                        = false) Then
                If Me._Tb_Frete_Regioe.HasLoadedOrAssignedValue Then
                    Throw New Global.System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._freteRegiaoID = value
                Me.SendPropertyChanged("freteRegiaoID")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteGratisCepIni", DbType:="VarChar(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property freteGratisCepIni() As String
        Get
            Return Me._freteGratisCepIni
        End Get
        Set
            If (String.Equals(Me._freteGratisCepIni, value) = false) Then
                Me.SendPropertyChanging
                Me._freteGratisCepIni = value
                Me.SendPropertyChanged("freteGratisCepIni")
            End If

        End Set
    End Property

    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteGratisCepFim", DbType:="VarChar(8) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property freteGratisCepFim() As String
        Get
            Return Me._freteGratisCepFim
        End Get
        Set
            If (String.Equals(Me._freteGratisCepFim, value) = false) Then
                Me.SendPropertyChanging
                Me._freteGratisCepFim = value
                Me.SendPropertyChanged("freteGratisCepFim")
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
    Public Property verCol() As Global.System.Data.Linq.Binary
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

    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Frete_Regioe_Tb_Frete_Gratis_Regioe", Storage:="_Tb_Frete_Regioe", ThisKey:="freteRegiaoID", OtherKey:="freteRegiaoID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
    Public Property Tb_Frete_Regioe() As Tb_Frete_Regioe
        Get
            Return Me._Tb_Frete_Regioe.Entity
        End Get
        Set
            Dim previousValue As Tb_Frete_Regioe = Me._Tb_Frete_Regioe.Entity
            If (Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Frete_Regioe.HasLoadedOrAssignedValue = false) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    Me._Tb_Frete_Regioe.Entity = Nothing
                    previousValue.Tb_Frete_Gratis_Regioes.Remove(Me)
                End If
                Me._Tb_Frete_Regioe.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Frete_Gratis_Regioes.Add(Me)
                    Me._freteRegiaoID = value.freteRegiaoID
                Else
                    Me._freteRegiaoID = Nothing
                End If
                Me.SendPropertyChanged("Tb_Frete_Regioe")
            End If

        End Set
    End Property

    Public Event PropertyChanging As Global.System.ComponentModel.PropertyChangingEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanging.PropertyChanging

    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    Protected Overridable Sub SendPropertyChanging()
        If ((Me.PropertyChangingEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If

    End Sub

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If ((Me.PropertyChangedEvent Is Nothing)  _
                    = false) Then
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If

    End Sub
End Class
