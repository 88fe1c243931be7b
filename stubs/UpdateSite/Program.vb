' Stands in for the update web site (https://updates.example/) that VelteVan's FormProgress asks for
' Permission.txt, Version.txt, settleUP.rar, Build.txt and SU.osn: serves the files of one folder on
' http://127.0.0.1:<port>/ and writes each request's path to stdout. Permission.txt, the maker's list of
' the stores allowed to receive updates, is answered by the stand-in itself with a list naming no store,
' whatever the folder holds.
' Usage: UpdateSite [<folder>] [<port>]   (defaults: the current folder, 18080)
Imports System.IO
Imports System.Net

Module Program
    Sub Main(args As String())
        Dim folder = Path.GetFullPath(If(args.Length > 0, args(0), "."))
        Dim port = If(args.Length > 1, Integer.Parse(args(1)), 18080)
        Dim listener As New HttpListener()
        listener.Prefixes.Add($"http://127.0.0.1:{port}/")
        listener.Start()
        Console.WriteLine($"update site http://127.0.0.1:{port}/ serving {folder}")
        While True
            Dim ctx = listener.GetContext()
            Dim name = Uri.UnescapeDataString(ctx.Request.Url.AbsolutePath).TrimStart("/"c)
            Dim file = Path.GetFullPath(Path.Combine(folder, name))
            Dim body As Byte() = {}
            Dim status = 200
            If name.Equals("Permission.txt", StringComparison.OrdinalIgnoreCase) Then
                ' the list of stores allowed to update: empty
            ElseIf file.StartsWith(folder & Path.DirectorySeparatorChar) AndAlso IO.File.Exists(file) Then
                body = IO.File.ReadAllBytes(file)
            Else
                status = 404
            End If
            Console.WriteLine($"{ctx.Request.HttpMethod} {ctx.Request.Url.AbsolutePath} {status} {body.Length}")
            Try
                ctx.Response.StatusCode = status
                ctx.Response.ContentLength64 = body.Length
                ctx.Response.OutputStream.Write(body, 0, body.Length)
                ctx.Response.Close()
            Catch ex As HttpListenerException
                Console.WriteLine($"  client went away: {ex.Message}")
            End Try
        End While
    End Sub
End Module
