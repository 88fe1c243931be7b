' Part of the SQL Server stand-in: one TDS client connection, served by its own SQLite connection.
Imports System.Globalization
Imports System.IO
Imports System.Net.Sockets
Imports System.Text
Imports System.Text.RegularExpressions
Imports Microsoft.Data.Sqlite

''' <summary>
''' Serves one client connection. Run reads each TDS message and answers prelogin and login. It runs
''' SQL batches and sp_executesql calls against the session's SQLite connection after Dialect
''' translation. The reply tokens are collected in the session's TdsWriter and sent once per
''' message. Result column types are inferred from SQLite declared types and values.
''' </summary>
Public Class TdsSession
    Private ReadOnly client As TcpClient, id As Integer, stream As NetworkStream
    Private ReadOnly w As New TdsWriter()
    Private cn As SqliteConnection
    Private dbName As String = ""
    Private packetSize As Integer = 4096
    Private Shared ReadOnly Epoch As New Date(1900, 1, 1)

    Public Sub New(client As TcpClient, id As Integer)
        Me.client = client : Me.id = id : stream = client.GetStream()
        client.NoDelay = True
    End Sub

    Public Sub Run()
        Try
            Do
                Dim type, status As Integer
                Dim msg = ReadMessage(type, status)
                If msg Is Nothing Then Exit Do
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10 : If Not Login(msg) Then w.Send(stream, packetSize) : Exit Do
                    Case 1, 3
                        If (status And &H18) <> 0 Then ResetConnection((status And 8) <> 0)
                        If type = 1 Then Batch(msg) Else Rpc(msg)
                    Case 6 : w.Done(&HFD, &H20, 0, 0) ' attention acknowledged
                    Case Else
                        w.ErrorToken(50000, "Unsupported TDS packet type " & type) : w.Done(&HFD, 2, 0, 0)
                End Select
                w.Send(stream, packetSize)
            Loop
        Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is SocketException
        Catch ex As Exception
            Log($"[{id}] session failed: {ex}")
        Finally
            cn?.Dispose()
            client.Close()
        End Try
    End Sub

    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim data As New MemoryStream(), hdr(7) As Byte, first = True
        Do
            If Not ReadFull(hdr) Then Return Nothing
            If first Then type = hdr(0) : status = hdr(1) : first = False
            Dim body((CInt(hdr(2)) << 8 Or hdr(3)) - 9) As Byte
            If Not ReadFull(body) Then Return Nothing
            data.Write(body)
            If (hdr(1) And 1) <> 0 Then Return data.ToArray()
        Loop
    End Function

    Private Function ReadFull(buf As Byte()) As Boolean
        Dim pos = 0
        While pos < buf.Length
            Dim n = stream.Read(buf, pos, buf.Length - pos)
            If n = 0 Then Return False
            pos += n
        End While
        Return True
    End Function

    Private Sub PreLogin()
        ' options VERSION, ENCRYPTION (2 = not supported), INSTOPT (0 = instance ok), THREADID (empty), MARS (off)
        Dim values = {New Byte() {11, 0, 8, &H34, 0, 0}, New Byte() {2}, New Byte() {0}, New Byte() {}, New Byte() {0}}
        Dim offset = values.Length * 5 + 1
        For i = 0 To values.Length - 1
            w.B(i) : w.B(offset >> 8) : w.B(offset) : w.B(0) : w.B(values(i).Length)
            offset += values(i).Length
        Next
        w.B(&HFF)
        For Each v In values : w.Bytes(v) : Next
    End Sub

    Private Function Login(msg As Byte()) As Boolean
        ' Only the database name and requested packet size are read from LOGIN7. The user name and
        ' password are ignored, so any credentials log in, unlike SQL Server, which authenticates
        ' them.
        Dim ib = BitConverter.ToUInt16(msg, 68), cch = BitConverter.ToUInt16(msg, 70)
        Dim db = Encoding.Unicode.GetString(msg, ib, cch * 2)
        ' An empty database name falls back to settleUP, where SQL Server would use the login's
        ' default database.
        If db = "" Then db = "settleUP"
        Try
            cn = OpenDatabase(db)
        Catch ex As Exception
            Log($"[{id}] login to {db} failed: {ex.Message}")
            w.ErrorToken(4060, $"Cannot open database ""{db}"" requested by the login. {ex.Message}")
            w.Done(&HFD, 2, 0, 0)
            Return False
        End Try
        dbName = db
        Dim requested = BitConverter.ToInt32(msg, 8)
        Dim size = If(requested >= 512 AndAlso requested <= 32767, requested, 4096)
        w.EnvChange(1, db, "master")
        w.CollationChange()
        w.EnvChange(2, "us_english", "")
        w.LoginAck()
        w.EnvChange(4, size.ToString(), "4096")
        w.Done(&HFD, 0, 0, 0)
        w.Send(stream, 4096)
        packetSize = size
        Log($"[{id}] login to {db}")
        Return True
    End Function

    ' A pooled connection is reused: roll back what the last user left open (as sp_reset_connection does).
    Private Sub ResetConnection(rollback As Boolean)
        ' Only an open transaction is rolled back. SQL Server's reset also drops temporary tables
        ' and restores session settings, which persist here.
        If rollback AndAlso cn IsNot Nothing AndAlso SQLitePCL.raw.sqlite3_get_autocommit(cn.Handle) = 0 Then
            Using c = cn.CreateCommand()
                c.CommandText = "ROLLBACK"
                c.ExecuteNonQuery()
            End Using
            Log($"[{id}] reset: open transaction rolled back")
        End If
        w.EnvChange(18, "", "")
    End Sub

    Private Sub Batch(msg As Byte())
        Dim p = BitConverter.ToInt32(msg, 0) ' skip ALL_HEADERS
        Execute(Encoding.Unicode.GetString(msg, p, msg.Length - p), New List(Of (String, Object)), False)
    End Sub

    Private Sub Rpc(msg As Byte())
        Dim values As New List(Of (String, Object)), proc As String
        Try
            Dim p = BitConverter.ToInt32(msg, 0) ' skip ALL_HEADERS
            Dim nameLen = BitConverter.ToUInt16(msg, p) : p += 2
            If nameLen = &HFFFF Then
                Dim procId = BitConverter.ToUInt16(msg, p) : p += 2
                proc = If(procId = 10, "sp_executesql", "proc id " & procId)
            Else
                proc = Encoding.Unicode.GetString(msg, p, nameLen * 2) : p += nameLen * 2
            End If
            p += 2 ' option flags
            While p < msg.Length AndAlso msg(p) < &HFE
                Dim n = msg(p)
                Dim name = Encoding.Unicode.GetString(msg, p + 1, n * 2)
                p += 2 + n * 2 ' name, status flags
                values.Add((name, ReadValue(msg, p)))
            End While
        Catch ex As Exception
            Log($"[{id}] ERROR reading RPC: {ex.Message}")
            w.ErrorToken(50000, ex.Message) : w.Done(&HFE, 2, 0, 0)
            Return
        End Try
        ' Only sp_executesql is run; SQL Server would execute any other stored procedure, but here
        ' it gets error 2812.
        If Not proc.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) OrElse values.Count = 0 Then
            Log($"[{id}] ERROR unsupported RPC {proc}")
            w.ErrorToken(2812, $"Could not find stored procedure '{proc}'.") : w.Done(&HFE, 2, 0, 0)
            Return
        End If
        ' The second sp_executesql argument, the parameter declaration string, is skipped.
        ' Parameter types come from the values sent, not from the declarations as in SQL Server.
        Execute(CStr(values(0).Item2), values.Skip(2).ToList(), True)
    End Sub

    ' One RPC parameter value (TYPE_INFO + data) as a .NET value; DBNull for NULL.
    Private Shared Function ReadValue(m As Byte(), ByRef p As Integer) As Object
        Dim t = m(p) : p += 1
        Select Case t
            Case &H26, &H68, &H6D, &H6E, &H6F ' INTN, BITN, FLTN, MONEYN, DATETIMN
                Dim len = m(p + 1) : p += 2
                If len = 0 Then Return DBNull.Value
                Dim a = p : p += len
                Select Case t
                    Case &H26 : Return If(len = 1, CLng(m(a)), If(len = 2, CLng(BitConverter.ToInt16(m, a)), If(len = 4, CLng(BitConverter.ToInt32(m, a)), BitConverter.ToInt64(m, a))))
                    Case &H68 : Return m(a) <> 0
                    Case &H6D : Return If(len = 4, CDbl(BitConverter.ToSingle(m, a)), BitConverter.ToDouble(m, a))
                    Case &H6E : Return If(len = 4, CDec(BitConverter.ToInt32(m, a)), CDec(CLng(BitConverter.ToInt32(m, a)) << 32 Or BitConverter.ToUInt32(m, a + 4))) / 10000D
                    Case Else
                        If len = 4 Then Return Epoch.AddDays(BitConverter.ToUInt16(m, a)).AddMinutes(BitConverter.ToUInt16(m, a + 2))
                        Return Epoch.AddDays(BitConverter.ToInt32(m, a)).AddMilliseconds(Math.Round(BitConverter.ToInt32(m, a + 4) * 10 / 3.0))
                End Select
            Case &H6A, &H6C ' DECIMALN, NUMERICN
                Dim scale = m(p + 2), len = m(p + 3) : p += 4
                If len = 0 Then Return DBNull.Value
                Dim mag(15) As Byte
                Array.Copy(m, p + 1, mag, 0, len - 1)
                Dim d As New Decimal(BitConverter.ToInt32(mag, 0), BitConverter.ToInt32(mag, 4), BitConverter.ToInt32(mag, 8), m(p) = 0, scale)
                p += len
                Return d
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD ' NVARCHAR, NCHAR, VARCHAR, CHAR, VARBINARY, BINARY
                Dim max = BitConverter.ToUInt16(m, p) : p += 2
                If t <> &HA5 AndAlso t <> &HAD Then p += 5 ' collation
                Dim data As New MemoryStream()
                If max = &HFFFF Then ' PLP: total length, then chunks ending with a zero-length one
                    If BitConverter.ToUInt64(m, p) = UInt64.MaxValue Then p += 8 : Return DBNull.Value
                    p += 8
                    Do
                        Dim n = BitConverter.ToInt32(m, p) : p += 4
                        If n = 0 Then Exit Do
                        data.Write(m, p, n) : p += n
                    Loop
                Else
                    Dim n = BitConverter.ToUInt16(m, p) : p += 2
                    If n = &HFFFF Then Return DBNull.Value
                    data.Write(m, p, n) : p += n
                End If
                If t = &HE7 OrElse t = &HEF Then Return Encoding.Unicode.GetString(data.ToArray())
                If t = &HA7 OrElse t = &HAF Then Return Encoding.Latin1.GetString(data.ToArray())
                Return data.ToArray()
            Case &H63, &H23, &H22 ' NTEXT, TEXT, IMAGE (SqlClient sends a statement over 4000 characters as NTEXT)
                p += If(t = &H22, 4, 9) ' max length, collation
                Dim n = BitConverter.ToInt32(m, p) : p += 4
                If n = -1 Then Return DBNull.Value
                p += n
                If t = &H63 Then Return Encoding.Unicode.GetString(m, p - n, n)
                If t = &H23 Then Return Encoding.Latin1.GetString(m, p - n, n)
                Return m.Skip(p - n).Take(n).ToArray()
        End Select
        Throw New NotSupportedException("Unsupported parameter type 0x" & t.ToString("X2"))
    End Function

    ' Runs one batch statement by statement, as SQL Server does: a failing statement sends its error and the batch goes on.
    Private Sub Execute(sql As String, params As List(Of (String, Object)), inProc As Boolean)
        Dim tok = If(inProc, &HFF, &HFD)
        Log($"[{id}] {dbName}: {Shorten(sql)}{String.Concat(params.Select(Function(x) $" {x.Item1}={Shorten(Convert.ToString(x.Item2, CultureInfo.InvariantCulture), 60)}"))}")
        Dim stmts As List(Of String)
        Try
            stmts = Split(Dialect.Translate(sql))
        Catch ex As Exception
            stmts = New List(Of String)
            Fail(ex, sql, tok)
        End Try
        For Each s In stmts
            Try
                RunStatement(s, params, tok)
            Catch ex As Exception
                Fail(ex, s, tok)
            End Try
        Next
        If inProc Then
            ' The return status is always 0, whatever the statements did.
            w.B(&H79) : w.I32(0) ' RETURNSTATUS
            w.Done(&HFE, 0, 0, 0)
        Else
            w.Done(&HFD, 0, 0, 0)
        End If
    End Sub

    Private Sub Fail(ex As Exception, sql As String, tok As Integer)
        Log($"[{id}] ERROR {ex.Message} IN {Shorten(sql)}")
        ' Every statement error carries number 50000, where SQL Server reports each error's own
        ' number and severity.
        w.ErrorToken(50000, ex.Message)
        w.Done(tok, 3, 0, 0) ' MORE | ERROR
    End Sub

    Private Sub RunStatement(sql As String, params As List(Of (String, Object)), tok As Integer)
        Using cmd = cn.CreateCommand()
            cmd.CommandText = sql
            For Each p In params : cmd.Parameters.AddWithValue(p.Item1, Bind(p.Item2)) : Next
            Using r = cmd.ExecuteReader()
                If r.FieldCount = 0 Then
                    Dim cur = Array.IndexOf({"INSERT", "DELETE", "UPDATE"}, Regex.Match(sql, "^\s*(\w+)").Groups(1).Value.ToUpperInvariant())
                    If Regex.IsMatch(sql, "^\s*REPLACE\b", RegexOptions.IgnoreCase) Then cur = 0
                    If cur >= 0 Then w.Done(tok, &H11, &HC3 + cur, Math.Max(r.RecordsAffected, 0)) Else w.Done(tok, 1, 0, 0)
                    Return
                End If
                Dim n = r.FieldCount, names(n - 1) As String, decl(n - 1) As String, kinds(n - 1) As ColKind
                For i = 0 To n - 1
                    names(i) = r.GetName(i) : decl(i) = r.GetDataTypeName(i).ToUpperInvariant()
                Next
                Dim rows As New List(Of Object())
                While r.Read()
                    Dim v(n - 1) As Object
                    r.GetValues(v)
                    rows.Add(v)
                End While
                For i = 0 To n - 1
                    Dim c = i
                    kinds(c) = KindOf(decl(c), rows, c)
                    For Each row In rows : row(c) = ConvertValue(kinds(c), row(c)) : Next
                    If kinds(c) = ColKind.Int AndAlso rows.Any(Function(x) x(c) IsNot Nothing AndAlso (CLng(x(c)) > Integer.MaxValue OrElse CLng(x(c)) < Integer.MinValue)) Then kinds(c) = ColKind.BigInt
                    If kinds(c) = ColKind.NVarChar AndAlso rows.Any(Function(x) x(c) IsNot Nothing AndAlso CStr(x(c)).Length > 4000) Then kinds(c) = ColKind.NVarMax
                Next
                w.ColMetadata(names, kinds)
                For Each row In rows : w.Row(kinds, row) : Next
                w.Done(tok, &H11, &HC1, rows.Count)
            End Using
        End Using
    End Sub

    Private Shared Function Bind(v As Object) As Object
        If TypeOf v Is String Then Return Dialect.NormalizeLiteral(CStr(v))
        If TypeOf v Is Date Then Return Dialect.CanonicalDate(CDate(v))
        If TypeOf v Is Decimal Then Return CDbl(v)
        If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
        Return v
    End Function

    ' The TDS type of a result column: from its declared SQLite type, or, for expressions (reported as a storage class), from its values.
    Private Shared Function KindOf(decl As String, rows As List(Of Object()), i As Integer) As ColKind
        Select Case decl
            Case "INTEGER", "REAL", "TEXT", "BLOB"
                If rows.Any(Function(x) TypeOf x(i) Is String OrElse TypeOf x(i) Is Byte()) Then Return ColKind.NVarChar
                If rows.Any(Function(x) TypeOf x(i) Is Double) Then Return ColKind.Float
                If rows.Any(Function(x) TypeOf x(i) Is Long) Then Return ColKind.Int
                Return If(decl = "INTEGER", ColKind.Int, If(decl = "REAL", ColKind.Float, ColKind.NVarChar))
        End Select
        If decl.StartsWith("DATE") OrElse decl = "SMALLDATETIME" Then Return ColKind.DateTime
        If decl = "BIT" Then Return ColKind.Bit
        If decl.Contains("BIGINT") Then Return ColKind.BigInt
        If decl.Contains("INT") Then Return ColKind.Int
        ' DECIMAL and NUMERIC columns are given the Money kind, unlike SQL Server, which reports
        ' them as decimal or numeric with their declared precision and scale.
        If decl.Contains("MONEY") OrElse decl.StartsWith("DEC") OrElse decl.StartsWith("NUMERIC") Then Return ColKind.Money
        If decl.Contains("FLOAT") OrElse decl.Contains("DOUBLE") Then Return ColKind.Float
        Return ColKind.NVarChar
    End Function

    Private Shared Function ConvertValue(kind As ColKind, v As Object) As Object
        If v Is DBNull.Value Then Return Nothing
        If kind = ColKind.DateTime Then Return ParseDate(v)
        If kind = ColKind.NVarChar Then Return Convert.ToString(v, CultureInfo.InvariantCulture)
        If (kind = ColKind.Int OrElse kind = ColKind.BigInt) AndAlso TypeOf v Is Long Then Return v
        Dim d As Double, s = TryCast(v, String)
        If TypeOf v Is Long OrElse TypeOf v Is Double Then
            d = CDbl(v)
        ElseIf s Is Nothing Then
            Return Nothing
        ElseIf s.Trim() = "" OrElse s.Trim().Equals("false", StringComparison.OrdinalIgnoreCase) Then
            d = 0
        ElseIf s.Trim().Equals("true", StringComparison.OrdinalIgnoreCase) Then
            d = 1
        ElseIf Not Double.TryParse(s, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then
            Return Nothing
        End If
        Select Case kind
            Case ColKind.Float : Return d
            Case ColKind.Money : Return CDec(d)
            Case ColKind.Bit : Return d <> 0
            Case Else : Return CLng(Math.Truncate(d))
        End Select
    End Function

    Private Shared ReadOnly DateFormats As String() = {"yyyy-M-d H:m:s.FFFFFFF", "yyyy-M-d H:m:s", "yyyy-M-d H:m", "yyyy-M-d", "yyyy-M-dTH:m:s.FFFFFFF", "yyyy-M-dTH:m:s", "H:m:s", "H:m"}

    Private Shared Function ParseDate(v As Object) As Object
        Dim s = TryCast(v, String), d As Date
        If s Is Nothing Then Return Nothing
        If Not Date.TryParseExact(s.Trim(), DateFormats, CultureInfo.InvariantCulture, DateTimeStyles.NoCurrentDateDefault, d) AndAlso
           Not Date.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.NoCurrentDateDefault, d) Then Return Nothing
        If d.Year = 1 Then d = d.AddYears(1899) ' time only: SQL Server's day 0
        Return If(d.Year < 1753, Nothing, CObj(d))
    End Function

    ' Splits translated SQL into single statements (sqlite3_complete decides where one ends).
    Private Shared Function Split(sql As String) As List(Of String)
        Dim list As New List(Of String), start = 0
        For i = 0 To sql.Length - 1
            If sql(i) = ";"c AndAlso SQLitePCL.raw.sqlite3_complete(sql.Substring(start, i - start + 1)) <> 0 Then
                Dim s = sql.Substring(start, i - start + 1)
                If s.Trim().Length > 1 Then list.Add(s)
                start = i + 1
            End If
        Next
        If sql.Substring(start).Trim() <> "" Then list.Add(sql.Substring(start))
        Return list
    End Function

    Private Shared Function Shorten(s As String, Optional max As Integer = 300) As String
        s = Regex.Replace(If(s, ""), "\s+", " ").Trim()
        Return If(s.Length > max, s.Substring(0, max) & "...", s)
    End Function
End Class
