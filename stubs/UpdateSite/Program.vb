' Stands in for the update web site (https://updates.example/) that VelteVan's FormProgress asks first for
' Permission.txt, the maker's list of the stores allowed to receive updates: on http://127.0.0.1:<port>/ it
' answers that list naming no store, so no other file is ever asked for (any other path is 404), and writes
' each request's path to stdout.
' Usage: UpdateSite [<port>]   (default 18080)
Imports System.Net

Module Program
    Sub Main(args As String())
        Dim port = If(args.Length > 0, Integer.Parse(args(0)), 18080)
        Dim listener As New HttpListener()
        listener.Prefixes.Add($"http://127.0.0.1:{port}/")
        listener.Start()
        Console.WriteLine($"update site http://127.0.0.1:{port}/")
        While True
            Dim ctx = listener.GetContext()
            Dim name = Uri.UnescapeDataString(ctx.Request.Url.AbsolutePath).TrimStart("/"c)
            Dim body As Byte() = {}
            Dim status = 200
            ' Permission.txt, the list of stores allowed to update, is empty
            If Not name.Equals("Permission.txt", StringComparison.OrdinalIgnoreCase) Then status = 404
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
