' Stand-in for Windows Explorer (explorer.exe), started by NorroRel's FormSynchron as
' Process.Start("explorer.exe", folder) to show the exported workbook. It opens no window: it appends
' the folder it was asked to open, as one line, to explorer.txt in the current directory (or in the
' folder named by EXPLORER_OUT).
Imports System.IO

Module Program
    Sub Main(args As String())
        Dim folder = Environment.GetEnvironmentVariable("EXPLORER_OUT")
        If String.IsNullOrEmpty(folder) Then folder = Directory.GetCurrentDirectory()
        File.AppendAllText(Path.Combine(folder, "explorer.txt"), String.Join(" ", args) & vbLf)
    End Sub
End Module
