' Maps one row of dbo.Tb_Parceiros_Xml_Config for LINQ to SQL. The row holds a partner key, the
' integer column xmlConfigEveryDayCreate, and four text columns: file name, first line, root node
' and content template. Each setter compares against the stored value first. Only when it differs
' does it raise PropertyChanging, write the field and raise PropertyChanged with the property's
' name, giving a DataContext what it needs to track changes. The Tb_Parceiro association owns the
' parceiroID key: assigning a partner updates both partners' Tb_Parceiros_Xml_Configs collections
' and the key together.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.Linq.Expressions
Imports System.ComponentModel
Imports System

<Table(Name:="dbo.Tb_Parceiros_Xml_Config")>  _
Public Class Tb_Parceiros_Xml_Config
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	''' <summary>
	''' Reused for every PropertyChanging event raised by any instance of this class.
	''' </summary>
	Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _xmlConfigID As Integer
	
	Private _parceiroID As Integer
	
	Private _xmlConfigEveryDayCreate As Integer
	
	Private _XmlConfigFileName As String
	
	Private _XmlConfigFirstLine As String
	
	Private _XmlConfigRootNode As String
	
	Private _XmlConfigContentTemplate As String
	
	Private _voa_version As Integer
	
	Private _verCol As Binary
	
	''' <summary>
	''' EntityRef defers loading the partner until Entity is read; its HasLoadedOrAssignedValue
	''' decides whether parceiroID may still be set directly.
	''' </summary>
	Private _Tb_Parceiro As EntityRef(Of Tb_Parceiro)
	
	Public Sub New()
		MyBase.New
		Me._Tb_Parceiro = New EntityRef(Of Tb_Parceiro)
	End Sub
	
	''' <summary>
	''' Filled in by the database on insert and copied back into the object by AutoSync.OnInsert.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_xmlConfigID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property xmlConfigID() As Integer
		Get
			Return Me._xmlConfigID
		End Get
		Set
			If ((Me._xmlConfigID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._xmlConfigID = value
				Me.SendPropertyChanged("xmlConfigID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_parceiroID", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property parceiroID() As Integer
		Get
			Return Me._parceiroID
		End Get
		Set
			If ((Me._parceiroID = value)  _
						= false) Then
				' A direct key change would contradict the loaded or assigned partner, so it
				' throws; change Tb_Parceiro instead, which writes _parceiroID itself.
				If Me._Tb_Parceiro.HasLoadedOrAssignedValue Then
					Throw New ForeignKeyReferenceAlreadyHasValueException
				End If
				Me.SendPropertyChanging
				Me._parceiroID = value
				Me.SendPropertyChanged("parceiroID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Plain integer column with no rules in the setter; any value, including 0 or a negative one,
	''' is stored as given.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_xmlConfigEveryDayCreate", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property xmlConfigEveryDayCreate() As Integer
		Get
			Return Me._xmlConfigEveryDayCreate
		End Get
		Set
			If ((Me._xmlConfigEveryDayCreate = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._xmlConfigEveryDayCreate = value
				Me.SendPropertyChanged("xmlConfigEveryDayCreate")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Each string column limits its length only through DbType, here 50 characters, and the setter
	''' does not check length. String.Equals with Nothing on either side does not throw.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XmlConfigFileName", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property XmlConfigFileName() As String
		Get
			Return Me._XmlConfigFileName
		End Get
		Set
			If (String.Equals(Me._XmlConfigFileName, value) = false) Then
				Me.SendPropertyChanging
				Me._XmlConfigFileName = value
				Me.SendPropertyChanged("XmlConfigFileName")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XmlConfigFirstLine", DbType:="VarChar(100) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property XmlConfigFirstLine() As String
		Get
			Return Me._XmlConfigFirstLine
		End Get
		Set
			If (String.Equals(Me._XmlConfigFirstLine, value) = false) Then
				Me.SendPropertyChanging
				Me._XmlConfigFirstLine = value
				Me.SendPropertyChanged("XmlConfigFirstLine")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XmlConfigRootNode", DbType:="VarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property XmlConfigRootNode() As String
		Get
			Return Me._XmlConfigRootNode
		End Get
		Set
			If (String.Equals(Me._XmlConfigRootNode, value) = false) Then
				Me.SendPropertyChanging
				Me._XmlConfigRootNode = value
				Me.SendPropertyChanged("XmlConfigRootNode")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Up to 4000 characters in the database. CanBeNull:=false marks the column as required to LINQ
	''' to SQL, while the setter itself accepts Nothing.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_XmlConfigContentTemplate", DbType:="VarChar(4000) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property XmlConfigContentTemplate() As String
		Get
			Return Me._XmlConfigContentTemplate
		End Get
		Set
			If (String.Equals(Me._XmlConfigContentTemplate, value) = false) Then
				Me.SendPropertyChanging
				Me._XmlConfigContentTemplate = value
				Me.SendPropertyChanged("XmlConfigContentTemplate")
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
	
	''' <summary>
	''' Rowversion token that LINQ to SQL compares on updates and deletes and reloads after every
	''' write.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As Binary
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
	
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Parceiro_Tb_Parceiros_Xml_Config", Storage:="_Tb_Parceiro", ThisKey:="parceiroID", OtherKey:="parceiroID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Parceiro() As Tb_Parceiro
		Get
			Return Me._Tb_Parceiro.Entity
		End Get
		Set
			Dim previousValue As Tb_Parceiro = Me._Tb_Parceiro.Entity
			' Skips only when the same partner is already loaded or assigned; otherwise it
			' detaches from the old partner before attaching to the new one.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Parceiro.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If (Not (previousValue) Is Nothing) Then
					' The reference is emptied before Remove, so the row no longer points at the
					' old partner while that collection changes.
					Me._Tb_Parceiro.Entity = Nothing
					previousValue.Tb_Parceiros_Xml_Configs.Remove(Me)
				End If
				Me._Tb_Parceiro.Entity = value
				If (Not (value) Is Nothing) Then
					value.Tb_Parceiros_Xml_Configs.Add(Me)
					' The key is copied from the partner without going through the parceiroID
					' setter, which would throw now that the reference is assigned.
					Me._parceiroID = value.parceiroID
				Else
					Me._parceiroID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Parceiro")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If ((Not (Me.PropertyChangingEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' A new PropertyChangedEventArgs is built per call, carrying the property name each setter
	''' passes in.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		If ((Not (Me.PropertyChangedEvent) Is Nothing)  _
					= true) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
