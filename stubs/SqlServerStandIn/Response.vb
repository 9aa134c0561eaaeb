' SqlServerStandIn: a stand-in for SQL Server used for development and tests, over PostgreSQL.
' Response.vb: the tokens of one response (DONE, COLMETADATA, ROW, ERROR, ENVCHANGE, LOGINACK,
' RETURNSTATUS, RETURNVALUE), collected before they are split into packets.
Option Strict On
Option Infer On

Friend NotInheritable Class Response
    Public ReadOnly B As New TdsBuffer()
    Private lastDone As Integer = -1

    ''' <summary>DONE (0xFD) or, inside an RPC, DONEINPROC (0xFF); written with MORE, cleared by EndBatch.</summary>
    Public Sub Done(inProc As Boolean, status As Integer, curCmd As Integer, count As Long)
        lastDone = B.Length
        B.U8(If(inProc, &HFF, &HFD))
        B.U16(status Or Executor.DONE_MORE)
        B.U16(curCmd)
        B.I64(count)
    End Sub

    ''' <summary>Ends a SQL batch: the last DONE loses its MORE bit, or a final DONE is written.</summary>
    Public Sub EndBatch()
        If lastDone >= 0 AndAlso lastDone = B.Length - 13 AndAlso B.GetByte(lastDone) = &HFD Then
            B.SetByte(lastDone + 1, B.GetByte(lastDone + 1) And Not Executor.DONE_MORE)
        Else
            FinalDone(&HFD, 0)
        End If
    End Sub

    Public Sub FinalDone(token As Integer, status As Integer, Optional more As Boolean = False)
        B.U8(token)
        B.U16(status Or If(more, Executor.DONE_MORE, 0))
        B.U16(0)
        B.I64(0)
        lastDone = -1
    End Sub

    Public Sub Results(names As String(), types As TdsType(), rows As List(Of Object()))
        B.U8(&H81)
        B.U16(names.Length)
        For k = 0 To names.Length - 1
            B.I32(0)            ' user type
            B.U16(&H1)          ' nullable
            types(k).WriteInfo(B)
            B.BVarChar(names(k))
        Next
        For Each row In rows
            B.U8(&HD1)
            For k = 0 To names.Length - 1
                types(k).WriteValue(B, row(k))
            Next
        Next
    End Sub

    Public Sub ErrorToken(number As Integer, severity As Integer, message As String, Optional proc As String = "")
        B.U8(&HAA)
        Dim pos = B.Length
        B.U16(0)
        B.I32(number)
        B.U8(1)
        B.U8(severity)
        B.UsVarChar(message)
        B.BVarChar("SqlServerStandIn")
        B.BVarChar(proc)
        B.I32(1)
        B.PatchU16(pos, B.Length - pos - 2)
    End Sub

    Public Sub EnvChange(type As Integer, newValue As Byte(), oldValue As Byte())
        B.U8(&HE3)
        Dim pos = B.Length
        B.U16(0)
        B.U8(type)
        B.U8(newValue.Length) : B.Bytes(newValue)
        B.U8(oldValue.Length) : B.Bytes(oldValue)
        B.PatchU16(pos, B.Length - pos - 2)
    End Sub

    Public Sub EnvChangeText(type As Integer, newValue As String, oldValue As String)
        B.U8(&HE3)
        Dim pos = B.Length
        B.U16(0)
        B.U8(type)
        B.BVarChar(newValue)
        B.BVarChar(oldValue)
        B.PatchU16(pos, B.Length - pos - 2)
    End Sub

    ''' <summary>LOGINACK for TDS 7.4, server version 11.00.2100 (LINQ to SQL then speaks its SQL 2008 dialect).</summary>
    Public Sub LoginAck()
        B.U8(&HAD)
        Dim pos = B.Length
        B.U16(0)
        B.U8(1)
        B.U8(&H74) : B.U8(0) : B.U8(0) : B.U8(4)
        B.BVarChar("Microsoft SQL Server")
        B.U8(11) : B.U8(0) : B.U8(&H8) : B.U8(&H34)
        B.PatchU16(pos, B.Length - pos - 2)
    End Sub

    Public Sub ReturnStatus(value As Integer)
        B.U8(&H79)
        B.I32(value)
    End Sub

    Public Sub ReturnValue(v As SqlVar)
        Dim t = v.Type.ForOutput()
        B.U8(&HAC)
        B.U16(v.Ordinal)
        B.BVarChar(If(v.WireName, ""))
        B.U8(1)
        B.I32(0)
        B.U16(&H1)
        t.WriteInfo(B)
        t.WriteValue(B, t.Coerce(v.Value))
    End Sub
End Class
