' TEMPORARY placeholder (stands in for SQL Server's dialect): returns SQL unchanged until the real translator replaces this file.
Public Module Dialect
    Public Sub Prepare(cn As Microsoft.Data.Sqlite.SqliteConnection)
    End Sub
    Public Function Translate(sql As String) As String
        Return sql
    End Function
    Public Function NormalizeLiteral(s As String) As String
        Return s
    End Function
    Public Function CanonicalDate(d As DateTime) As String
        Return d.ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function
End Module
