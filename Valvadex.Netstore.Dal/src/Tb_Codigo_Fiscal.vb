' Maps one row of dbo.Tb_Codigo_Fiscal for LINQ to SQL. Each row holds a two-character code, a
' code of up to six characters, an integer and a decimal rate. Every setter compares the new value
' with the stored one and, only on a difference, raises PropertyChanging, stores it and raises
' PropertyChanged with the property name. A DataContext uses that pair to track edits. The entity
' has no associations, so every key and column setter accepts values freely.
Option Strict On
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Table(Name:="dbo.Tb_Codigo_Fiscal")> _
Public Class Tb_Codigo_Fiscal
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' Shared by all instances and all setters; the empty name means PropertyChanging never says
    ''' which property is changing.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
	
	Private _codigoFiscalID As Integer
	
	Private _codigoFiscalUF As String
	
	Private _codigoFiscal As String
	
	Private _codigoFiscalContribuinte As Integer
	
	Private _codigoFiscalPercentual As Decimal
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	Public Sub New()
		MyBase.New
	End Sub
	
	''' <summary>
	''' Identity key: the database generates it on insert and AutoSync.OnInsert copies it back, so a
	''' value assigned beforehand is not stored.
	''' </summary>
	<Column(Storage:="_codigoFiscalID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property codigoFiscalID() As Integer
		Get
			Return Me._codigoFiscalID
		End Get
		Set
            If ((Me._codigoFiscalID = value)  _
                        = false) Then
				Me.SendPropertyChanging()
                Me._codigoFiscalID = value
				Me.SendPropertyChanged("codigoFiscalID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Char(2) is fixed width, so SQL Server pads shorter values with spaces: "S" is saved as "S "
	''' and reads back as "S ". A value longer than two characters does not fit the column.
	''' </summary>
	<Column(Storage:="_codigoFiscalUF", DbType:="Char(2) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property codigoFiscalUF() As String
		Get
			Return Me._codigoFiscalUF
		End Get
		Set
            ' The shared String.Equals accepts Nothing on either side and compares ordinally, so a
            ' change of letter case counts as a change.
            If (String.Equals(Me._codigoFiscalUF, value) = false) Then
				Me.SendPropertyChanging()
                Me._codigoFiscalUF = value
				Me.SendPropertyChanged("codigoFiscalUF")
			End If
		End Set
	End Property
	
	''' <summary>
	''' VarChar(6) keeps values as given, without padding, up to six characters.
	''' </summary>
	<Column(Storage:="_codigoFiscal", DbType:="VarChar(6) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property codigoFiscal() As String
		Get
			Return Me._codigoFiscal
		End Get
		Set
            If (String.Equals(Me._codigoFiscal, value) = false) Then
				Me.SendPropertyChanging()
                Me._codigoFiscal = value
				Me.SendPropertyChanged("codigoFiscal")
			End If
		End Set
	End Property
	
	<Column(Storage:="_codigoFiscalContribuinte", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property codigoFiscalContribuinte() As Integer
		Get
			Return Me._codigoFiscalContribuinte
		End Get
		Set
			If ((Me._codigoFiscalContribuinte = value)  _
						= false) Then
				Me.SendPropertyChanging()
				Me._codigoFiscalContribuinte = value
				Me.SendPropertyChanged("codigoFiscalContribuinte")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Stored as SQL Server Money, which holds four decimal places, while Decimal can carry more.
	''' </summary>
	<Column(Storage:="_codigoFiscalPercentual", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property codigoFiscalPercentual() As Decimal
		Get
			Return Me._codigoFiscalPercentual
		End Get
		Set
            If ((Me._codigoFiscalPercentual = value)  _
                        = false) Then
				Me.SendPropertyChanging()
                Me._codigoFiscalPercentual = value
				Me.SendPropertyChanged("codigoFiscalPercentual")
			End If
		End Set
	End Property
	
	<Column(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property voa_version() As Integer
		Get
			Return Me._voa_version
		End Get
		Set
            If ((Me._voa_version = value)  _
                        = false) Then
				Me.SendPropertyChanging()
                Me._voa_version = value
				Me.SendPropertyChanged("voa_version")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Rowversion marked IsVersion: LINQ to SQL checks it on update and delete for concurrent
	''' changes, and AutoSync.Always refreshes it after inserts and updates.
	''' </summary>
	<Column(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
            If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging()
                Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	Protected Overridable Sub SendPropertyChanging()
		If (Not (Me.PropertyChangingEvent) Is Nothing) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As String)
		' Each raise builds new args carrying the property name, unlike PropertyChanging, which
		' reuses the shared empty one.
		If (Not (Me.PropertyChangedEvent) Is Nothing) Then
			RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
