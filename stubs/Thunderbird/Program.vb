' Stand-in for Thunderbird (the mail program), started by VelteVan's end-of-day mail and NorroRel's
' FormSynchron as "thunderbird.exe -compose "to=...,subject=...,body=...,attachment=..."". It sends
' nothing: it appends what it was asked to compose, as one line, to thunderbird.txt in the current
' directory: to, subject, body (line breaks as \n) and attachments, separated by tabs.
Imports System.IO

Module Program
    Sub Main(args As String())
        Dim compose = ""
        For i = 0 To args.Length - 2
            If args(i).TrimStart("-"c, "/"c).ToLower() = "compose" Then compose = args(i + 1)
        Next
        Dim fields As New Dictionary(Of String, String)
        For Each part In Split_Fields(compose)
            Dim eq = part.IndexOf("="c)
            If eq > 0 Then fields(part.Substring(0, eq).Trim().ToLower()) = Unquote(part.Substring(eq + 1))
        Next
        Dim line = String.Join(vbTab, From k In {"to", "subject", "body", "attachment"}
                                      Select k & "=" & If(fields.ContainsKey(k), fields(k), "").Replace(vbCr, "").Replace(vbLf, "\n").Replace(vbTab, " "))
        File.AppendAllText("thunderbird.txt", line & vbLf)
    End Sub

    ' Splits "a='x,y',b=z" at the commas outside single quotes, as Thunderbird reads -compose.
    Function Split_Fields(ByVal s As String) As List(Of String)
        Dim parts As New List(Of String)
        Dim start = 0, quoted = False
        For i = 0 To s.Length - 1
            If s(i) = "'"c Then quoted = Not quoted
            If s(i) = ","c AndAlso Not quoted Then
                parts.Add(s.Substring(start, i - start))
                start = i + 1
            End If
        Next
        parts.Add(s.Substring(start))
        Return parts
    End Function

    Function Unquote(ByVal s As String) As String
        s = s.Trim()
        If s.Length >= 2 AndAlso s.StartsWith("'") AndAlso s.EndsWith("'") Then s = s.Substring(1, s.Length - 2)
        Return s
    End Function
End Module
