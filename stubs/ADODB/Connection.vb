' Stand-in for ADODB (COM, absent under Mono): a Connection hands its SQL to System.Data.SqlClient
' on one physical SqlConnection, so transactions sent as SQL text carry over between calls.
' A Jet connection with "Extended Properties=Excel 8.0" writes an .xls workbook instead.
Imports System.Data.SqlClient
Imports System.IO

Public Class Connection
    Public Property ConnectionString As String = ""
    Friend Sql As SqlConnection
    Private excel As JetExcel

    Public Sub Open()
        Dim keys = ParseConnectionString(ConnectionString)
        If Key(keys, "provider").ToLowerInvariant().Contains("jet") AndAlso Key(keys, "extended properties").ToLowerInvariant().Contains("excel") Then
            excel = New JetExcel(Key(keys, "data source"))
            Return
        End If
        If Key(keys, "dsn") <> "" Then keys = ReadDsn(Key(keys, "dsn"))
        ' Only the server, database, user and password keys reach SqlClient, so any other key,
        ' such as integrated security or a timeout, is dropped, where ADO passes the whole string
        ' to the provider.
        Dim b As New SqlConnectionStringBuilder()
        b.DataSource = First(keys, "server", "data source", "address")
        b.InitialCatalog = First(keys, "database", "initial catalog")
        b.UserID = First(keys, "user id", "uid", "user", "username")
        b.Password = First(keys, "password", "pwd")
        b.Pooling = False
        Sql = New SqlConnection(b.ConnectionString)
        Sql.Open()
    End Sub

    ''' <summary>
    ''' Runs the text as a non-query and returns nothing, where ADO's Connection.Execute returns a
    ''' Recordset holding any rows the statement yields.
    ''' </summary>
    Public Sub Execute(CommandText As String)
        If excel IsNot Nothing Then
            excel.Execute(CommandText)
            Return
        End If
        Using cmd = NewCommand(CommandText)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function BeginTrans() As Integer
        Execute("BEGIN TRANSACTION")
        Return 1
    End Function

    Public Sub CommitTrans()
        Execute("COMMIT TRANSACTION")
    End Sub

    Public Sub RollbackTrans()
        Execute("ROLLBACK TRANSACTION")
    End Sub

    Public Sub Close()
        If excel IsNot Nothing Then
            excel.Save()
            excel = Nothing
        End If
        If Sql IsNot Nothing Then
            Sql.Close()
            Sql = Nothing
        End If
    End Sub

    Friend Function NewCommand(text As String) As SqlCommand
        If Sql Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        Dim cmd = Sql.CreateCommand()
        cmd.CommandText = text
        Return cmd
    End Function

    ' ODBC-style "key=value;" pairs; a value may be wrapped in braces.
    Private Shared Function ParseConnectionString(s As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim i = 0
        While i < s.Length
            Dim eq = s.IndexOf("="c, i)
            If eq < 0 Then Exit While
            Dim key = s.Substring(i, eq - i).Trim()
            Dim j = eq + 1
            Dim value As String
            If j < s.Length AndAlso s(j) = "{"c Then
                Dim close = s.IndexOf("}"c, j)
                If close < 0 Then close = s.Length - 1
                value = s.Substring(j + 1, close - j - 1)
                j = s.IndexOf(";"c, close)
                If j < 0 Then j = s.Length
            Else
                Dim semi = s.IndexOf(";"c, j)
                If semi < 0 Then semi = s.Length
                value = s.Substring(j, semi - j).Trim()
                j = semi
            End If
            If key <> "" Then d(key) = value
            i = j + 1
        End While
        Return d
    End Function

    ' A DSN is looked up as unixODBC does with a local file: section [name] of odbc.ini in the
    ' current directory.
    Private Shared Function ReadDsn(name As String) As Dictionary(Of String, String)
        Dim d As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim file = Path.Combine(Directory.GetCurrentDirectory(), "odbc.ini")
        If Not System.IO.File.Exists(file) Then Throw New Exception("[Microsoft][ODBC Driver Manager] Data source name not found and no default driver specified (" & name & ")")
        Dim inSection = False
        For Each raw In System.IO.File.ReadAllLines(file)
            Dim line = raw.Trim()
            If line = "" OrElse line.StartsWith(";") OrElse line.StartsWith("#") Then Continue For
            If line.StartsWith("[") Then
                inSection = String.Equals(line.Trim("["c, "]"c).Trim(), name, StringComparison.OrdinalIgnoreCase)
            ElseIf inSection AndAlso line.Contains("=") Then
                Dim eq = line.IndexOf("="c)
                d(line.Substring(0, eq).Trim()) = line.Substring(eq + 1).Trim()
            End If
        Next
        If d.Count = 0 Then Throw New Exception("[Microsoft][ODBC Driver Manager] Data source name not found and no default driver specified (" & name & ")")
        Return d
    End Function

    Private Shared Function Key(d As Dictionary(Of String, String), name As String) As String
        Dim v As String = Nothing
        If d.TryGetValue(name, v) Then Return v
        Return ""
    End Function

    Private Shared Function First(d As Dictionary(Of String, String), ParamArray keys() As String) As String
        For Each k In keys
            If Key(d, k) <> "" Then Return Key(d, k)
        Next
        Return ""
    End Function
End Class
