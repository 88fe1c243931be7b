' Printer stand-in for the project's missing RawPrinterHelper, whose real work is a raw Win32 print
' job: each call writes the text as a new file under printers\<printer name>\ in the current
' directory (printers\default\ when no name is given).
Public Class RawPrinterHelper
    Private Shared jobs As Integer

    Public Shared Function SendStringToPrinter(ByVal printerName As String, ByVal text As String) As Boolean
        If String.IsNullOrEmpty(printerName) Then printerName = "default"
        Dim folder As String = IO.Path.Combine("printers", printerName.Replace("\", "_").Replace("/", "_"))
        IO.Directory.CreateDirectory(folder)
        Dim file As String
        Do
            jobs += 1
            file = IO.Path.Combine(folder, Now.ToString("yyyyMMdd-HHmmss-fff") & "-label-" & jobs & ".txt")
        Loop While IO.File.Exists(file)
        IO.File.WriteAllText(file, text)
        Return True
    End Function
End Class
