Imports VelteVan.Module1

' The programs' own data helpers (Module1) through the ADODB replacement and the SQL Server stand-in.
<Collection("db")>
Public Class DataTests
    Private ReadOnly conn As New ADODB.Connection

    Public Sub New(db As Db)
        conn.ConnectionString = "Driver={SQL Server};Server=" & IPServer & "\SQLEXPRESS;Database=settleUP;User Id=root;Password=x;"
        conn.Open()
    End Sub

    <Fact>
    Public Sub ExecuteQueryCommitsAndGenerateIdCountsOn()
        Dim id = Generate_ID(conn, "Supplier")
        ExecuteQuery(conn, "INSERT INTO Supplier (Supplier_ID, Nama) VALUES ('" & id & "', 'Tests " & id & "')")
        Dim rs As ADODB.Recordset = Nothing
        SQLCommand(conn, rs, "SELECT Nama FROM Supplier WHERE Supplier_ID = '" & id & "'")
        Assert.Equal("Tests " & id, rs!Nama & "")
        Dim nextId = Generate_ID(conn, "Supplier")
        Assert.Equal(CInt(id.Substring(2)) + 1, CInt(nextId.Substring(2)))
        Assert.Equal(id, Set_Supplier_ID(conn, "tests " & id))
    End Sub
End Class
