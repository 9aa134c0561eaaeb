' SqlServerStandIn: a stand-in for SQL Server used for development and tests, over PostgreSQL.
' Tds.vb: TDS 7.4 wire primitives: a growing buffer for response tokens, a reader for requests,
' TYPE_INFO descriptions and the decoding of parameter values / encoding of column values.
Option Strict On
Option Infer On

Friend Module TdsCodes
    ' Fixed-length types (no length byte)
    Public Const INT1 As Integer = &H30, BIT As Integer = &H32, INT2 As Integer = &H34, INT4 As Integer = &H38
    Public Const DATETIM4 As Integer = &H3A, FLT4 As Integer = &H3B, MONEY As Integer = &H3C, DATETIME As Integer = &H3D
    Public Const FLT8 As Integer = &H3E, MONEY4 As Integer = &H7A, INT8 As Integer = &H7F
    ' Nullable / variable types
    Public Const GUIDTYPE As Integer = &H24, INTN As Integer = &H26, DATEN As Integer = &H28, TIMEN As Integer = &H29
    Public Const DATETIME2N As Integer = &H2A, DATETIMEOFFSETN As Integer = &H2B, BITN As Integer = &H68
    Public Const DECIMALN As Integer = &H6A, NUMERICN As Integer = &H6C, FLTN As Integer = &H6D, MONEYN As Integer = &H6E
    Public Const DATETIMN As Integer = &H6F, BIGVARBIN As Integer = &HA5, BIGVARCHR As Integer = &HA7
    Public Const BIGBINARY As Integer = &HAD, BIGCHAR As Integer = &HAF, NVARCHAR As Integer = &HE7, NCHAR As Integer = &HEF
    Public Const XMLTYPE As Integer = &HF1, IMAGE As Integer = &H22, TEXT As Integer = &H23, NTEXT As Integer = &H63
    Public Const PLP As Integer = &HFFFF

    Public ReadOnly DefaultCollation As Byte() = {&H9, &H4, &HD0, &H0, &H34}   ' Latin1_General CI_AS, code page 1252
    Public ReadOnly Base1900 As New DateTime(1900, 1, 1)
    Private ansi As Encoding

    ''' <summary>Code page 1252, the one named by the collation the stand-in announces (varchar values).</summary>
    Public Function AnsiEncoding() As Encoding
        If ansi Is Nothing Then
            Try
                ansi = Encoding.GetEncoding(1252)
            Catch ex As Exception
                ' Where code page 1252 is not available, ISO-8859-1 is used instead. It decodes
                ' bytes 0x80 to 0x9F as control characters rather than the 1252 characters, such
                ' as the euro sign and curly quotes.
                ansi = Encoding.GetEncoding(28591)
            End Try
        End If
        Return ansi
    End Function
End Module

''' <summary>Bytes of a response being built (little-endian unless the name says BE).</summary>
Friend NotInheritable Class TdsBuffer
    Private buf As Byte() = New Byte(4095) {}
    Private len As Integer

    Public ReadOnly Property Length As Integer
        Get
            Return len
        End Get
    End Property

    Private Sub Ensure(n As Integer)
        If len + n > buf.Length Then Array.Resize(buf, Math.Max(buf.Length * 2, len + n))
    End Sub

    Public Sub U8(v As Integer)
        Ensure(1)
        buf(len) = CByte(v And &HFF)
        len += 1
    End Sub

    Public Sub U16(v As Integer)
        U8(v) : U8(v >> 8)
    End Sub

    Public Sub U16BE(v As Integer)
        U8(v >> 8) : U8(v)
    End Sub

    Public Sub I32(v As Integer)
        U8(v) : U8(v >> 8) : U8(v >> 16) : U8(v >> 24)
    End Sub

    Public Sub I64(v As Long)
        For i = 0 To 7
            U8(CInt((v >> (8 * i)) And &HFFL))
        Next
    End Sub

    Public Sub Bytes(b As Byte())
        Ensure(b.Length)
        Buffer.BlockCopy(b, 0, buf, len, b.Length)
        len += b.Length
    End Sub

    Public Sub Ucs2(s As String)
        Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>B_VARCHAR: a character count byte and UCS-2 text.</summary>
    Public Sub BVarChar(s As String)
        If s.Length > 255 Then s = s.Substring(0, 255)
        U8(s.Length) : Ucs2(s)
    End Sub

    ''' <summary>US_VARCHAR: a character count (2 bytes) and UCS-2 text.</summary>
    Public Sub UsVarChar(s As String)
        If s.Length > 32000 Then s = s.Substring(0, 32000)
        U16(s.Length) : Ucs2(s)
    End Sub

    Public Sub PatchU16(pos As Integer, v As Integer)
        buf(pos) = CByte(v And &HFF) : buf(pos + 1) = CByte((v >> 8) And &HFF)
    End Sub

    Public Function GetByte(pos As Integer) As Integer
        Return buf(pos)
    End Function

    Public Sub SetByte(pos As Integer, v As Integer)
        buf(pos) = CByte(v And &HFF)
    End Sub

    Public Sub CopyTo(target As Byte(), offset As Integer, start As Integer, count As Integer)
        Buffer.BlockCopy(buf, start, target, offset, count)
    End Sub

    Public Sub Clear()
        len = 0
        If buf.Length > 1 << 20 Then buf = New Byte(4095) {}
    End Sub
End Class

''' <summary>Reads a request payload.</summary>
Friend NotInheritable Class TdsReader
    Public ReadOnly Data As Byte()
    Public Pos As Integer

    Public Sub New(data As Byte(), Optional start As Integer = 0)
        Me.Data = data
        Pos = start
    End Sub

    Public ReadOnly Property Remaining As Integer
        Get
            Return Data.Length - Pos
        End Get
    End Property

    Public Function U8() As Integer
        If Pos >= Data.Length Then Throw New InvalidDataException("TDS request ends early")
        Dim v As Integer = Data(Pos)
        Pos += 1
        Return v
    End Function

    Public Function U16() As Integer
        Dim a = U8()
        Return a Or (U8() << 8)
    End Function

    Public Function I32() As Integer
        Dim a = U8(), b = U8(), c = U8(), d = U8()
        Return a Or (b << 8) Or (c << 16) Or (d << 24)
    End Function

    Public Function I64() As Long
        Dim lo = CLng(I32()) And &HFFFFFFFFL
        Return lo Or (CLng(I32()) << 32)
    End Function

    Public Function Bytes(n As Integer) As Byte()
        If n < 0 OrElse Pos + n > Data.Length Then Throw New InvalidDataException("TDS request ends early")
        Dim b = New Byte(n - 1) {}
        Buffer.BlockCopy(Data, Pos, b, 0, n)
        Pos += n
        Return b
    End Function

    Public Function Ucs2(chars As Integer) As String
        Return Encoding.Unicode.GetString(Bytes(chars * 2))
    End Function

    Public Function BVarChar() As String
        Return Ucs2(U8())
    End Function
