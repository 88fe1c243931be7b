' Stands in for Microsoft SQL Server (instance SQLEXPRESS, database settleUP) and for the Jet/Access OTemp data source:
' a TDS server on 127.0.0.1:1433 and a SQL Browser answer on UDP 1434, storing everything in SQLite.
' Usage: SqlServer <data folder> [<schema folder db/>]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports Microsoft.Data.Sqlite

''' <summary>
''' Accepts TDS clients on loopback port 1433, each served by a TdsSession on its own thread, while
''' a background thread answers SQL Browser requests on UDP 1434. Each database is a SQLite file
''' built from db/&lt;name&gt;.sql on first open, and OTemp is in-memory SQLite kept alive by one
''' connection held open.
''' </summary>
Module Program
    Public DataDir, SchemaDir As String
    Private ReadOnly CreateLock As New Object
    Private OTempKeeper As SqliteConnection
    Private Const OTempSource = "Data Source=file:OTemp?mode=memory&cache=shared;Pooling=False"

    Sub Main(args As String())
        DataDir = Path.GetFullPath(If(args.Length > 0, args(0), "sqldata"))
        Directory.CreateDirectory(DataDir)
        SchemaDir = If(args.Length > 1, args(1), FindSchemaDir())
        Log($"data {DataDir}, schema {SchemaDir}")
        Dim udp As New Thread(AddressOf Browser) With {.IsBackground = True}
        udp.Start()
        Dim listener As New TcpListener(IPAddress.Loopback, 1433)
        listener.Start()
        Log("listening on 127.0.0.1:1433 (TDS) and UDP 1434 (browser, instance SQLEXPRESS)")
        Dim n = 0
        Do
            Dim client = listener.AcceptTcpClient()
            n += 1
            Dim s As New TdsSession(client, n)
            Dim t As New Thread(AddressOf s.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    Private Function FindSchemaDir() As String
        For Each start In {AppContext.BaseDirectory, Directory.GetCurrentDirectory()}
            Dim d = New DirectoryInfo(start)
            While d IsNot Nothing
                If File.Exists(Path.Combine(d.FullName, "settleUP.sln")) AndAlso Directory.Exists(Path.Combine(d.FullName, "db")) Then Return Path.Combine(d.FullName, "db")
                d = d.Parent
            End While
        Next
        Return Path.Combine(Directory.GetCurrentDirectory(), "db")
    End Function

    Public Sub Log(s As String)
        Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") & " " & s)
    End Sub

    ' Opens a session's own connection to the named database, creating the database from db/<name>.sql the first time.
    Public Function OpenDatabase(name As String) As SqliteConnection
        Dim isTemp = String.Equals(name, "OTemp", StringComparison.OrdinalIgnoreCase)
        Dim source = If(isTemp, OTempSource, "Data Source=" & Path.Combine(DataDir, name & ".db") & ";Pooling=False")
        SyncLock CreateLock
            If isTemp AndAlso OTempKeeper Is Nothing Then
                OTempKeeper = New SqliteConnection(OTempSource)
                OTempKeeper.Open()
                Dialect.Prepare(OTempKeeper)
                RunSchema(OTempKeeper, "OTemp")
            ElseIf Not isTemp AndAlso Not File.Exists(Path.Combine(DataDir, name & ".db")) Then
                Try
                    Using cn As New SqliteConnection(source)
                        cn.Open()
                        Dialect.Prepare(cn)
                        Using c = cn.CreateCommand()
                            c.CommandText = "PRAGMA journal_mode=WAL"
                            c.ExecuteNonQuery()
                        End Using
                        RunSchema(cn, name)
                    End Using
                Catch
                    File.Delete(Path.Combine(DataDir, name & ".db"))
                    Throw
                End Try
            End If
        End SyncLock
        Dim conn As New SqliteConnection(source)
        conn.Open()
        Dialect.Prepare(conn)
        Return conn
    End Function

    Private Sub RunSchema(cn As SqliteConnection, name As String)
        Dim file = Path.Combine(SchemaDir, name & ".sql")
        If Not IO.File.Exists(file) Then
            Log($"database {name} created empty (no {file})")
            Return
        End If
        Using c = cn.CreateCommand()
            c.CommandText = Dialect.Translate(IO.File.ReadAllText(file))
            c.ExecuteNonQuery()
        End Using
        Log($"database {name} created from {file}")
    End Sub

    ' SQL Browser: tells SqlClient which TCP port instance SQLEXPRESS listens on.
    Private Sub Browser()
        Try
            Using udp As New UdpClient(New IPEndPoint(IPAddress.Loopback, 1434))
                Dim answer = $"ServerName;{Dns.GetHostName()};InstanceName;SQLEXPRESS;IsClustered;No;Version;11.0.2100.60;tcp;1433;;"
                Dim data = Text.Encoding.ASCII.GetBytes(answer)
                Dim reply = New Byte() {5, CByte(data.Length And 255), CByte(data.Length >> 8)}.Concat(data).ToArray()
                Do
                    Dim from As New IPEndPoint(IPAddress.Any, 0)
                    Dim req = udp.Receive(from)
                    If req.Length = 0 Then Continue Do
                    Dim inst = Text.Encoding.ASCII.GetString(req, 1, req.Length - 1).TrimEnd(ChrW(0))
                    If req(0) = 2 OrElse req(0) = 3 OrElse (req(0) = 4 AndAlso inst.Equals("SQLEXPRESS", StringComparison.OrdinalIgnoreCase)) Then
                        udp.Send(reply, reply.Length, from)
                    End If
                Loop
            End Using
        Catch ex As Exception
            Log("browser stopped: " & ex.Message)
        End Try
    End Sub
End Module
