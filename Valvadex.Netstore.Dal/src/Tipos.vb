' Maps two SQL Server tables, dbo.Tb_Cupons and dbo.Tb_Datas_Comemorativas, to LINQ to SQL entity
' classes whose column attributes tell a DataContext how to read, insert and update rows. Each
' class keeps one private field per column, and the attribute's Storage setting lets LINQ to SQL
' fill those fields directly when loading rows, so loading raises no events. Code that changes a
' value goes through a property setter. The setter compares the new value with the field, raises
' PropertyChanging, stores the value, then raises PropertyChanged with the property name. The
' DataContext change tracker relies on the PropertyChanging notice, which comes before the write,
' to copy the entity's original values. All columns use UpdateCheck.Never, so concurrency checks
' on update rest only on the rowversion column verCol.
Imports System.Data.Linq
Imports System.Data.Linq.Mapping
Imports System.ComponentModel

''' <summary>
''' Each instance is one row of dbo.Tb_Cupons. A DataContext tracks instances it loads or is given
''' for insert, and turns the setter notifications into UPDATE statements listing only the columns
''' whose values changed.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Cupons")>  _
Public Class Tb_Cupon
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
    ''' <summary>
    ''' Filled by the database identity on insert, not by the caller, so it stays 0 on a new object
    ''' until SubmitChanges inserts the row.
    ''' </summary>
    Private _cupomID As Long
    
    Private _cupomCodigo As String
    
    Private _cupomTipo As Integer
    
    Private _cupomAcessos As Integer
    
    Private _parceiroID As Integer
    
    Private _cupomDescricao As String
    
    Private _cupomEmail As String
    
    Private _cupomTipoValor As Integer
    
    Private _cupomValor As Decimal
    
    Private _cupomDescGrupo1 As Decimal
    
    Private _cupomDescGrupo2 As Decimal
    
    Private _cupomDescGrupo3 As Decimal
    
    Private _cupomDescGrupo4 As Decimal
    
    Private _cupomDescGrupo5 As Decimal
    
    Private _cupomDescGrupo6 As Decimal
    
    Private _cupomDescGrupo7 As Decimal
    
    Private _cupomDescGrupo8 As Decimal
    
    Private _cupomDescGrupo9 As Decimal
    
    Private _cupomDescGrupo10 As Decimal
    
    Private _cupomMinCompra As Decimal
    
    Private _cupomFreteGratis As Boolean
    
    Private _cupomFreteGratisCepIni As String
    
    Private _cupomFreteGratisCepFim As String
    
    Private _cupomFreteGratisBonus As Decimal
    
    ''' <summary>
    ''' Date fields start at Date.MinValue on a new object. That lies before the earliest
    ''' smalldatetime value (1900-01-01), so each of the three date properties must be set before an
    ''' insert, or the database rejects the row.
    ''' </summary>
    Private _cupomDataEmissao As Date
    
    Private _cupomDataValidadeIni As Date
    
    Private _cupomDataValidadeFim As Date
    
    Private _cupomUtilizado As Boolean
    
    Private _voa_version As Integer
    
    ''' <summary>
    ''' Holds the rowversion read from the database. LINQ to SQL sends it back in the WHERE clause
    ''' of updates and deletes, and refreshes it after each insert or update.
    ''' </summary>
    Private _verCol As Binary
    
    ''' <summary>
    ''' One shared instance serves every PropertyChanging notice from this class. Because its
    ''' property name is empty, a listener learns only that the object is about to change, not which
    ''' property; the change tracker needs no more than that to take its snapshot.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    ''' <summary>
    ''' Only calls the base constructor. Every field keeps its type default (0, False, Nothing,
    ''' Date.MinValue) until set or loaded.
    ''' </summary>
    Public Sub New()
		MyBase.New
    End Sub
    
	''' <summary>
	''' Primary key mapped to BigInt IDENTITY. IsDbGenerated keeps this column out of the INSERT,
	''' and AutoSync.OnInsert copies the generated value back into _cupomID after SubmitChanges.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomID", AutoSync:=AutoSync.OnInsert, DbType:="BigInt NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomID() As Long
        Get
            Return Me._cupomID
        End Get
        Set
            ' A value equal to the stored one returns without raising either event, so repeated
            ' assignments of the same number do not mark the row as changed.
            If ((Me._cupomID = value)  _
                        = false) Then
                ' The changing notice must come before the field is written. The tracker copies
                ' original values at this point; if the write came first, the copy would already
                ' hold the new value and the change could be missed on SubmitChanges.
                Me.SendPropertyChanging
                Me._cupomID = value
                Me.SendPropertyChanged("cupomID")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Required column of at most 30 non-Unicode characters. CanBeNull false tells LINQ to SQL not
	''' to accept Nothing for it. String.Equals compares ordinally and case-sensitively, so changing
	''' "abc" to "ABC" counts as a change, while Nothing to Nothing does not.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomCodigo", DbType:="VarChar(30) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomCodigo() As String
        Get
            Return Me._cupomCodigo
        End Get
        Set
            If (String.Equals(Me._cupomCodigo, value) = false) Then
                Me.SendPropertyChanging
                Me._cupomCodigo = value
                Me.SendPropertyChanged("cupomCodigo")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomTipo", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomTipo() As Integer
        Get
            Return Me._cupomTipo
        End Get
        Set
            If ((Me._cupomTipo = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomTipo = value
                Me.SendPropertyChanged("cupomTipo")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomAcessos", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomAcessos() As Integer
        Get
            Return Me._cupomAcessos
        End Get
        Set
            If ((Me._cupomAcessos = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomAcessos = value
                Me.SendPropertyChanged("cupomAcessos")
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
                Me.SendPropertyChanging
                Me._parceiroID = value
                Me.SendPropertyChanged("parceiroID")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Nullable NVarChar(1000). Nothing and "" are different to String.Equals, so switching between
	''' them raises both events and stores NULL or an empty string accordingly.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDescricao", DbType:="NVarChar(1000)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDescricao() As String
        Get
            Return Me._cupomDescricao
        End Get
        Set
            If (String.Equals(Me._cupomDescricao, value) = false) Then
                Me.SendPropertyChanging
                Me._cupomDescricao = value
                Me.SendPropertyChanged("cupomDescricao")
            End If
        End Set
    End Property
    
	''' <summary>
	''' VarChar(100) is non-Unicode, so characters outside the database code page may not survive a
	''' round trip, and the column is nullable.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomEmail", DbType:="VarChar(100)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomEmail() As String
        Get
            Return Me._cupomEmail
        End Get
        Set
            If (String.Equals(Me._cupomEmail, value) = false) Then
                Me.SendPropertyChanging
                Me._cupomEmail = value
                Me.SendPropertyChanged("cupomEmail")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomTipoValor", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomTipoValor() As Integer
        Get
            Return Me._cupomTipoValor
        End Get
        Set
            If ((Me._cupomTipoValor = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomTipoValor = value
                Me.SendPropertyChanged("cupomTipoValor")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Decimal equality ignores trailing zeros: if the field holds 10 and 10.00D is assigned, the
	''' comparison is True and nothing is raised or sent to the database.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomValor", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomValor() As Decimal
        Get
            Return Me._cupomValor
        End Get
        Set
            If ((Me._cupomValor = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomValor = value
                Me.SendPropertyChanged("cupomValor")
            End If
        End Set
    End Property
    
	''' <summary>
	''' cupomDescGrupo1 through cupomDescGrupo10 share one pattern. Each is a separate required
	''' money column with its own field, and no code here links them to one another or to
	''' cupomValor.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDescGrupo1", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDescGrupo1() As Decimal
        Get
            Return Me._cupomDescGrupo1
        End Get
        Set
            If ((Me._cupomDescGrupo1 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDescGrupo1 = value
                Me.SendPropertyChanged("cupomDescGrupo1")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDescGrupo2", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDescGrupo2() As Decimal
        Get
            Return Me._cupomDescGrupo2
        End Get
        Set
            If ((Me._cupomDescGrupo2 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDescGrupo2 = value
                Me.SendPropertyChanged("cupomDescGrupo2")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDescGrupo3", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDescGrupo3() As Decimal
        Get
            Return Me._cupomDescGrupo3
        End Get
        Set
            If ((Me._cupomDescGrupo3 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDescGrupo3 = value
                Me.SendPropertyChanged("cupomDescGrupo3")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDescGrupo4", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDescGrupo4() As Decimal
        Get
            Return Me._cupomDescGrupo4
        End Get
        Set
            If ((Me._cupomDescGrupo4 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDescGrupo4 = value
                Me.SendPropertyChanged("cupomDescGrupo4")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDescGrupo5", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDescGrupo5() As Decimal
        Get
            Return Me._cupomDescGrupo5
        End Get
        Set
            If ((Me._cupomDescGrupo5 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDescGrupo5 = value
                Me.SendPropertyChanged("cupomDescGrupo5")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDescGrupo6", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDescGrupo6() As Decimal
        Get
            Return Me._cupomDescGrupo6
        End Get
        Set
            If ((Me._cupomDescGrupo6 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDescGrupo6 = value
                Me.SendPropertyChanged("cupomDescGrupo6")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDescGrupo7", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDescGrupo7() As Decimal
        Get
            Return Me._cupomDescGrupo7
        End Get
        Set
            If ((Me._cupomDescGrupo7 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDescGrupo7 = value
                Me.SendPropertyChanged("cupomDescGrupo7")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDescGrupo8", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDescGrupo8() As Decimal
        Get
            Return Me._cupomDescGrupo8
        End Get
        Set
            If ((Me._cupomDescGrupo8 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDescGrupo8 = value
                Me.SendPropertyChanged("cupomDescGrupo8")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDescGrupo9", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDescGrupo9() As Decimal
        Get
            Return Me._cupomDescGrupo9
        End Get
        Set
            If ((Me._cupomDescGrupo9 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDescGrupo9 = value
                Me.SendPropertyChanged("cupomDescGrupo9")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDescGrupo10", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDescGrupo10() As Decimal
        Get
            Return Me._cupomDescGrupo10
        End Get
        Set
            If ((Me._cupomDescGrupo10 = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDescGrupo10 = value
                Me.SendPropertyChanged("cupomDescGrupo10")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Required money column. The setter stores any Decimal as given, including zero or negative
	''' values.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomMinCompra", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomMinCompra() As Decimal
        Get
            Return Me._cupomMinCompra
        End Get
        Set
            If ((Me._cupomMinCompra = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomMinCompra = value
                Me.SendPropertyChanged("cupomMinCompra")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Bit NOT NULL; False on a new object until assigned. This flag, the two CEP strings and
	''' cupomFreteGratisBonus are independent columns, and nothing here keeps them consistent with
	''' one another.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomFreteGratis", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomFreteGratis() As Boolean
        Get
            Return Me._cupomFreteGratis
        End Get
        Set
            If ((Me._cupomFreteGratis = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomFreteGratis = value
                Me.SendPropertyChanged("cupomFreteGratis")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Nullable VarChar(8), stored as text. Any range comparison against cupomFreteGratisCepFim is
	''' ordinal on strings, so both ends need the same length and format to compare as numbers
	''' would.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomFreteGratisCepIni", DbType:="VarChar(8)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomFreteGratisCepIni() As String
        Get
            Return Me._cupomFreteGratisCepIni
        End Get
        Set
            If (String.Equals(Me._cupomFreteGratisCepIni, value) = false) Then
                Me.SendPropertyChanging
                Me._cupomFreteGratisCepIni = value
                Me.SendPropertyChanged("cupomFreteGratisCepIni")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Nullable end value of the same eight-character text pair, compared with the same ordinal
	''' String.Equals rule as cupomFreteGratisCepIni.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomFreteGratisCepFim", DbType:="VarChar(8)", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomFreteGratisCepFim() As String
        Get
            Return Me._cupomFreteGratisCepFim
        End Get
        Set
            If (String.Equals(Me._cupomFreteGratisCepFim, value) = false) Then
                Me.SendPropertyChanging
                Me._cupomFreteGratisCepFim = value
                Me.SendPropertyChanged("cupomFreteGratisCepFim")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Required money column; like the other Decimal properties it counts as unchanged when the new
	''' value differs only in trailing zeros.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomFreteGratisBonus", DbType:="Money NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomFreteGratisBonus() As Decimal
        Get
            Return Me._cupomFreteGratisBonus
        End Get
        Set
            If ((Me._cupomFreteGratisBonus = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomFreteGratisBonus = value
                Me.SendPropertyChanged("cupomFreteGratisBonus")
            End If
        End Set
    End Property
    
	''' <summary>
	''' smalldatetime keeps whole minutes, so a time such as 10:15:40 is read back as 10:16. The
	''' reloaded value then differs from the one assigned, but that cannot fail an update because
	''' the column is never checked.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDataEmissao", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDataEmissao() As Date
        Get
            Return Me._cupomDataEmissao
        End Get
        Set
            If ((Me._cupomDataEmissao = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDataEmissao = value
                Me.SendPropertyChanged("cupomDataEmissao")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDataValidadeIni", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDataValidadeIni() As Date
        Get
            Return Me._cupomDataValidadeIni
        End Get
        Set
            If ((Me._cupomDataValidadeIni = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDataValidadeIni = value
                Me.SendPropertyChanged("cupomDataValidadeIni")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Same smalldatetime rules as cupomDataValidadeIni. Nothing in this class requires the end
	''' value to be later than the start value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomDataValidadeFim", DbType:="SmallDateTime NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomDataValidadeFim() As Date
        Get
            Return Me._cupomDataValidadeFim
        End Get
        Set
            If ((Me._cupomDataValidadeFim = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomDataValidadeFim = value
                Me.SendPropertyChanged("cupomDataValidadeFim")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Required bit column. Its setter is the only code in this class that writes it after load.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_cupomUtilizado", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property cupomUtilizado() As Boolean
        Get
            Return Me._cupomUtilizado
        End Get
        Set
            If ((Me._cupomUtilizado = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._cupomUtilizado = value
                Me.SendPropertyChanged("cupomUtilizado")
            End If
        End Set
    End Property
    
	''' <summary>
	''' A plain required Int column, not marked IsVersion, so LINQ to SQL neither generates nor
	''' checks it; the caller sets it like any other value.
	''' </summary>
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
	''' rowversion column marked IsVersion. Update and delete statements include its current value
	''' in the WHERE clause, and when no row matches, SubmitChanges throws ChangeConflictException.
	''' AutoSync.Always re-reads it after every insert and update, so a later update on the same
	''' object carries the new version.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As Binary
        Get
            Return Me._verCol
        End Get
        Set
            ' Object.Equals returns True for Nothing against Nothing and False when only one side
            ' is Nothing before calling the value's own Equals.
            If (Object.Equals(Me._verCol, value) = false) Then
                Me.SendPropertyChanging
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property
	
	''' <summary>
	''' Raised before a field changes. LINQ to SQL subscribes to it on entities it tracks to decide
	''' when to snapshot original values.
	''' </summary>
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Overridable so a subclass can add work around the notice, but it must still raise the event
	''' before the write for change tracking to stay correct.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
	End Sub
	
	''' <summary>
	''' Builds a new PropertyChangedEventArgs on each call, carrying the exact property name passed
	''' by the setter; a misspelt name reaches listeners unchanged.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
	End Sub
End Class

''' <summary>
''' Each instance is one row of dbo.Tb_Datas_Comemorativas. It follows the same setter, event and
''' concurrency pattern as Tb_Cupon, but keeps its own fields and its own shared event argument.
''' </summary>
<Global.System.Data.Linq.Mapping.TableAttribute(Name:="dbo.Tb_Datas_Comemorativas")>  _
Public Class Tb_Datas_Comemorativa
	Implements INotifyPropertyChanging, INotifyPropertyChanged
	
    Private _dataComID As Integer
    
    Private _dataComDesc As String
    
    Private _dataComDia As Integer
    
    Private _dataComMes As Integer
    
    Private _dataComPeriodoManha As Boolean
    
    Private _dataComPeriodoTarde As Boolean
    
    Private _dataComPeriodoNoite As Boolean
    
    Private _dataComHoraLimite As Integer
    
    Private _dataComMinutoLimite As Integer
    
    Private _voa_version As Integer
    
    Private _verCol As Binary
    
    ''' <summary>
    ''' Shared by all instances of this class only; Tb_Cupon keeps a separate instance of the same
    ''' kind.
    ''' </summary>
    Private Shared emptyChangingEventArgs As PropertyChangingEventArgs = New PropertyChangingEventArgs(String.Empty)
    
    Public Sub New()
		MyBase.New
    End Sub
    
	''' <summary>
	''' Int IDENTITY primary key, so values above Integer.MaxValue cannot occur here as they could
	''' in the BigInt cupomID. AutoSync.OnInsert writes the generated number back after the row is
	''' inserted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_dataComID", AutoSync:=AutoSync.OnInsert, DbType:="Int NOT NULL IDENTITY", IsPrimaryKey:=true, IsDbGenerated:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property dataComID() As Integer
        Get
            Return Me._dataComID
        End Get
        Set
            If ((Me._dataComID = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._dataComID = value
                Me.SendPropertyChanged("dataComID")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Required NVarChar(50). CanBeNull false means an instance whose value is still Nothing cannot
	''' be inserted.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_dataComDesc", DbType:="NVarChar(50) NOT NULL", CanBeNull:=false, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property dataComDesc() As String
        Get
            Return Me._dataComDesc
        End Get
        Set
            If (String.Equals(Me._dataComDesc, value) = false) Then
                Me.SendPropertyChanging
                Me._dataComDesc = value
                Me.SendPropertyChanged("dataComDesc")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Day and month are stored as two separate Int columns rather than a date. The setter stores
	''' any Integer, so combinations such as 31 with month 2 reach the database unchanged.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_dataComDia", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property dataComDia() As Integer
        Get
            Return Me._dataComDia
        End Get
        Set
            If ((Me._dataComDia = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._dataComDia = value
                Me.SendPropertyChanged("dataComDia")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Same setter pattern as dataComDia: events are raised only when the Integer actually differs
	''' from the stored value.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_dataComMes", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property dataComMes() As Integer
        Get
            Return Me._dataComMes
        End Get
        Set
            If ((Me._dataComMes = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._dataComMes = value
                Me.SendPropertyChanged("dataComMes")
            End If
        End Set
    End Property
    
	''' <summary>
	''' dataComPeriodoManha, dataComPeriodoTarde and dataComPeriodoNoite are three independent bit
	''' columns. Any mix of True and False values is accepted, including all False.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_dataComPeriodoManha", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property dataComPeriodoManha() As Boolean
        Get
            Return Me._dataComPeriodoManha
        End Get
        Set
            If ((Me._dataComPeriodoManha = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._dataComPeriodoManha = value
                Me.SendPropertyChanged("dataComPeriodoManha")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_dataComPeriodoTarde", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property dataComPeriodoTarde() As Boolean
        Get
            Return Me._dataComPeriodoTarde
        End Get
        Set
            If ((Me._dataComPeriodoTarde = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._dataComPeriodoTarde = value
                Me.SendPropertyChanged("dataComPeriodoTarde")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_dataComPeriodoNoite", DbType:="Bit NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property dataComPeriodoNoite() As Boolean
        Get
            Return Me._dataComPeriodoNoite
        End Get
        Set
            If ((Me._dataComPeriodoNoite = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._dataComPeriodoNoite = value
                Me.SendPropertyChanged("dataComPeriodoNoite")
            End If
        End Set
    End Property
    
	''' <summary>
	''' dataComHoraLimite and dataComMinutoLimite are separate Int columns with no range check in
	''' their setters, so whatever the caller assigns is what gets saved.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_dataComHoraLimite", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property dataComHoraLimite() As Integer
        Get
            Return Me._dataComHoraLimite
        End Get
        Set
            If ((Me._dataComHoraLimite = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._dataComHoraLimite = value
                Me.SendPropertyChanged("dataComHoraLimite")
            End If
        End Set
    End Property
    
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_dataComMinutoLimite", DbType:="Int NOT NULL", UpdateCheck:=UpdateCheck.Never)>  _
	Public Property dataComMinutoLimite() As Integer
        Get
            Return Me._dataComMinutoLimite
        End Get
        Set
            If ((Me._dataComMinutoLimite = value)  _
                        = false) Then
                Me.SendPropertyChanging
                Me._dataComMinutoLimite = value
                Me.SendPropertyChanged("dataComMinutoLimite")
            End If
        End Set
    End Property
    
	''' <summary>
	''' Ordinary required Int column, written by the caller like in Tb_Cupon and ignored by
	''' concurrency checks.
	''' </summary>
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
	''' Same rowversion mapping as Tb_Cupon.verCol: it is read-only in practice because the database
	''' generates every value, and LINQ to SQL refreshes it after inserts and updates.
	''' </summary>
	<Global.System.Data.Linq.Mapping.ColumnAttribute(Storage:="_verCol", AutoSync:=AutoSync.Always, DbType:="rowversion NOT NULL", CanBeNull:=false, IsDbGenerated:=true, IsVersion:=true, UpdateCheck:=UpdateCheck.Never)>  _
	Public Property verCol() As Binary
        Get
            Return Me._verCol
        End Get
        Set
            ' Comparing through Object.Equals avoids calling Equals on a Nothing field, which is
            ' the state of a new object before its first insert.
            If (Object.Equals(Me._verCol, value) = false) Then
                Me.SendPropertyChanging
                Me._verCol = value
                Me.SendPropertyChanged("verCol")
            End If
        End Set
    End Property
	
	Public Event PropertyChanging As PropertyChangingEventHandler Implements INotifyPropertyChanging.PropertyChanging
	
	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
	
	''' <summary>
	''' Reuses the class's shared empty-name argument, so no allocation happens per change notice.
	''' </summary>
	Protected Overridable Sub SendPropertyChanging()
		RaiseEvent PropertyChanging(Me, emptyChangingEventArgs)
	End Sub
	
	''' <summary>
	''' Called only after the field holds the new value, so handlers that read the property see the
	''' updated value.
	''' </summary>
	Protected Overridable Sub SendPropertyChanged(ByVal propertyName As [String])
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
	End Sub
End Class