End Class

''' <summary>A TYPE_INFO: the type code and its length, precision, scale and collation.</summary>
Friend NotInheritable Class TdsType
    Public Code As Integer
    ''' <summary>Length byte of the N types, maximum length of the variable types, PLP (&amp;HFFFF) for MAX.</summary>
    Public Size As Integer
    Public Precision As Integer
    Public Scale As Integer
    Public Collation As Byte()

    Public Sub New(code As Integer, Optional size As Integer = 0, Optional precision As Integer = 0, Optional scale As Integer = 0)
        Me.Code = code : Me.Size = size : Me.Precision = precision : Me.Scale = scale
    End Sub

    Public ReadOnly Property IsShortVar As Boolean
        Get
            Select Case Code
                Case BIGVARBIN, BIGBINARY, BIGVARCHR, BIGCHAR, NVARCHAR, NCHAR : Return True
            End Select
            Return False
        End Get
    End Property

    Public ReadOnly Property IsString As Boolean
        Get
            Select Case Code
                Case BIGVARCHR, BIGCHAR, NVARCHAR, NCHAR, TEXT, NTEXT, XMLTYPE : Return True
            End Select
            Return False
        End Get
    End Property

    Public ReadOnly Property IsBinary As Boolean
        Get
            Return Code = BIGVARBIN OrElse Code = BIGBINARY OrElse Code = IMAGE
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return String.Format(CultureInfo.InvariantCulture, "0x{0:X2}({1},{2},{3})", Code, Size, Precision, Scale)
    End Function

    ' ---- reading TYPE_INFO and values of RPC parameters ----

    Public Shared Function Read(r As TdsReader) As TdsType
        Dim t = New TdsType(r.U8())
        Select Case t.Code
            Case INT1, BIT : t.Size = 1
            Case INT2 : t.Size = 2
            Case INT4, FLT4, MONEY4, DATETIM4 : t.Size = 4
            Case INT8, FLT8, MONEY, DATETIME : t.Size = 8
            Case GUIDTYPE, INTN, BITN, FLTN, MONEYN, DATETIMN : t.Size = r.U8()
            Case DECIMALN, NUMERICN : t.Size = r.U8() : t.Precision = r.U8() : t.Scale = r.U8()
            Case DATEN
            Case TIMEN, DATETIME2N, DATETIMEOFFSETN : t.Scale = r.U8()
            Case BIGVARBIN, BIGBINARY : t.Size = r.U16()
            Case BIGVARCHR, BIGCHAR, NVARCHAR, NCHAR : t.Size = r.U16() : t.Collation = r.Bytes(5)
            Case TEXT, NTEXT : t.Size = r.I32() : t.Collation = r.Bytes(5)
            Case IMAGE : t.Size = r.I32()
            Case XMLTYPE
                If r.U8() <> 0 Then r.BVarChar() : r.BVarChar() : r.Ucs2(r.U16())
                t.Size = PLP
            Case Else
                ' Parameter types that SQL Server accepts, such as sql_variant, table-valued
                ' parameters and CLR UDTs, are refused here.
                Throw New NotSupportedException(String.Format(CultureInfo.InvariantCulture, "TDS type 0x{0:X2} is not supported by the stand-in", t.Code))
        End Select
        Return t
    End Function

    ''' <summary>Reads a value of this type; DBNull.Value for NULL.</summary>
    Public Function ReadValue(r As TdsReader) As Object
        Dim n As Integer
        Select Case Code
            Case INT1, BIT, INT2, INT4, INT8, FLT4, FLT8, MONEY, MONEY4, DATETIME, DATETIM4 : n = Size
            Case GUIDTYPE, INTN, BITN, FLTN, MONEYN, DATETIMN, DECIMALN, NUMERICN, DATEN, TIMEN, DATETIME2N, DATETIMEOFFSETN
                n = r.U8()
                If n = 0 Then Return DBNull.Value
            Case TEXT, NTEXT, IMAGE
                n = r.I32()
                If n = -1 Then Return DBNull.Value
                Return Decode(r.Bytes(n))
            Case XMLTYPE
                Return Decode(ReadPlp(r))
            Case Else
                If Size = PLP Then Return Decode(ReadPlp(r))
                n = r.U16()
                If n = &HFFFF Then Return DBNull.Value
                Return Decode(r.Bytes(n))
        End Select
        Select Case Code
            Case INT1 : Return CShort(r.U8())
            Case INTN
                Select Case n
                    Case 1 : Return CShort(r.U8())
                    Case 2 : Return BitConverter.ToInt16(r.Bytes(2), 0)
                    Case 4 : Return r.I32()
                    Case Else : Return r.I64()
                End Select
            Case INT2 : Return CShort(BitConverter.ToInt16(r.Bytes(2), 0))
            Case INT4 : Return r.I32()
            Case INT8 : Return r.I64()
            Case BIT, BITN : Return r.U8() <> 0
            Case FLT4 : Return BitConverter.ToSingle(r.Bytes(4), 0)
            Case FLT8 : Return BitConverter.ToDouble(r.Bytes(8), 0)
            Case FLTN : Return If(n = 4, CObj(BitConverter.ToSingle(r.Bytes(4), 0)), CObj(BitConverter.ToDouble(r.Bytes(8), 0)))
            Case MONEY4 : Return r.I32() / 10000D
            Case MONEY, MONEYN
                If n = 4 Then Return r.I32() / 10000D
                Dim hi = CLng(r.I32())
                Dim lo = CLng(r.I32()) And &HFFFFFFFFL
                Return ((hi << 32) Or lo) / 10000D
            Case DATETIM4 : Return SmallDateTimeFromWire(r)
            Case DATETIME : Return DateTimeFromWire(r.I32(), r.I32())
            Case DATETIMN
                If n = 4 Then Return SmallDateTimeFromWire(r)
                Return DateTimeFromWire(r.I32(), r.I32())
            Case DECIMALN, NUMERICN
                Dim sign = r.U8()
                Dim mag = r.Bytes(n - 1)
                Return DecimalFromWire(sign, mag, Scale)
            Case GUIDTYPE : Return New Guid(r.Bytes(16))
            Case DATEN : Return New DateTime(1, 1, 1).AddDays(ReadUInt(r, 3))
            Case TIMEN : Return TimeSpan.FromTicks(ReadUInt(r, n) * TimeScale(Scale))
            Case DATETIME2N
                Dim ticks = ReadUInt(r, n - 3) * TimeScale(Scale)
                Return New DateTime(1, 1, 1).AddDays(ReadUInt(r, 3)).AddTicks(ticks)
            Case DATETIMEOFFSETN
                Dim ticks = ReadUInt(r, n - 5) * TimeScale(Scale)
                Dim utc = New DateTime(1, 1, 1).AddDays(ReadUInt(r, 3)).AddTicks(ticks)
                Dim off = CShort(BitConverter.ToInt16(r.Bytes(2), 0))
                Return New DateTimeOffset(utc.AddMinutes(off), TimeSpan.FromMinutes(off))
        End Select
        Throw New NotSupportedException("TDS type " & ToString())
    End Function

    Private Function Decode(b As Byte()) As Object
        If b Is Nothing Then Return DBNull.Value
        Select Case Code
            Case NVARCHAR, NCHAR, NTEXT, XMLTYPE : Return Encoding.Unicode.GetString(b)
            Case BIGVARCHR, BIGCHAR, TEXT : Return AnsiEncoding().GetString(b)
        End Select
        Return b
    End Function

    Private Shared Function ReadPlp(r As TdsReader) As Byte()
        Dim total = r.I64()
        If total = -1 Then Return Nothing
        Dim ms = New MemoryStream()
        Do
            Dim chunk = r.I32()
            If chunk = 0 Then Exit Do
            Dim b = r.Bytes(chunk)
            ms.Write(b, 0, b.Length)
        Loop
        Return ms.ToArray()
    End Function

    Private Shared Function ReadUInt(r As TdsReader, n As Integer) As Long
        Dim v As Long = 0
        For i = 0 To n - 1
            v = v Or (CLng(r.U8()) << (8 * i))
        Next
        Return v
    End Function

    Private Shared Function TimeScale(scale As Integer) As Long
        Dim f As Long = 1
        For i = scale To 6
            f *= 10
        Next
        Return f
    End Function

    Private Shared Function SmallDateTimeFromWire(r As TdsReader) As DateTime
        Dim days = r.U16()
        Dim minutes = r.U16()
        Return Base1900.AddDays(days).AddMinutes(minutes)
    End Function

    ''' <summary>datetime: days since 1900-01-01 and 1/300 s ticks, rounded to milliseconds as SqlDateTime does.</summary>
    Public Shared Function DateTimeFromWire(days As Integer, ticks300 As Integer) As DateTime
        Dim ms = CLng(Math.Truncate(ticks300 / 0.3 + 0.5))
        Return Base1900.AddDays(days).AddTicks(ms * TimeSpan.TicksPerMillisecond)
    End Function

    Private Shared Function DecimalFromWire(sign As Integer, mag As Byte(), scale As Integer) As Decimal
        Dim ext = New Byte(mag.Length) {}
        Buffer.BlockCopy(mag, 0, ext, 0, mag.Length)
        Dim v = New BigInteger(ext)
        If sign = 0 Then v = -v
        Return BigToDecimal(v, scale)
    End Function

    Public Shared Function BigToDecimal(v As BigInteger, scale As Integer) As Decimal
        ' SQL Server decimals hold up to 38 digits, but System.Decimal holds about 28 to 29.
        ' Longer values lose their lowest digits by division, which truncates toward zero rather
        ' than rounding, and values too large for Decimal at scale 0 throw.
        Do While scale > 28 OrElse BigInteger.Abs(v) > New BigInteger(Decimal.MaxValue)
            If scale = 0 Then Throw New OverflowException("numeric value out of range of System.Decimal")
            v = BigInteger.Divide(v, 10) : scale -= 1
        Loop
        Dim neg = v.Sign < 0
        Dim b = BigInteger.Abs(v).ToByteArray()
        Dim w = New Byte(15) {}
        Buffer.BlockCopy(b, 0, w, 0, Math.Min(b.Length, 12))
        Return New Decimal(BitConverter.ToInt32(w, 0), BitConverter.ToInt32(w, 4), BitConverter.ToInt32(w, 8), neg, CByte(scale))
    End Function

    ' ---- writing TYPE_INFO and values for COLMETADATA, ROW and RETURNVALUE ----

    Public Sub WriteInfo(b As TdsBuffer)
        b.U8(Code)
        Select Case Code
            Case GUIDTYPE, INTN, BITN, FLTN, MONEYN, DATETIMN : b.U8(Size)
            Case DECIMALN, NUMERICN : b.U8(Size) : b.U8(Precision) : b.U8(Scale)
            Case DATEN
            Case DATETIME2N : b.U8(Scale)
            Case BIGVARBIN : b.U16(Size)
            Case NVARCHAR : b.U16(Size) : b.Bytes(DefaultCollation)
            Case Else : Throw New NotSupportedException("writing TDS type " & ToString())
        End Select
    End Sub

    ''' <summary>Writes a value (already converted by Coerce) of this type.</summary>
    Public Sub WriteValue(b As TdsBuffer, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        Select Case Code
            Case NVARCHAR, BIGVARBIN
                Dim data As Byte() = Nothing
                If Not isNull Then data = If(Code = NVARCHAR, Encoding.Unicode.GetBytes(CStr(v)), DirectCast(v, Byte()))
                If Size = PLP Then
                    If isNull Then b.I64(-1) : Return
                    b.I64(data.Length)
                    Dim pos = 0
                    Do While pos < data.Length
                        Dim n = Math.Min(data.Length - pos, 1 << 20)
                        b.I32(n)
                        Dim part = New Byte(n - 1) {}
                        Buffer.BlockCopy(data, pos, part, 0, n)
                        b.Bytes(part)
                        pos += n
                    Loop
                    b.I32(0)
                Else
                    If isNull Then b.U16(&HFFFF) : Return
                    b.U16(data.Length) : b.Bytes(data)
                End If
                Return
        End Select
        If isNull Then b.U8(0) : Return
        Select Case Code
            Case INTN
                b.U8(Size)
                Dim l = Convert.ToInt64(v, CultureInfo.InvariantCulture)
                For i = 0 To Size - 1
                    b.U8(CInt((l >> (8 * i)) And &HFFL))
                Next
            Case BITN : b.U8(1) : b.U8(If(CBool(v), 1, 0))
            Case FLTN
                b.U8(Size)
                b.Bytes(If(Size = 4, BitConverter.GetBytes(Convert.ToSingle(v, CultureInfo.InvariantCulture)), BitConverter.GetBytes(Convert.ToDouble(v, CultureInfo.InvariantCulture))))
            Case MONEYN
                Dim m = CLng(Decimal.Round(Convert.ToDecimal(v, CultureInfo.InvariantCulture) * 10000D))
                b.U8(Size)
                If Size = 4 Then
                    b.I32(CInt(m))
                Else
                    b.I32(CInt(m >> 32))
                    For i = 0 To 3
                        b.U8(CInt((m >> (8 * i)) And &HFFL))
                    Next
                End If
            Case DATETIMN
                Dim d = CDate(v)
                If Size = 4 Then
                    Dim mins = CInt(Math.Round(d.TimeOfDay.TotalMinutes))
                    b.U8(4) : b.U16(CInt((d.Date - Base1900).TotalDays)) : b.U16(mins)
                Else
                    Dim days = CInt(Math.Floor((d.Date - Base1900).TotalDays))
                    Dim t = CInt(Math.Truncate(CDbl(d.TimeOfDay.Ticks) / TimeSpan.TicksPerMillisecond * 0.3 + 0.5))
                    If t >= 25920000 Then t = 0 : days += 1
                    b.U8(8) : b.I32(days) : b.I32(t)
                End If
            Case DATEN
                Dim d = CDate(v)
                Dim days = CInt((d.Date - New DateTime(1, 1, 1)).TotalDays)
                b.U8(3) : b.U8(days) : b.U8(days >> 8) : b.U8(days >> 16)
            Case DATETIME2N
                Dim d = CDate(v)
                Dim days = CInt((d.Date - New DateTime(1, 1, 1)).TotalDays)
                Dim t = d.TimeOfDay.Ticks \ TimeScale(Scale)
                Dim tn = If(Scale <= 2, 3, If(Scale <= 4, 4, 5))
                b.U8(tn + 3)
                For i = 0 To tn - 1
                    b.U8(CInt((t >> (8 * i)) And &HFFL))
                Next
                b.U8(days) : b.U8(days >> 8) : b.U8(days >> 16)
            Case GUIDTYPE : b.U8(16) : b.Bytes(DirectCast(v, Guid).ToByteArray())
            Case DECIMALN, NUMERICN
                Dim d = Decimal.Round(Convert.ToDecimal(v, CultureInfo.InvariantCulture), Scale, MidpointRounding.AwayFromZero)
                Dim bits = Decimal.GetBits(d)
                Dim cur = (bits(3) >> 16) And &HFF
                Dim mag = (New BigInteger(CUInt(bits(2) And &HFFFFFFFFL)) << 64) Or (New BigInteger(CUInt(bits(1) And &HFFFFFFFFL)) << 32) Or New BigInteger(CUInt(bits(0) And &HFFFFFFFFL))
                mag *= BigInteger.Pow(10, Scale - cur)
                Dim raw = mag.ToByteArray()
                Dim n = Size - 1
                Dim outb = New Byte(n - 1) {}
                Buffer.BlockCopy(raw, 0, outb, 0, Math.Min(raw.Length, n))
                b.U8(Size) : b.U8(If(d < 0D, 0, 1)) : b.Bytes(outb)
            Case Else
                Throw New NotSupportedException("writing TDS type " & ToString())
        End Select
    End Sub

    ''' <summary>The length byte of DECIMALN for a precision.</summary>
    Public Shared Function DecimalSize(precision As Integer) As Integer
        If precision <= 9 Then Return 5
        If precision <= 19 Then Return 9
        If precision <= 28 Then Return 13
        Return 17
    End Function

    ''' <summary>The type the stand-in writes for an output parameter declared as this type, and the value converted to it.</summary>
    Public Function ForOutput() As TdsType
        Select Case Code
            Case INT1, INT2, INT4, INT8 : Return New TdsType(INTN, If(Code = INT1, 1, Size))
            Case INTN : Return New TdsType(INTN, Size)
            Case BIT, BITN : Return New TdsType(BITN, 1)
            Case FLT4, FLT8, FLTN : Return New TdsType(FLTN, Size)
            Case MONEY, MONEY4, MONEYN : Return New TdsType(MONEYN, Size)
            Case DATETIME, DATETIM4, DATETIMN : Return New TdsType(DATETIMN, Size)
            Case DECIMALN, NUMERICN : Return New TdsType(Code, Size, Precision, Scale)
            Case GUIDTYPE : Return New TdsType(GUIDTYPE, 16)
            Case DATEN : Return New TdsType(DATEN)
            ' time and datetimeoffset output parameters are returned as datetime2(7) rather than
            ' their declared types, so a datetimeoffset loses its offset.
            Case DATETIME2N, DATETIMEOFFSETN, TIMEN : Return New TdsType(DATETIME2N, 0, 0, 7)
            ' binary is returned as varbinary, and image as varbinary(max), instead of the
            ' declared type.
            Case BIGVARBIN, BIGBINARY, IMAGE : Return New TdsType(BIGVARBIN, If(Size > 8000 OrElse Code = IMAGE, PLP, Size))
            ' varchar, char, text, ntext and xml output parameters are all returned as nvarchar. A
            ' varchar(n) becomes an nvarchar whose byte length is doubled and capped at 8000, so
            ' SQL Server's declared type is not reported.
            Case Else : Return New TdsType(NVARCHAR, If(Size = PLP OrElse Code = TEXT OrElse Code = NTEXT OrElse Code = XMLTYPE, PLP, If(Code = BIGVARCHR OrElse Code = BIGCHAR, Math.Min(Size * 2, 8000), Size)))
        End Select
    End Function

    ''' <summary>Converts a value coming from PostgreSQL to what WriteValue expects for this (output) type.</summary>
    Public Function Coerce(v As Object) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return DBNull.Value
        Dim inv = CultureInfo.InvariantCulture
        Select Case Code
            Case INTN
                If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
                Return Convert.ToInt64(v, inv)
            Case BITN
                If TypeOf v Is String Then Return CStr(v) = "1" OrElse String.Equals(CStr(v), "true", StringComparison.OrdinalIgnoreCase)
                Return Convert.ToBoolean(v, inv)
            Case FLTN : Return Convert.ToDouble(v, inv)
            Case MONEYN, DECIMALN, NUMERICN : Return Convert.ToDecimal(v, inv)
            Case DATETIMN, DATEN, DATETIME2N
                If TypeOf v Is DateTimeOffset Then Return DirectCast(v, DateTimeOffset).DateTime
                Return Convert.ToDateTime(v, inv)
            Case GUIDTYPE
                If TypeOf v Is Guid Then Return v
                Return Guid.Parse(Convert.ToString(v, inv))
            Case BIGVARBIN
                If TypeOf v Is Byte() Then Return v
                Return Encoding.UTF8.GetBytes(Convert.ToString(v, inv))
            Case Else
                Return ValueToText(v)
        End Select
    End Function

    Public Shared Function ValueToText(v As Object) As String
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        If TypeOf v Is DateTime Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss.fff", CultureInfo.InvariantCulture)
        If TypeOf v Is Byte() Then Return "0x" & BitConverter.ToString(DirectCast(v, Byte())).Replace("-", "")
        If TypeOf v Is Array Then
            Dim parts = New List(Of String)
            For Each e In DirectCast(v, Array)
                parts.Add(If(e Is Nothing OrElse TypeOf e Is DBNull, "NULL", ValueToText(e)))
            Next
            Return "{" & String.Join(",", parts) & "}"
        End If
        Return Convert.ToString(v, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The column type for a result column, from its CLR type, PostgreSQL type name and buffered values.</summary>
    Public Shared Function ForColumn(clr As Type, pgType As String, rows As List(Of Object()), col As Integer) As TdsType
        If clr Is GetType(Integer) Then Return New TdsType(INTN, 4)
        If clr Is GetType(Long) Then Return New TdsType(INTN, 8)
        If clr Is GetType(Short) OrElse clr Is GetType(Byte) Then Return New TdsType(INTN, 2)
        If clr Is GetType(Boolean) Then Return New TdsType(BITN, 1)
        If clr Is GetType(Double) Then Return New TdsType(FLTN, 8)
        If clr Is GetType(Single) Then Return New TdsType(FLTN, 4)
        If clr Is GetType(Guid) Then Return New TdsType(GUIDTYPE, 16)
        If clr Is GetType(Decimal) Then
            Dim sc = 0, intDigits = 1
            For Each row In rows
                If TypeOf row(col) Is Decimal Then
                    Dim d = CDec(row(col))
                    sc = Math.Max(sc, (Decimal.GetBits(d)(3) >> 16) And &HFF)
                    intDigits = Math.Max(intDigits, Decimal.Truncate(Math.Abs(d)).ToString(CultureInfo.InvariantCulture).Length)
                End If
            Next
            sc = Math.Min(sc, 38 - intDigits)
            ' Decimal columns are always described as decimal(38, s), with s taken from the
            ' buffered values, rather than with the column's declared precision and scale as SQL
            ' Server reports.
            Return New TdsType(DECIMALN, 17, 38, sc)
        End If
        If clr Is GetType(DateTime) OrElse clr Is GetType(DateTimeOffset) Then
            If pgType = "date" Then Return New TdsType(DATEN)
            For Each row In rows
                Dim v = row(col)
                ' The offset of a timestamptz value is dropped, and the column is described as
                ' datetime or datetime2 rather than datetimeoffset.
                If TypeOf v Is DateTimeOffset Then v = DirectCast(v, DateTimeOffset).DateTime
                If TypeOf v Is DateTime AndAlso (CDate(v).Year < 1753) Then Return New TdsType(DATETIME2N, 0, 0, 7)
            Next
            Return New TdsType(DATETIMN, 8)
        End If
        Dim binary = clr Is GetType(Byte())
        Dim maxLen = 0
        For Each row In rows
            Dim v = row(col)
            If v Is Nothing OrElse TypeOf v Is DBNull Then Continue For
            maxLen = Math.Max(maxLen, If(binary, DirectCast(v, Byte()).Length, CStr(v).Length * 2))
        Next
        ' Every other column is described as nvarchar or varbinary, with 8000 bytes or MAX. A
        ' varchar, char or fixed binary column is not reported with its own type and length as SQL
        ' Server would.
        Return New TdsType(If(binary, BIGVARBIN, NVARCHAR), If(maxLen > 8000, PLP, 8000))
    End Function
End Class
