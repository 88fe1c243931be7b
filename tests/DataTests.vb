Imports VelteVan.Module1

' The programs' own numbering in Module1: Generate_ID, Generate_Nomor and Generate_DetailID, on the rows
' their tables hold. Rows written here are deleted again.
<Collection("db")>
Public Class DataTests
    Private ReadOnly conn As New ADODB.Connection

    Public Sub New(db As Db)
        conn.ConnectionString = "Driver={SQL Server};Server=" & IPServer & "\SQLEXPRESS;Database=settleUP;User Id=root;Password=x;"
        conn.Open()
    End Sub

    ' Generate_ID counts on from the GID's highest number (GID-001, GID-002, ...), Generate_DetailID from the
    ' highest numeric id.
    <Fact>
    Public Sub GenerateIdAndDetailIdCountOnFromTheHighest()
        Dim id = Generate_ID(conn, "Supplier")
        Pos.Exec("INSERT INTO Supplier (Supplier_ID, Nama) VALUES (@p1, @p2)", id, "Tests " & id)
        Dim detail = Generate_DetailID(conn, "LOG")
        Pos.Exec("INSERT INTO LOG VALUES (@p1, 'Row', 'Tester', '1999-3-4', '9:5:7', 'DataTests', 'DataTests')", detail)
        Try
            Assert.Matches("^" & GID & "-\d{3,}$", id)
            Assert.Equal(CInt(id.Substring(2)) + 1, CInt(Generate_ID(conn, "Supplier").Substring(2)))
            Assert.Equal(detail + 1, Generate_DetailID(conn, "LOG"))
        Finally
            Pos.Exec("DELETE FROM Supplier WHERE Supplier_ID = @p1", id)
            Pos.Exec("DELETE FROM LOG WHERE LOG_ID = @p1", detail)
        End Try
    End Sub

    ' Generate_Nomor numbers over the year through TOP 1 ... ORDER BY CAST(SUBSTRING(id,8,10) AS DECIMAL): the
    ' highest counter of any month counts, not the last id as text, and the month of the date given is written.
    <Fact>
    Public Sub GenerateNomorCountsOnOverTheYear()
        Dim clear = "DELETE FROM Pengeluaran WHERE Pengeluaran_ID LIKE @p1 OR Pengeluaran_ID LIKE @p2"
        Pos.Exec(clear, GID & "P99%", GID & "P98%")
        Try
            Assert.Equal(GID & "P9902.00001", Generate_Nomor(conn, #2/1/1999#, "PENGELUARAN", "P"))
            For Each id In {"P9903.00005", "P9902.00010", "P9911.00002", "P9805.00042"}
                Pos.Exec("INSERT INTO Pengeluaran (Pengeluaran_ID, Tanggal) VALUES (@p1, '1999-1-1')", GID & id)
            Next
            Assert.Equal(GID & "P9912.00011", Generate_Nomor(conn, #12/31/1999#, "PENGELUARAN", "P"))
            Assert.Equal(GID & "P9801.00043", Generate_Nomor(conn, #1/2/1998#, "Pengeluaran", "P"))
        Finally
            Pos.Exec(clear, GID & "P99%", GID & "P98%")
        End Try
    End Sub
End Class
