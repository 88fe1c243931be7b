' Part of the SQL Server stand-in: builds a TDS token stream and sends it as tabular-result packets.
Imports System.IO
Imports System.Text

''' <summary>
''' Every writer appends to one private MemoryStream, and nothing goes out until Send copies that
''' buffer, empties it and splits it into packets, so a reply's tokens are written first and then
''' sent with one call.
''' </summary>
Public Enum ColKind
    Int
    BigInt
    Float
    Money
    Bit
    DateTime
    NVarChar
    NVarMax
End Enum

Public Class TdsWriter
    Private ReadOnly ms As New MemoryStream()
    Private Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34} ' SQL_Latin1_General_CP1_CI_AS
    Private Shared ReadOnly Epoch As New Date(1900, 1, 1)

    Public Sub B(v As Integer)
        ms.WriteByte(CByte(v And 255))
    End Sub
    Public Sub U16(v As Integer)
        B(v) : B(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        ms.Write(BitConverter.GetBytes(v))
    End Sub
    Public Sub I64(v As Long)
        ms.Write(BitConverter.GetBytes(v))
    End Sub
    Public Sub Bytes(b As Byte())
        ms.Write(b)
    End Sub
    Public Sub BVarChar(s As String)
        B(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub UsVarChar(s As String)
        U16(s.Length) : Bytes(Encoding.Unicode.GetBytes(s))
    End Sub

    ' Sends everything written so far in packets of at most packetSize bytes, then clears the buffer.
    Public Sub Send(stream As Stream, packetSize As Integer)
        If ms.Length = 0 Then Return
        Dim data = ms.ToArray()
        ms.SetLength(0)
        Dim pos = 0, id = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - pos)
            Dim last = pos + n >= data.Length
            Dim packet = New Byte() {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And 255), 0, 0, CByte(id And 255), 0}.Concat(data.Skip(pos).Take(n)).ToArray()
            stream.Write(packet)
            pos += n : id += 1
            If last Then Exit Do
        Loop
        stream.Flush()
    End Sub

    Public Sub Done(token As Integer, status As Integer, curCmd As Integer, count As Long)
        B(token) : U16(status) : U16(curCmd) : I64(count)
    End Sub

    Public Sub EnvChange(type As Integer, newValue As String, oldValue As String)
        B(&HE3) : U16(3 + 2 * (newValue.Length + oldValue.Length))
        B(type) : BVarChar(newValue) : BVarChar(oldValue)
    End Sub

    Public Sub CollationChange()
        B(&HE3) : U16(8) : B(7) : B(5) : Bytes(Collation) : B(0)
    End Sub

    Public Sub ErrorToken(number As Integer, message As String)
        If message.Length > 4000 Then message = message.Substring(0, 4000)
        Const server = "SQLEXPRESS"
        B(&HAA) : U16(4 + 1 + 1 + 2 + 2 * message.Length + 1 + 2 * server.Length + 1 + 4)
        ' Class is always 16, state 1 and server SQLEXPRESS, whereas SQL Server reports each
        ' error's own severity, state and instance name.
        I32(number) : B(1) : B(16) : UsVarChar(message) : BVarChar(server) : BVarChar("") : I32(1)
    End Sub

    Public Sub LoginAck()
        Const prog = "Microsoft SQL Server"
        B(&HAD) : U16(1 + 4 + 1 + 2 * prog.Length + 4)
        ' Fixed version bytes for every login, whereas SQL Server answers with the TDS version
        ' agreed with the client.
        B(1) : Bytes({&H74, 0, 0, 4}) : BVarChar(prog) : Bytes({11, 0, 8, &H34})
    End Sub

    Public Sub ColMetadata(names As String(), kinds As ColKind())
        B(&H81) : U16(names.Length)
        For i = 0 To names.Length - 1
            I32(0) : U16(1) ' user type, flags: nullable
            Select Case kinds(i)
                Case ColKind.Int : B(&H26) : B(4)
                Case ColKind.BigInt : B(&H26) : B(8)
                Case ColKind.Float : B(&H6D) : B(8)
                Case ColKind.Money : B(&H6E) : B(8)
                Case ColKind.Bit : B(&H68) : B(1)
                Case ColKind.DateTime : B(&H6F) : B(8)
                Case ColKind.NVarChar : B(&HE7) : U16(8000) : Bytes(Collation)
                Case ColKind.NVarMax : B(&HE7) : U16(&HFFFF) : Bytes(Collation)
            End Select
            Dim n = names(i)
            BVarChar(If(n.Length > 128, n.Substring(0, 128), n))
        Next
    End Sub

    ' One ROW token; values are already converted (Long, Double, Decimal, Boolean, Date, String or Nothing for NULL).
    Public Sub Row(kinds As ColKind(), values As Object())
        B(&HD1)
        For i = 0 To kinds.Length - 1
            Dim v = values(i)
            If v Is Nothing Then
                Select Case kinds(i)
                    Case ColKind.NVarChar : U16(&HFFFF)
                    Case ColKind.NVarMax : I64(-1)
                    Case Else : B(0)
                End Select
                Continue For
            End If
            Select Case kinds(i)
                Case ColKind.Int : B(4) : I32(CInt(v))
                Case ColKind.BigInt : B(8) : I64(CLng(v))
                Case ColKind.Float : B(8) : ms.Write(BitConverter.GetBytes(CDbl(v)))
                Case ColKind.Money
                    Dim m = Decimal.ToInt64(Decimal.Round(CDec(v) * 10000D))
                    B(8) : I32(CInt(m >> 32)) : ms.Write(BitConverter.GetBytes(CUInt(m And &HFFFFFFFFL)))
                Case ColKind.Bit : B(1) : B(If(CBool(v), 1, 0))
                Case ColKind.DateTime
                    Dim d = CDate(v)
                    Dim ticks = CInt(Math.Round(d.TimeOfDay.TotalMilliseconds * 0.3))
                    B(8) : I32((d.Date - Epoch).Days) : I32(Math.Min(ticks, 25919999))
                Case ColKind.NVarChar
                    Dim b = Encoding.Unicode.GetBytes(CStr(v))
                    U16(b.Length) : Bytes(b)
                Case ColKind.NVarMax
                    Dim b = Encoding.Unicode.GetBytes(CStr(v))
                    I64(b.Length)
                    If b.Length > 0 Then I32(b.Length) : Bytes(b)
                    I32(0)
            End Select
        Next
    End Sub
End Class
