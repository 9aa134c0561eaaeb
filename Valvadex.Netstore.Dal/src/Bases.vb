' Maps two related SQL Server tables and several result-row shapes to classes for LINQ to SQL.
' Tb_CustomForm is the parent row and holds its Tb_CustomForm_Listitem children in an EntitySet.
' Each child points back through an EntityRef keyed on formItemId. The two sides stay in step
' through the child's Tb_CustomForm setter and the parent's attach and detach callbacks. Both
' entity classes raise PropertyChanging before and PropertyChanged after each real field change,
' which the DataContext change tracker relies on, and both carry a rowversion column for
' optimistic concurrency. The remaining classes have column mappings but no Table mapping and no
' notifications; they only receive values read from result rows.
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
#Region "Tb_CustomForm_Listitem"
''' <summary>
''' Entity for dbo.Tb_CustomForm_Listitems; each row belongs to exactly one Tb_CustomForm row
''' through the NOT NULL formItemId key.
''' </summary>
<Table(Name:="dbo.Tb_CustomForm_Listitems")> _
Public Class Tb_CustomForm_Listitem
    Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Private Fields"
    ''' <summary>
    ''' Identity primary key; stays 0 on a new instance until SubmitChanges inserts the row and
    ''' AutoSync.OnInsert copies the generated value back.
    ''' </summary>
    Private _formItemOptionId As Integer
    ''' <summary>
    ''' Copy of the parent's key. The Tb_CustomForm setter writes this field directly to keep it
    ''' equal to the assigned parent's formItemId.
    ''' </summary>
    Private _formItemId As Integer
    Private _formItemOptionText As String
    Private _formItemOptionValue As String
    Private _formItemOptionSelected As Boolean
    Private _formItemOptionResourceKey As String
    Private _formItemOptionIndex As Integer
    ''' <summary>
    ''' Row version bytes supplied by the database; Nothing on a new instance until the first insert
    ''' reads them back.
    ''' </summary>
    Private _verCol As Binary
    ''' <summary>
    ''' Deferred reference to the parent row; its HasLoadedOrAssignedValue flag decides whether
    ''' formItemId may still be set directly.
    ''' </summary>
    Private _Tb_CustomForm As EntityRef(Of Tb_CustomForm)
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()

        ' The reference starts empty and unassigned, so formItemId can be set freely on a new
        ' instance until a parent is loaded or assigned.
        Me._Tb_CustomForm = New EntityRef(Of Tb_CustomForm)
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' IsDbGenerated keeps the key out of the INSERT, and AutoSync.OnInsert reads the generated
    ''' value back afterward. UpdateCheck.Never leaves it out of the concurrency WHERE clause, which
    ''' verCol handles instead.
    ''' </summary>
    <Column(Storage:="_formItemOptionId", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemOptionId() As Integer
        Get
            Return Me._formItemOptionId
        End Get
        Set(ByVal value As Integer)
            ' Events fire only for a real change, so reassigning the same value never marks the
            ' entity as modified.
            If ((Me._formItemOptionId = value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemOptionId = value
                Me.SendPropertyChanged("formItemOptionId")
            End If
        End Set
    End Property

    <Column(Storage:="_formItemId", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemId() As Integer
        Get
            Return Me._formItemId
        End Get
        Set(ByVal value As Integer)
            If ((Me._formItemId = value) = False) Then
                ' Once the parent reference has been loaded or assigned, the key must change
                ' through the Tb_CustomForm property, or the number and the reference would
                ' disagree. For example, after reading item.Tb_CustomForm, setting item.formItemId
                ' = 7 throws ForeignKeyReferenceAlreadyHasValueException even when 7 is a valid
                ' parent key.
                If Me._Tb_CustomForm.HasLoadedOrAssignedValue Then
                    Throw New ForeignKeyReferenceAlreadyHasValueException
                End If
                ' PropertyChanging has to come before the field write so the change tracker can
                ' capture the original value before it is overwritten.
                Me.SendPropertyChanging()
                Me._formItemId = value
                Me.SendPropertyChanged("formItemId")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The column is NOT NULL, yet the field starts as Nothing. A new row needs this and the other
    ''' NOT NULL strings set before insert, or the database rejects it. Nothing here checks the
    ''' 100-character limit either.
    ''' </summary>
    <Column(Storage:="_formItemOptionText", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemOptionText() As String
        Get
            Return Me._formItemOptionText
        End Get
        Set(ByVal value As String)
            ' The shared String.Equals treats Nothing and "" as different, so setting "" over
            ' Nothing still counts as a change and raises both events.
            If (String.Equals(Me._formItemOptionText, value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemOptionText = value
                Me.SendPropertyChanged("formItemOptionText")
            End If
        End Set
    End Property

    <Column(Storage:="_formItemOptionValue", DbType:="NVarChar(100) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemOptionValue() As String
        Get
            Return Me._formItemOptionValue
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._formItemOptionValue, value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemOptionValue = value
                Me.SendPropertyChanged("formItemOptionValue")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A Bit NOT NULL column mapped to Boolean; a new instance holds False until set.
    ''' </summary>
    <Column(Storage:="_formItemOptionSelected", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemOptionSelected() As Boolean
        Get
            Return Me._formItemOptionSelected
        End Get
        Set(ByVal value As Boolean)
            If ((Me._formItemOptionSelected = value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemOptionSelected = value
                Me.SendPropertyChanged("formItemOptionSelected")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar rather than NVarChar: the text is stored in the column's non-Unicode code page,
    ''' unlike the NVarChar text columns above.
    ''' </summary>
    <Column(Storage:="_formItemOptionResourceKey", DbType:="VarChar(100) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemOptionResourceKey() As String
        Get
            Return Me._formItemOptionResourceKey
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._formItemOptionResourceKey, value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemOptionResourceKey = value
                Me.SendPropertyChanged("formItemOptionResourceKey")
            End If
        End Set
    End Property

    <Column(Storage:="_formItemOptionIndex", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemOptionIndex() As Integer
        Get
            Return Me._formItemOptionIndex
        End Get
        Set(ByVal value As Integer)
            If ((Me._formItemOptionIndex = value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemOptionIndex = value
                Me.SendPropertyChanged("formItemOptionIndex")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Row version column. AutoSync.Always refreshes it after every insert and update. IsVersion
    ''' makes LINQ to SQL compare it in the WHERE clause of updates and deletes, so a row changed
    ''' elsewhere since it was read produces a change conflict instead of being silently
    ''' overwritten. Every other column is marked UpdateCheck.Never, so this column alone carries
    ''' the check.
    ''' </summary>
    <Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As Binary)
            ' Object.Equals copes with Nothing on either side and otherwise uses Binary.Equals,
            ' which compares the bytes.
            If (Object.Equals(Me._verCol, value) = False) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Child side of the association. IsForeignKey marks formItemId as the key this side owns. With
    ''' DeleteOnNull, setting the reference to Nothing, or removing the item from its parent's set,
    ''' makes SubmitChanges delete this row rather than store 0 in the NOT NULL key. DeleteRule only
    ''' describes the database rule used when a schema is created from these mappings.
    ''' </summary>
    <Association(Name:="Tb_CustomForm_Tb_CustomForm_Listitem", Storage:="_Tb_CustomForm", ThisKey:="formItemId", OtherKey:="formItemId", IsForeignKey:=True, DeleteOnNull:=True, DeleteRule:="CASCADE")> _
    Public Property Tb_CustomForm() As Tb_CustomForm
        Get
            ' Reading Entity loads the parent on first access when the object came from a
            ' DataContext with deferred loading.
            Return Me._Tb_CustomForm.Entity
        End Get
        Set(ByVal value As Tb_CustomForm)
            Dim previousValue As Tb_CustomForm = Me._Tb_CustomForm.Entity
            ' The body runs when the parent differs, or when the reference was never loaded or
            ' assigned. The second case lets an explicit Nothing on a fresh instance still mark
            ' the reference as assigned.
            If ((Object.Equals(previousValue, value) = False) _
                        OrElse (Me._Tb_CustomForm.HasLoadedOrAssignedValue = False)) Then
                Me.SendPropertyChanging()
                If (Not (previousValue) Is Nothing) Then
                    ' Entity is cleared before Remove because Remove runs the old parent's detach
                    ' callback, which sets this property to Nothing again. At that point
                    ' previousValue is Nothing and the reference counts as assigned, so the nested
                    ' call returns without doing anything instead of recursing.
                    Me._Tb_CustomForm.Entity = Nothing
                    previousValue.Tb_CustomForm_Listitems.Remove(Me)
                End If
                ' Entity is set before Add for the same reason: the new parent's attach callback
                ' assigns this property back to the same parent and finds nothing to change.
                Me._Tb_CustomForm.Entity = value
                If (Not (value) Is Nothing) Then
                    value.Tb_CustomForm_Listitems.Add(Me)
                    ' Written to the field rather than the property, so the foreign key check
                    ' above does not throw and no separate formItemId events fire. If the parent
                    ' is not inserted yet this copies 0, and SubmitChanges supplies the real key
                    ' when it inserts both rows.
                    Me._formItemId = value.formItemId
                Else
                    ' CType(Nothing, Integer) is 0, so a detached item carries key 0 until it gets
                    ' another parent or DeleteOnNull removes it on submit.
                    Me._formItemId = CType(Nothing, Integer)
                End If
                Me.SendPropertyChanged("Tb_CustomForm")
            End If
        End Set
    End Property
#End Region

#Region "INotifyPropertyChanged Members"
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
#End Region

#Region "INotifyPropertyChanging Members"
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
#End Region

    ''' <summary>
    ''' PropertyChangedEvent is the hidden backing field Visual Basic creates for the event; testing
    ''' it skips allocating event arguments when no handler is attached.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    ''' <summary>
    ''' Called before each field write. The DataContext listens to PropertyChanging on attached
    ''' entities to snapshot original values the first time one changes.
    ''' </summary>
    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

#Region "Private Fields"
    ''' <summary>
    ''' The property name passed is always empty, so one shared instance is reused for every
    ''' PropertyChanging raise instead of allocating one per change.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
#End Region
End Class
#End Region

#Region "Tb_CustomForm"
''' <summary>
''' Entity for dbo.Tb_CustomForm; each row owns zero or more Tb_CustomForm_Listitem rows whose
''' formItemId equals its key.
''' </summary>
<Table(Name:="dbo.Tb_CustomForm")> _
Public Class Tb_CustomForm
    Implements INotifyPropertyChanging, INotifyPropertyChanged

#Region "Private Fields"
    Private _formItemId As Integer
    Private _formItemLabel As String
    Private _formItemInputType As String
    Private _formItemMaxLength As Integer
    Private _formItemWidth As Integer
    Private _formItemHeight As Integer
    Private _formItemTextMode As String
    Private _formItemRequired As Boolean
    Private _formItemCssClass As String
    Private _formItemResourceKey As String
    Private _formItemTabIndex As Integer
    Private _verCol As Binary
    ''' <summary>
    ''' Children of this row, filled lazily; the constructor wires the attach and detach callbacks
    ''' into it.
    ''' </summary>
    Private _Tb_CustomForm_Listitems As EntitySet(Of Tb_CustomForm_Listitem)
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()

        ' Every Add to the set calls attach_Tb_CustomForm_Listitems and every Remove calls
        ' detach_Tb_CustomForm_Listitems, which keep each child's back reference in step with set
        ' membership.
        Me._Tb_CustomForm_Listitems = New EntitySet(Of Tb_CustomForm_Listitem)(AddressOf Me.attach_Tb_CustomForm_Listitems, AddressOf Me.detach_Tb_CustomForm_Listitems)
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Identity key generated on insert and copied back by AutoSync.OnInsert. Child rows reference
    ''' it through their own formItemId column.
    ''' </summary>
    <Column(Storage:="_formItemId", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=True, IsDbGenerated:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemId() As Integer
        Get
            Return Me._formItemId
        End Get
        Set(ByVal value As Integer)
            If ((Me._formItemId = value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemId = value
                Me.SendPropertyChanged("formItemId")
            End If
        End Set
    End Property

    ''' <summary>
    ''' NVarChar(50): a longer label fails at the database on submit, since nothing here shortens
    ''' it.
    ''' </summary>
    <Column(Storage:="_formItemLabel", DbType:="NVarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemLabel() As String
        Get
            Return Me._formItemLabel
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._formItemLabel, value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemLabel = value
                Me.SendPropertyChanged("formItemLabel")
            End If
        End Set
    End Property

    <Column(Storage:="_formItemInputType", DbType:="VarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemInputType() As String
        Get
            Return Me._formItemInputType
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._formItemInputType, value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemInputType = value
                Me.SendPropertyChanged("formItemInputType")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; zero or negative values are not rejected by this setter or by the other
    ''' Integer columns of this class.
    ''' </summary>
    <Column(Storage:="_formItemMaxLength", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemMaxLength() As Integer
        Get
            Return Me._formItemMaxLength
        End Get
        Set(ByVal value As Integer)
            If ((Me._formItemMaxLength = value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemMaxLength = value
                Me.SendPropertyChanged("formItemMaxLength")
            End If
        End Set
    End Property

    <Column(Storage:="_formItemWidth", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemWidth() As Integer
        Get
            Return Me._formItemWidth
        End Get
        Set(ByVal value As Integer)
            If ((Me._formItemWidth = value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemWidth = value
                Me.SendPropertyChanged("formItemWidth")
            End If
        End Set
    End Property

    <Column(Storage:="_formItemHeight", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemHeight() As Integer
        Get
            Return Me._formItemHeight
        End Get
        Set(ByVal value As Integer)
            If ((Me._formItemHeight = value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemHeight = value
                Me.SendPropertyChanged("formItemHeight")
            End If
        End Set
    End Property

    ''' <summary>
    ''' VarChar(10): only ten non-Unicode characters fit in this column.
    ''' </summary>
    <Column(Storage:="_formItemTextMode", DbType:="VarChar(10) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemTextMode() As String
        Get
            Return Me._formItemTextMode
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._formItemTextMode, value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemTextMode = value
                Me.SendPropertyChanged("formItemTextMode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A Bit NOT NULL column mapped to Boolean; a new instance holds False until set.
    ''' </summary>
    <Column(Storage:="_formItemRequired", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemRequired() As Boolean
        Get
            Return Me._formItemRequired
        End Get
        Set(ByVal value As Boolean)
            If ((Me._formItemRequired = value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemRequired = value
                Me.SendPropertyChanged("formItemRequired")
            End If
        End Set
    End Property

    <Column(Storage:="_formItemCssClass", DbType:="VarChar(50) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemCssClass() As String
        Get
            Return Me._formItemCssClass
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._formItemCssClass, value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemCssClass = value
                Me.SendPropertyChanged("formItemCssClass")
            End If
        End Set
    End Property

    <Column(Storage:="_formItemResourceKey", DbType:="VarChar(100) NOT NULL", CanBeNull:=False, UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemResourceKey() As String
        Get
            Return Me._formItemResourceKey
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._formItemResourceKey, value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemResourceKey = value
                Me.SendPropertyChanged("formItemResourceKey")
            End If
        End Set
    End Property

    <Column(Storage:="_formItemTabIndex", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)> _
    Public Property formItemTabIndex() As Integer
        Get
            Return Me._formItemTabIndex
        End Get
        Set(ByVal value As Integer)
            If ((Me._formItemTabIndex = value) = False) Then
                Me.SendPropertyChanging()
                Me._formItemTabIndex = value
                Me.SendPropertyChanged("formItemTabIndex")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same concurrency scheme as the child's verCol: refreshed after every insert and update, and
    ''' compared on update and delete.
    ''' </summary>
    <Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=False, IsDbGenerated:=True, IsVersion:=True, UpdateCheck:=UpdateCheck.Never)> _
    Public Property verCol() As Binary
        Get
            Return Me._verCol
        End Get
        Set(ByVal value As Binary)
            If (Object.Equals(Me._verCol, value) = False) Then
                Me.SendPropertyChanging()
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Parent side of the same named association. Without IsForeignKey, this side only lists the
    ''' children whose formItemId equals this row's key.
    ''' </summary>
    <Association(Name:="Tb_CustomForm_Tb_CustomForm_Listitem", Storage:="_Tb_CustomForm_Listitems", ThisKey:="formItemId", OtherKey:="formItemId")> _
    Public Property Tb_CustomForm_Listitems() As EntitySet(Of Tb_CustomForm_Listitem)
        Get
            Return Me._Tb_CustomForm_Listitems
        End Get
        Set(ByVal value As EntitySet(Of Tb_CustomForm_Listitem))
            ' Assign replaces the contents of the existing set rather than the set object, so the
            ' callbacks stay wired. Items left out of the new contents go through detach, and
            ' DeleteOnNull on the child side then deletes them on submit.
            Me._Tb_CustomForm_Listitems.Assign(value)
        End Set
    End Property
#End Region

#Region "INotifyPropertyChanged Members"
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
#End Region

#Region "INotifyPropertyChanging Members"
    Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
#End Region

    Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
        If (Not (Me.PropertyChangedEvent) Is Nothing) Then
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End If
    End Sub

    Protected Overridable Sub SendPropertyChanging()
        If (Not (Me.PropertyChangingEvent) Is Nothing) Then
            RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Raises PropertyChanging on the parent, then sets the child's reference to this row, which
    ''' also copies this row's formItemId into the child. Because the child setter itself calls Add
    ''' on this set, adding to the set and assigning the reference both end in the same state.
    ''' </summary>
    Private Sub attach_Tb_CustomForm_Listitems(ByVal entity As Tb_CustomForm_Listitem)
        Me.SendPropertyChanging()
        entity.Tb_CustomForm = Me
    End Sub

    ''' <summary>
    ''' Clearing the child's reference resets its formItemId to 0. DeleteOnNull on the child side
    ''' turns that into a delete at the next SubmitChanges.
    ''' </summary>
    Private Sub detach_Tb_CustomForm_Listitems(ByVal entity As Tb_CustomForm_Listitem)
        Me.SendPropertyChanging()
        entity.Tb_CustomForm = Nothing
    End Sub

#Region "Private Fields"
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
#End Region
End Class
#End Region

#Region "nsfn_SPLITResult"
''' <summary>
''' Has Column mappings but no Table attribute, so it only gives the shape of materialized result
''' rows: no change tracking, no events, and setters that just store the value.
''' </summary>
Public Class nsfn_SPLITResult

#Region "Private Fields"
    Private _Id As Integer
    Private _Value As String
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' The identity and AutoSync flags only take effect for table inserts; with no Table mapping,
    ''' the value is simply read from each result row.
    ''' </summary>
    <Column(Storage:="_Id", AutoSync:=AutoSync.Always, DbType:="Int NOT NULL IDENTITY", IsDbGenerated:=True)> _
    Public Property Id() As Integer
        Get
            Return Me._Id
        End Get
        Set(ByVal value As Integer)
            ' The comparison only skips a redundant write; nothing else depends on it.
            If ((Me._Id = value) _
                        = False) Then
                Me._Id = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A nullable NVarChar(100) column, so Value may be Nothing for a given row.
    ''' </summary>
    <Column(Storage:="_Value", DbType:="NVarChar(100)")> _
    Public Property Value() As String
        Get
            Return Me._Value
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._Value, value) = False) Then
                Me._Value = value
            End If
        End Set
    End Property
#End Region
End Class
#End Region

#Region "nsp_CalcularFretePedidoResult"
''' <summary>
''' Result-row shape in which every column is nullable, so any property may come back Nothing; it
''' has no Table mapping and no change notifications.
''' </summary>
Public Class nsp_CalcularFretePedidoResult

#Region "Private Fields"
    ''' <summary>
    ''' Nullable fields let a NULL column leave HasValue False instead of turning into 0.
    ''' </summary>
    Private _transportadora As System.Nullable(Of Integer)
    Private _valor_frete As System.Nullable(Of Decimal)
    Private _prazo_entrega As System.Nullable(Of Integer)
    Private _mensagem As String
    Private _logradouro As String
    Private _complemento As String
    Private _bairro As String
    Private _cidade As String
    Private _UF As String
    Private _valor_frete_real As System.Nullable(Of Decimal)
    Private _dadosTrans As String
    Private _transPrecoPrazo As String
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Properties"
    <Column(Storage:="_transportadora", DbType:="Int")> _
    Public Property transportadora() As System.Nullable(Of Integer)
        Get
            Return Me._transportadora
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' Nullable(Of Integer).Equals treats two empty values as equal and an empty value as
            ' different from 0, so setting 0 over Nothing does store 0.
            If (Me._transportadora.Equals(value) = False) Then
                Me._transportadora = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money maps to Decimal, so the four decimal places SQL Server stores are kept without
    ''' floating-point rounding.
    ''' </summary>
    <Column(Storage:="_valor_frete", DbType:="Money")> _
    Public Property valor_frete() As System.Nullable(Of Decimal)
        Get
            Return Me._valor_frete
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            If (Me._valor_frete.Equals(value) = False) Then
                Me._valor_frete = value
            End If
        End Set
    End Property

    <Column(Storage:="_prazo_entrega", DbType:="Int")> _
    Public Property prazo_entrega() As System.Nullable(Of Integer)
        Get
            Return Me._prazo_entrega
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._prazo_entrega.Equals(value) = False) Then
                Me._prazo_entrega = value
            End If
        End Set
    End Property

    <Column(Storage:="_mensagem", DbType:="NVarChar(200)")> _
    Public Property mensagem() As String
        Get
            Return Me._mensagem
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._mensagem, value) = False) Then
                Me._mensagem = value
            End If
        End Set
    End Property

    <Column(Storage:="_logradouro", DbType:="NVarChar(100)")> _
    Public Property logradouro() As String
        Get
            Return Me._logradouro
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._logradouro, value) = False) Then
                Me._logradouro = value
            End If
        End Set
    End Property

    <Column(Storage:="_complemento", DbType:="NVarChar(100)")> _
    Public Property complemento() As String
        Get
            Return Me._complemento
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._complemento, value) = False) Then
                Me._complemento = value
            End If
        End Set
    End Property

    <Column(Storage:="_bairro", DbType:="NVarChar(72)")> _
    Public Property bairro() As String
        Get
            Return Me._bairro
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._bairro, value) = False) Then
                Me._bairro = value
            End If
        End Set
    End Property

    <Column(Storage:="_cidade", DbType:="NVarChar(72)")> _
    Public Property cidade() As String
        Get
            Return Me._cidade
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._cidade, value) = False) Then
                Me._cidade = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(2) is fixed length, so a shorter value comes back padded with spaces to two characters.
    ''' </summary>
    <Column(Storage:="_UF", DbType:="Char(2)")> _
    Public Property UF() As String
        Get
            Return Me._UF
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._UF, value) = False) Then
                Me._UF = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' A second Money column, separate from valor_frete; this class does not relate the two values.
    ''' </summary>
    <Column(Storage:="_valor_frete_real", DbType:="Money")> _
    Public Property valor_frete_real() As System.Nullable(Of Decimal)
        Get
            Return Me._valor_frete_real
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            If (Me._valor_frete_real.Equals(value) = False) Then
                Me._valor_frete_real = value
            End If
        End Set
    End Property

    <Column(Storage:="_dadosTrans", DbType:="NVarChar(400)")> _
    Public Property dadosTrans() As String
        Get
            Return Me._dadosTrans
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._dadosTrans, value) = False) Then
                Me._dadosTrans = value
            End If
        End Set
    End Property

    <Column(Storage:="_transPrecoPrazo", DbType:="NVarChar(400)")> _
    Public Property transPrecoPrazo() As String
        Get
            Return Me._transPrecoPrazo
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._transPrecoPrazo, value) = False) Then
                Me._transPrecoPrazo = value
            End If
        End Set
    End Property
#End Region
End Class
#End Region

#Region "nsp_CalcularFretePedidoTxtResult"
''' <summary>
''' Matches nsp_CalcularFretePedidoResult column for column in names, types and nullability, but it
''' is a distinct type, so values must be copied property by property to pass between the two.
''' </summary>
Public Class nsp_CalcularFretePedidoTxtResult

#Region "Private Fields"
    Private _transportadora As System.Nullable(Of Integer)
    Private _valor_frete As System.Nullable(Of Decimal)
    Private _prazo_entrega As System.Nullable(Of Integer)
    Private _mensagem As String
    Private _logradouro As String
    Private _complemento As String
    Private _bairro As String
    Private _cidade As String
    Private _UF As String
    Private _valor_frete_real As System.Nullable(Of Decimal)
    Private _dadosTrans As String
    Private _transPrecoPrazo As String
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Properties"
    <Column(Storage:="_transportadora", DbType:="Int")> _
    Public Property transportadora() As System.Nullable(Of Integer)
        Get
            Return Me._transportadora
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            ' The same Nullable equality rule applies: Nothing and 0 are different values here.
            If (Me._transportadora.Equals(value) = False) Then
                Me._transportadora = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money again maps to Decimal, keeping four decimal places exactly.
    ''' </summary>
    <Column(Storage:="_valor_frete", DbType:="Money")> _
    Public Property valor_frete() As System.Nullable(Of Decimal)
        Get
            Return Me._valor_frete
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            If (Me._valor_frete.Equals(value) = False) Then
                Me._valor_frete = value
            End If
        End Set
    End Property

    <Column(Storage:="_prazo_entrega", DbType:="Int")> _
    Public Property prazo_entrega() As System.Nullable(Of Integer)
        Get
            Return Me._prazo_entrega
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._prazo_entrega.Equals(value) = False) Then
                Me._prazo_entrega = value
            End If
        End Set
    End Property

    <Column(Storage:="_mensagem", DbType:="NVarChar(200)")> _
    Public Property mensagem() As String
        Get
            Return Me._mensagem
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._mensagem, value) = False) Then
                Me._mensagem = value
            End If
        End Set
    End Property

    <Column(Storage:="_logradouro", DbType:="NVarChar(100)")> _
    Public Property logradouro() As String
        Get
            Return Me._logradouro
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._logradouro, value) = False) Then
                Me._logradouro = value
            End If
        End Set
    End Property

    <Column(Storage:="_complemento", DbType:="NVarChar(100)")> _
    Public Property complemento() As String
        Get
            Return Me._complemento
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._complemento, value) = False) Then
                Me._complemento = value
            End If
        End Set
    End Property

    <Column(Storage:="_bairro", DbType:="NVarChar(72)")> _
    Public Property bairro() As String
        Get
            Return Me._bairro
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._bairro, value) = False) Then
                Me._bairro = value
            End If
        End Set
    End Property

    <Column(Storage:="_cidade", DbType:="NVarChar(72)")> _
    Public Property cidade() As String
        Get
            Return Me._cidade
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._cidade, value) = False) Then
                Me._cidade = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Char(2) again, so values shorter than two characters come back space-padded.
    ''' </summary>
    <Column(Storage:="_UF", DbType:="Char(2)")> _
    Public Property UF() As String
        Get
            Return Me._UF
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._UF, value) = False) Then
                Me._UF = value
            End If
        End Set
    End Property

    <Column(Storage:="_valor_frete_real", DbType:="Money")> _
    Public Property valor_frete_real() As System.Nullable(Of Decimal)
        Get
            Return Me._valor_frete_real
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            If (Me._valor_frete_real.Equals(value) = False) Then
                Me._valor_frete_real = value
            End If
        End Set
    End Property

    <Column(Storage:="_dadosTrans", DbType:="NVarChar(400)")> _
    Public Property dadosTrans() As String
        Get
            Return Me._dadosTrans
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._dadosTrans, value) = False) Then
                Me._dadosTrans = value
            End If
        End Set
    End Property

    <Column(Storage:="_transPrecoPrazo", DbType:="NVarChar(400)")> _
    Public Property transPrecoPrazo() As String
        Get
            Return Me._transPrecoPrazo
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._transPrecoPrazo, value) = False) Then
                Me._transPrecoPrazo = value
            End If
        End Set
    End Property
#End Region
End Class
#End Region

#Region "nsp_CalcularFreteProdutoResult"
''' <summary>
''' Carries the same first nine columns as the two classes above, without valor_frete_real,
''' dadosTrans and transPrecoPrazo.
''' </summary>
Public Class nsp_CalcularFreteProdutoResult

#Region "Private Fields"
    Private _transportadora As System.Nullable(Of Integer)
    Private _valor_frete As System.Nullable(Of Decimal)
    Private _prazo_entrega As System.Nullable(Of Integer)
    Private _mensagem As String
    Private _logradouro As String
    Private _complemento As String
    Private _bairro As String
    Private _cidade As String
    Private _UF As String
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Properties"
    <Column(Storage:="_transportadora", DbType:="Int")> _
    Public Property transportadora() As System.Nullable(Of Integer)
        Get
            Return Me._transportadora
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._transportadora.Equals(value) = False) Then
                Me._transportadora = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Money mapped to nullable Decimal; a NULL value leaves HasValue False.
    ''' </summary>
    <Column(Storage:="_valor_frete", DbType:="Money")> _
    Public Property valor_frete() As System.Nullable(Of Decimal)
        Get
            Return Me._valor_frete
        End Get
        Set(ByVal value As System.Nullable(Of Decimal))
            If (Me._valor_frete.Equals(value) = False) Then
                Me._valor_frete = value
            End If
        End Set
    End Property

    <Column(Storage:="_prazo_entrega", DbType:="Int")> _
    Public Property prazo_entrega() As System.Nullable(Of Integer)
        Get
            Return Me._prazo_entrega
        End Get
        Set(ByVal value As System.Nullable(Of Integer))
            If (Me._prazo_entrega.Equals(value) = False) Then
                Me._prazo_entrega = value
            End If
        End Set
    End Property

    <Column(Storage:="_mensagem", DbType:="NVarChar(200)")> _
    Public Property mensagem() As String
        Get
            Return Me._mensagem
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._mensagem, value) = False) Then
                Me._mensagem = value
            End If
        End Set
    End Property

    <Column(Storage:="_logradouro", DbType:="NVarChar(100)")> _
    Public Property logradouro() As String
        Get
            Return Me._logradouro
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._logradouro, value) = False) Then
                Me._logradouro = value
            End If
        End Set
    End Property

    <Column(Storage:="_complemento", DbType:="NVarChar(100)")> _
    Public Property complemento() As String
        Get
            Return Me._complemento
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._complemento, value) = False) Then
                Me._complemento = value
            End If
        End Set
    End Property

    <Column(Storage:="_bairro", DbType:="NVarChar(72)")> _
    Public Property bairro() As String
        Get
            Return Me._bairro
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._bairro, value) = False) Then
                Me._bairro = value
            End If
        End Set
    End Property

    <Column(Storage:="_cidade", DbType:="NVarChar(72)")> _
    Public Property cidade() As String
        Get
            Return Me._cidade
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._cidade, value) = False) Then
                Me._cidade = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Fixed-length Char(2), padded with spaces like the matching columns above.
    ''' </summary>
    <Column(Storage:="_UF", DbType:="Char(2)")> _
    Public Property UF() As String
        Get
            Return Me._UF
        End Get
        Set(ByVal value As String)
            If (String.Equals(Me._UF, value) = False) Then
                Me._UF = value
            End If
        End Set
    End Property
#End Region
End Class
#End Region

#Region "nsp_GeraDepositoIdentificadoResult"
''' <summary>
''' One-column result shape whose single column is declared NOT NULL and mapped to a plain Integer.
''' </summary>
Public Class nsp_GeraDepositoIdentificadoResult

#Region "Private Fields"
    Private _DepositoIdentificado As Integer
#End Region

#Region "Constructor"
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' The property is not Nullable, so a NULL in this column cannot be materialized into it, and
    ''' an instance that was never filled reads 0.
    ''' </summary>
    <Column(Storage:="_DepositoIdentificado", DbType:="Int NOT NULL")> _
    Public Property DepositoIdentificado() As Integer
        Get
            Return Me._DepositoIdentificado
        End Get
        Set(ByVal value As Integer)
            If ((Me._DepositoIdentificado = value) _
                        = False) Then
                Me._DepositoIdentificado = value
            End If
        End Set
    End Property
#End Region
End Class
#End Region
