' Maps one row of dbo.Tb_Fretes_Precos_Prazos for LINQ to SQL. Each mapped property wraps a
' private field. Its setter compares the new value with the old one and, only on a real change,
' raises PropertyChanging, stores the value, then raises PropertyChanged. The DataContext depends
' on that Changing-before-store order to capture original values, so a setter that skipped it
' would leave the edit unseen by SubmitChanges. The row belongs to one Tb_Frete_Transportadora
' through transID, and the association property and the transID setter together keep the key, the
' reference and the parent's collection in step.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping

<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Fretes_Precos_Prazos")> _
Public Class Tb_Fretes_Precos_Prazo
	Implements System.ComponentModel.INotifyPropertyChanging, System.ComponentModel.INotifyPropertyChanged
	
	''' <summary>
	''' One shared instance with an empty property name is reused for every PropertyChanging event,
	''' so listeners learn only that some property is about to change, not which one.
	''' </summary>
	Private Shared emptyChangingEventArgs As System.ComponentModel.PropertyChangingEventArgs = New System.ComponentModel.PropertyChangingEventArgs(String.Empty)
	
	Private _freteID As Integer
	
	Private _transID As Integer
	
	Private _freteCepIni As String
	
	Private _freteCepFim As String
	
	Private _freteUF As String
	
	Private _freteRegiao As Boolean
	
	Private _fretePesoInicial As Integer
	
	Private _fretePesoFinal As Integer
	
	Private _fretePrecoNormal As Decimal
	
	Private _fretePrecoAdicional As Decimal
	
	Private _fretePrazoEntrega As Integer
	
	Private _freteAdValorem As Decimal
	
	Private _freteCAT As Decimal
	
	Private _freteGRIS As Decimal
	
	Private _fretePedagioValor As Decimal
	
	Private _fretePedagioFator As Decimal
	
	Private _voa_version As Integer
	
	Private _verCol As System.Data.Linq.Binary
	
	''' <summary>
	''' Holds the parent transportadora, either loaded from the database or assigned through
	''' Tb_Frete_Transportadora. Its HasLoadedOrAssignedValue flag decides whether transID may still
	''' be written directly.
	''' </summary>
	Private _Tb_Frete_Transportadora As EntityRef(Of Tb_Frete_Transportadora)
	
	Public Sub New()
		MyBase.New
		' EntityRef is a structure, so this stores its default value: no entity and
		' HasLoadedOrAssignedValue False. That leaves transID writable until the parent is loaded
		' or assigned.
		Me._Tb_Frete_Transportadora = CType(Nothing, EntityRef(Of Tb_Frete_Transportadora))
	End Sub
	
	''' <summary>
	''' IDENTITY key produced by the database. With AutoSync.OnInsert, the generated value is copied
	''' back into _freteID after an insert is submitted, so a new row reads 0 here until then.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteID", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property freteID() As Integer
		Get
			Return Me._freteID
		End Get
		Set
			' Comparing first means assigning the current value raises no events and the row is
			' not marked changed. For example, setting freteID to 5 when it already holds 5 does
			' nothing.
			If ((Me._freteID = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._freteID = value
				Me.SendPropertyChanged("freteID")
			End If
		End Set
	End Property
	
	''' <summary>
	''' UpdateCheck.Never, used on every column here, keeps this column out of the WHERE clause of
	''' generated updates, so conflict detection for the row relies on verCol.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_transID", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property transID() As Integer
		Get
			Return Me._transID
		End Get
		Set
			If ((Me._transID = value)  _
						= false) Then
				' Once the parent has been loaded or assigned, the key may only change through
				' Tb_Frete_Transportadora, and writing transID here throws instead. Assigning the
				' value it already holds fails the comparison above and never reaches this check.
				If Me._Tb_Frete_Transportadora.HasLoadedOrAssignedValue Then
					Throw New System.Data.Linq.ForeignKeyReferenceAlreadyHasValueException()
				End If
				Me.SendPropertyChanging
				Me._transID = value
				Me.SendPropertyChanged("transID")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteCepIni", DbType:="VarChar(8) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property freteCepIni() As String
		Get
			Return Me._freteCepIni
		End Get
		Set
			' The shared String.Equals is ordinal and case-sensitive: Nothing equals Nothing, and
			' a change of letter case alone counts as a change. The mapping limits the column to 8
			' characters, but nothing here checks length.
			If (String.Equals(Me._freteCepIni, value) = false) Then
				Me.SendPropertyChanging
				Me._freteCepIni = value
				Me.SendPropertyChanged("freteCepIni")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteCepFim", DbType:="VarChar(8) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property freteCepFim() As String
		Get
			Return Me._freteCepFim
		End Get
		Set
			If (String.Equals(Me._freteCepFim, value) = false) Then
				Me.SendPropertyChanging
				Me._freteCepFim = value
				Me.SendPropertyChanged("freteCepFim")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteUF", DbType:="Char(2) NOT NULL", CanBeNull:=false, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property freteUF() As String
		Get
			Return Me._freteUF
		End Get
		Set
			' Because the comparison is case-sensitive, replacing "sp" with "SP" raises both
			' events and marks the row changed.
			If (String.Equals(Me._freteUF, value) = false) Then
				Me.SendPropertyChanging
				Me._freteUF = value
				Me.SendPropertyChanged("freteUF")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteRegiao", DbType:="Bit NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property freteRegiao() As Boolean
		Get
			Return Me._freteRegiao
		End Get
		Set
			If ((Me._freteRegiao = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._freteRegiao = value
				Me.SendPropertyChanged("freteRegiao")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fretePesoInicial", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fretePesoInicial() As Integer
		Get
			Return Me._fretePesoInicial
		End Get
		Set
			If ((Me._fretePesoInicial = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._fretePesoInicial = value
				Me.SendPropertyChanged("fretePesoInicial")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Nothing here keeps fretePesoInicial at or below fretePesoFinal; each setter stores its value
	''' independently of the other.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fretePesoFinal", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fretePesoFinal() As Integer
		Get
			Return Me._fretePesoFinal
		End Get
		Set
			If ((Me._fretePesoFinal = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._fretePesoFinal = value
				Me.SendPropertyChanged("fretePesoFinal")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fretePrecoNormal", DbType:="Money NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fretePrecoNormal() As Decimal
		Get
			Return Me._fretePrecoNormal
		End Get
		Set
			' Money columns map to Decimal, and Decimal equality ignores trailing zeros, so
			' setting 10.50 over a stored 10.5 raises no events.
			If ((Me._fretePrecoNormal = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._fretePrecoNormal = value
				Me.SendPropertyChanged("fretePrecoNormal")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fretePrecoAdicional", DbType:="Money NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fretePrecoAdicional() As Decimal
		Get
			Return Me._fretePrecoAdicional
		End Get
		Set
			If ((Me._fretePrecoAdicional = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._fretePrecoAdicional = value
				Me.SendPropertyChanged("fretePrecoAdicional")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fretePrazoEntrega", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fretePrazoEntrega() As Integer
		Get
			Return Me._fretePrazoEntrega
		End Get
		Set
			If ((Me._fretePrazoEntrega = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._fretePrazoEntrega = value
				Me.SendPropertyChanged("fretePrazoEntrega")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteAdValorem", DbType:="Money NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property freteAdValorem() As Decimal
		Get
			Return Me._freteAdValorem
		End Get
		Set
			If ((Me._freteAdValorem = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._freteAdValorem = value
				Me.SendPropertyChanged("freteAdValorem")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteCAT", DbType:="Money NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property freteCAT() As Decimal
		Get
			Return Me._freteCAT
		End Get
		Set
			If ((Me._freteCAT = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._freteCAT = value
				Me.SendPropertyChanged("freteCAT")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_freteGRIS", DbType:="Money NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property freteGRIS() As Decimal
		Get
			Return Me._freteGRIS
		End Get
		Set
			If ((Me._freteGRIS = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._freteGRIS = value
				Me.SendPropertyChanged("freteGRIS")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fretePedagioValor", DbType:="Money NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fretePedagioValor() As Decimal
		Get
			Return Me._fretePedagioValor
		End Get
		Set
			If ((Me._fretePedagioValor = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._fretePedagioValor = value
				Me.SendPropertyChanged("fretePedagioValor")
			End If
		End Set
	End Property
	
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_fretePedagioFator", DbType:="Money NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property fretePedagioFator() As Decimal
		Get
			Return Me._fretePedagioFator
		End Get
		Set
			If ((Me._fretePedagioFator = value)  _
						= false) Then
				Me.SendPropertyChanging
				Me._fretePedagioFator = value
				Me.SendPropertyChanged("fretePedagioFator")
			End If
		End Set
	End Property
	
	''' <summary>
	''' Plain integer column without IsVersion, so unlike verCol it is neither generated nor checked
	''' for conflicts; whatever the caller sets is written.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_voa_version", DbType:="Int NOT NULL", UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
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
	''' Rowversion generated by the database. IsVersion puts it in the WHERE clause of updates and
	''' deletes, so a row changed elsewhere since it was read makes SubmitChanges report a conflict.
	''' AutoSync.Always reads the new value back after each insert and update.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=Global.System.Data.Linq.Mapping.AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=Global.System.Data.Linq.Mapping.UpdateCheck.Never)>  _
	Public Property verCol() As System.Data.Linq.Binary
		Get
			Return Me._verCol
		End Get
		Set
			' Binary overrides Equals to compare contents, so a new Binary holding the same bytes
			' raises no events.
			If (Object.Equals(Me._verCol, value) = false) Then
				Me.SendPropertyChanging
				Me._verCol = value
				Me.SendPropertyChanged("verCol")
			End If
		End Set
	End Property
	
	''' <summary>
	''' DeleteOnNull means that setting this to Nothing on a tracked row schedules the row for
	''' deletion at SubmitChanges rather than an update; DeleteRule records CASCADE as the rule for
	''' deleting the parent.
	''' </summary>
	<Global.System.Data.Linq.Mapping.AssociationAttribute(Name:="Tb_Frete_Transportadora_Tb_Fretes_Precos_Prazo", Storage:="_Tb_Frete_Transportadora", ThisKey:="transID", OtherKey:="transID", IsForeignKey:=true, DeleteOnNull:=true, DeleteRule:="CASCADE")>  _
	Public Property Tb_Frete_Transportadora() As Tb_Frete_Transportadora
		Get
			Return Me._Tb_Frete_Transportadora.Entity
		End Get
		Set
			Dim previousValue As Tb_Frete_Transportadora = Me._Tb_Frete_Transportadora.Entity
			' Also runs when the reference was never loaded or assigned, so even a first
			' assignment of Nothing marks the reference as assigned and from then on blocks direct
			' writes to transID.
			If ((Object.Equals(previousValue, value) = false)  _
						OrElse (Me._Tb_Frete_Transportadora.HasLoadedOrAssignedValue = false)) Then
				Me.SendPropertyChanging
				If ((previousValue Is Nothing)  _
							= false) Then
					' Clearing the reference before Remove means any assignment of Nothing made
					' back into this setter during removal finds equal values and an assigned
					' reference, and returns without work.
					Me._Tb_Frete_Transportadora.Entity = Nothing
					previousValue.Tb_Fretes_Precos_Prazos.Remove(Me)
				End If
				Me._Tb_Frete_Transportadora.Entity = value
				If ((value Is Nothing)  _
							= false) Then
					value.Tb_Fretes_Precos_Prazos.Add(Me)
					' _transID is written directly because the transID setter would now throw on
					' the assigned reference. For example, moving a row from transportadora 3 to 7
					' removes it from 3's collection, adds it to 7's and sets _transID to 7. It
					' raises one Changing and one Changed named Tb_Frete_Transportadora, with no
					' transID notification.
					Me._transID = value.transID
				Else
					' Without a parent, the key falls back to 0, the Integer default.
					Me._transID = CType(Nothing,Integer)
				End If
				Me.SendPropertyChanged("Tb_Frete_Transportadora")
			End If
		End Set
	End Property
	
	Public Event PropertyChanging As System.ComponentModel.PropertyChangingEventHandler Implements System.ComponentModel.INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Called by each setter before its field is written, so the tracker sees the old value.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		If ((Me.PropertyChangingEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
		End If
	End Sub
	
	''' <summary>
	''' Arguments are allocated only when a handler is attached, one per event, and each carries the
	''' changed property's name.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		If ((Me.PropertyChangedEvent Is Nothing)  _
					= false) Then
			RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
		End If
	End Sub
End Class
