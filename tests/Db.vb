Imports System.Net.Sockets

' Test fixture: starts the SQL Server stand-in on a fresh data folder when none listens on 1433, and
' makes a run folder (connect.osn, odbc.ini from 001_VelteVan/run) the current directory, as the programs have it.
Public Class Db
    Implements IDisposable

    Public Shared ReadOnly Root As String = FindRoot()
    ''' <summary>
    ''' Each test process gets its own folder, named by its process id. The server's data folder
    ''' sits beside it, with "-data" appended.
    ''' </summary>
    Public Shared ReadOnly RunFolder As String = Path.Combine(Path.GetTempPath(), "settleup-tests-" & Process.GetCurrentProcess().Id)
    Private server As Process

    Public Sub New()
        If Not Listening() Then
            Dim data = RunFolder & "-data"
            ' The server is started only when nothing answers on 1433. Both paths are wrapped in
            ' quotes, so a space in either path stays inside one argument.
            server = Process.Start(New ProcessStartInfo("dotnet", """" & Path.Combine(Root, "stubs/SqlServer/bin/Debug/net10.0/SqlServer.dll") & """ """ & data & """") With {.UseShellExecute = False})
            Dim until = Date.Now.AddSeconds(30)
            While Not Listening() AndAlso Date.Now < until
                Threading.Thread.Sleep(200)
            End While
        End If
        Directory.CreateDirectory(RunFolder)
        For Each f In {"connect.osn", "odbc.ini"}
            File.Copy(Path.Combine(Root, "001_VelteVan/run", f), Path.Combine(RunFolder, f), True)
        Next
        Environment.CurrentDirectory = RunFolder
        VelteVan.Module1.Set_Connection()
    End Sub

    Private Shared Function Listening() As Boolean
        Try
            Using c As New TcpClient("127.0.0.1", 1433)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' CallerFilePath fills here with this source file's path at compile time. Two GetDirectoryName
    ''' steps then climb to the folder above tests: /src/app/tests/Db.vb gives /src/app.
    ''' </summary>
    Private Shared Function FindRoot(<Runtime.CompilerServices.CallerFilePath> Optional here As String = "") As String
        Return Path.GetDirectoryName(Path.GetDirectoryName(here))
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' server stays Nothing when a listener was already there, so only a process this fixture
        ' started is killed.
        If server IsNot Nothing Then server.Kill()
    End Sub
End Class

''' <summary>
''' xUnit builds one Db for all classes marked Collection("db"), shares it among them and disposes
''' it after the last one.
''' </summary>
<CollectionDefinition("db")>
Public Class DbCollection
    Implements ICollectionFixture(Of Db)
End Class
