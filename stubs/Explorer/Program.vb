' Stand-in for Windows Explorer (explorer.exe), started by NorroRel's FormSynchron as
' Process.Start("explorer.exe", folder) to show the exported workbook. It opens no window: it appends
' the folder it was asked to open, as one line, to explorer.txt in the current directory.
Imports System.IO

Module Program
    Sub Main(args As String())
        File.AppendAllText("explorer.txt", String.Join(" ", args) & vbLf)
    End Sub
End Module
