' Stand-in for ADODB (COM, absent under Mono): Jet's Excel 8.0 provider. CREATE TABLE adds a
' sheet with a header row of column names, INSERT INTO adds a row; Close writes the .xls (NPOI).
Imports System.IO
Imports System.Globalization
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Friend Class JetExcel
    Private ReadOnly file As String
    Private ReadOnly book As New HSSFWorkbook()
    Private ReadOnly numeric As New Dictionary(Of String, List(Of Boolean))(StringComparer.OrdinalIgnoreCase)

    Sub New(dataSource As String)
        file = dataSource.Replace("\"c, Path.DirectorySeparatorChar)
    End Sub

    Sub Execute(sql As String)
        Dim s = sql.Trim()
        Dim open = s.IndexOf("("c)
        If s.StartsWith("CREATE TABLE", StringComparison.OrdinalIgnoreCase) Then
            Dim name = Unbracket(s.Substring(12, open - 12))
            Dim sheet = book.CreateSheet(name)
            Dim header = sheet.CreateRow(0)
            Dim kinds As New List(Of Boolean)
            For Each def In SplitList(s.Substring(open + 1, s.LastIndexOf(")"c) - open - 1))
                Dim d = def.Trim()
                Dim cut = If(d.StartsWith("["), d.IndexOf("]"c) + 1, d.IndexOfAny({" "c, vbTab(0)}))
                header.CreateCell(kinds.Count).SetCellValue(Unbracket(d.Substring(0, cut)))
                Dim type = d.Substring(cut).Trim().ToLowerInvariant()
                kinds.Add(type <> "" AndAlso {"double", "int", "integer", "long", "short", "single", "float", "real", "currency", "money", "decimal", "numeric", "byte"}.Any(Function(t) type.StartsWith(t)))
            Next
            numeric(name) = kinds
        ElseIf s.StartsWith("INSERT INTO", StringComparison.OrdinalIgnoreCase) Then
            Dim values = s.IndexOf("VALUES", StringComparison.OrdinalIgnoreCase)
            Dim name = Unbracket(s.Substring(11, Math.Min(If(open < 0, values, open), values) - 11))
            Dim sheet = book.GetSheet(name)
            If sheet Is Nothing Then Throw New Exception("The Microsoft Jet database engine could not find the object '" & name & "'.")
            Dim columns As New List(Of Integer)
            If open >= 0 AndAlso open < values Then
                Dim header = sheet.GetRow(0)
                For Each c In SplitList(s.Substring(open + 1, s.IndexOf(")"c) - open - 1))
                    Dim col = Unbracket(c)
                    Dim at = -1
                    For k = 0 To header.LastCellNum - 1
                        If String.Equals(header.GetCell(k).StringCellValue, col, StringComparison.OrdinalIgnoreCase) Then at = k
                    Next
                    If at < 0 Then Throw New Exception("The INSERT INTO statement contains the following unknown field name: '" & col & "'.")
                    columns.Add(at)
                Next
            End If
            Dim vopen = s.IndexOf("("c, values)
            Dim items = SplitList(s.Substring(vopen + 1, s.LastIndexOf(")"c) - vopen - 1))
            Dim kinds = numeric(name)
            If items.Count <> If(columns.Count > 0, columns.Count, kinds.Count) Then Throw New Exception("Number of query values and destination fields are not the same.")
            Dim row = sheet.CreateRow(sheet.LastRowNum + 1)
            For i = 0 To items.Count - 1
                Dim col = If(columns.Count > 0, columns(i), i)
                Dim item = items(i).Trim()
                Dim d As Double
                If item.Equals("NULL", StringComparison.OrdinalIgnoreCase) Then Continue For
                Dim text = If(item.StartsWith("'"), item.Substring(1, item.Length - 2).Replace("''", "'"), item)
                If col < kinds.Count AndAlso kinds(col) AndAlso Double.TryParse(text, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then
                    row.CreateCell(col).SetCellValue(d)
                Else
                    row.CreateCell(col).SetCellValue(text)
                End If
            Next
        Else
            ' Any statement other than CREATE TABLE or INSERT INTO ends here, where Jet's Excel
            ' provider also runs SELECT and UPDATE against a sheet.
            Throw New Exception("Invalid SQL statement; expected 'DELETE', 'INSERT', 'PROCEDURE', 'SELECT', or 'UPDATE'.")
        End If
    End Sub

    Sub Save()
        ' FileMode.Create replaces any workbook already at the path, so its earlier sheets are
        ' lost, where Jet adds the new sheet to the existing workbook.
        Using f As New FileStream(file, FileMode.Create, FileAccess.Write)
            book.Write(f)
        End Using
    End Sub

    Private Shared Function Unbracket(s As String) As String
        Return s.Trim().TrimStart("["c).TrimEnd("]"c).Trim()
    End Function

    ' Splits on commas outside quotes, brackets and parentheses.
    Private Shared Function SplitList(s As String) As List(Of String)
        Dim parts As New List(Of String)
        Dim start = 0, depth = 0
        Dim quote As Char = Nothing
        For i = 0 To s.Length - 1
            Dim c = s(i)
            If quote <> Nothing Then
                If c = quote Then quote = Nothing
            ElseIf c = "'"c Then
                quote = "'"c
            ElseIf c = "["c Then
                quote = "]"c
            ElseIf c = "("c Then
                depth += 1
            ElseIf c = ")"c Then
                depth -= 1
            ElseIf c = ","c AndAlso depth = 0 Then
                parts.Add(s.Substring(start, i - start))
                start = i + 1
            End If
        Next
        parts.Add(s.Substring(start))
        Return parts
    End Function
End Class
