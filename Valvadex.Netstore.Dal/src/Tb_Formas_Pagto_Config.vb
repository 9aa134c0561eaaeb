' Maps one row of dbo.Tb_Formas_Pagto_Config, which holds two string columns and belongs to one
' Tb_Formas_Pagto through pagtoID. The Tb_Formas_Pagto reference is the child end of that parent's
' Tb_Formas_Pagto_Configs set. Assigning it moves the row between parents' sets and copies the
' key. The parent's attach and detach callbacks call back into the same setter, and the order of
' its steps keeps those calls from looping.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Formas_Pagto_Config")>  _
Public Class Tb_Formas_Pagto_Config
    Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
    
    Private Shared emptyChangingEventArgs As  _
            System.ComponentModel.PropertyChangingEventArgs = _
            New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
    
    Private _formaPagtoCfgID As Integer
    
    Private _pagtoID As Integer
    
    Private _formaPagtoFieldName As String
    
    Private _formaPagtoFieldValue As String
    
    Private _voa_version As Integer
    
    Private _verCol As System.Data.Linq.Binary
    
    Private _Tb_Formas_Pagto As EntityRef(Of Tb_Formas_Pagto)
    
    Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Public Sub New()
        MyBase.New
        Me._Tb_Formas_Pagto = New EntityRef(Of Tb_Formas_Pagto)
    End Sub
    
    ''' <summary>
    ''' The database fills in the identity key and AutoSync.OnInsert copies it back after insert, so
    ''' a new row reads 0 until submitted.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_formaPagtoCfgID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property formaPagtoCfgID() As Integer
        Get
            Return Me._formaPagtoCfgID
        End Get
        Set
            If ((Me._formaPagtoCfgID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._formaPagtoCfgID = value
                Me.SendPropertyChanged("formaPagtoCfgID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_pagtoID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
    Public Property pagtoID() As Integer
        Get
            Return Me._pagtoID
        End Get
        Set
            If ((Me._pagtoID = value)  _
                        = false) Then
                ' Once the reference is loaded or assigned, pagtoID may change only through
                ' Tb_Formas_Pagto, so key and reference cannot disagree. Re-setting the current
                ' value never reaches this check.
                If Me._Tb_Formas_Pagto.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                Me.SendPropertyChanging
                Me._pagtoID = value
                Me.SendPropertyChanged("pagtoID")
            End If
        End Set
    End Property
    
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_formaPagtoFieldName", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property formaPagtoFieldName() As String
        Get
            Return Me._formaPagtoFieldName
        End Get
        Set
            If (String.Equals(Me._formaPagtoFieldName, value) = false) Then
                Me.SendPropertyChanging
                Me._formaPagtoFieldName = value
                Me.SendPropertyChanged("formaPagtoFieldName")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' The 512 length in DbType is not checked here; the value is compared ordinally and stored as
    ''' given.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_formaPagtoFieldValue", DbType:="NVarChar(512) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
    Public Property formaPagtoFieldValue() As String
        Get
            Return Me._formaPagtoFieldValue
        End Get
        Set
            If (String.Equals(Me._formaPagtoFieldValue, value) = false) Then
                Me.SendPropertyChanging
                Me._formaPagtoFieldValue = value
                Me.SendPropertyChanged("formaPagtoFieldValue")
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
    
    ''' <summary>
    ''' IsForeignKey marks this end as holding the key. Without DeleteOnNull, setting the reference
    ''' to Nothing keeps the row and zeroes pagtoID.
    ''' </summary>
    <Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Formas_Pagto_Tb_Formas_Pagto_Config", Storage:="_Tb_Formas_Pagto", ThisKey:="pagtoID", OtherKey:="pagtoID", IsForeignKey:=true)>  _
    Public Property Tb_Formas_Pagto() As Tb_Formas_Pagto
        Get
            Return Me._Tb_Formas_Pagto.Entity
        End Get
        Set
            Dim previousValue As Tb_Formas_Pagto = Me._Tb_Formas_Pagto.Entity
            If ((Object.Equals(previousValue, value) = false)  _
                        OrElse (Me._Tb_Formas_Pagto.HasLoadedOrAssignedValue = false)) Then
                Me.SendPropertyChanging
                If (Not (previousValue) Is Nothing) Then
                    ' Moving the row from parent A to parent B: Entity is cleared before A's set
                    ' removes the row. A's detach callback then sets this property to Nothing and
                    ' re-enters here, finds Nothing equal to the now-assigned Nothing, and
                    ' returns.
                    Me._Tb_Formas_Pagto.Entity = Nothing
                    previousValue.Tb_Formas_Pagto_Configs.Remove(Me)
                End If
                ' Stored before Add: B's attach callback sets this property to B again, and since
                ' previousValue is already B and assigned, that re-entry does nothing.
                Me._Tb_Formas_Pagto.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_Formas_Pagto_Configs.Add(Me)
                    ' The private field is written directly because the pagtoID setter would now
                    ' throw, the reference being assigned; for example, B.pagtoID = 3 gives this
                    ' row 3 on the next submit.
                    Me._pagtoID = value.pagtoID
                Else
                    ' With no parent the key becomes 0, the Integer default.
                    Me._pagtoID = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Tb_Formas_Pagto")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Raises only when a listener exists; the shared empty-name args tell a tracker to snapshot
    ''' the row before the write.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub
    
    ''' <summary>
    ''' Sends the changed property's name, for example "Tb_Formas_Pagto" after a reference
    ''' assignment.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
        If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
                    = true) Then
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class
