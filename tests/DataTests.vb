Imports VelteVan.Module1

' The programs' own data helpers (Module1) through the ADODB replacement and the SQL Server stand-in.
' Rows written here carry Tag (ids never start with GID, so Generate_ID's CAST never meets them) or year 1999.
<Collection("db")>
Public Class DataTests
    Private ReadOnly conn As New ADODB.Connection
    Private ReadOnly Tag As String = "XDT" & Guid.NewGuid().ToString("N").Substring(0, 8)

    Public Sub New(db As Db)
        conn.ConnectionString = "Driver={SQL Server};Server=" & IPServer & "\SQLEXPRESS;Database=settleUP;User Id=root;Password=x;"
        conn.Open()
    End Sub

    ' The first column of every row, read through SQLCommand.
    Private Shared Function Rows(c As ADODB.Connection, sql As String) As List(Of String)
        Dim rs As ADODB.Recordset = Nothing
        SQLCommand(c, rs, sql)
        Dim l As New List(Of String)
        While Not rs.EOF
            l.Add(rs(0).Value & "")
            rs.Move(1)
        End While
        Return l
    End Function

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

    ' FormStokOpname's BEGIN ... ROLLBACK over separate Executes, BEGIN/COMMIT TRANSACTION, and ExecuteQuery's
    ' batch, also when its statement fails: what another session sees afterwards.
    <Fact>
    Public Sub TransactionsInSqlTextSpanTheExecutesOfOneConnection()
        Dim other As New ADODB.Connection With {.ConnectionString = conn.ConnectionString}
        other.Open()
        Dim mine = "SELECT Supplier_ID FROM Supplier WHERE Supplier_ID LIKE '" & Tag & "%' ORDER BY Supplier_ID"
        Dim insert = Function(n As Integer) "INSERT INTO Supplier (Supplier_ID, Nama) VALUES ('" & Tag & "-" & n & "', 'Sup " & Tag & "')"
        Try
            conn.Execute("BEGIN")
            conn.Execute(insert(1))
            Assert.Equal({Tag & "-1"}, Rows(conn, mine))
            conn.Execute("ROLLBACK")
            Assert.Empty(Rows(conn, mine))

            conn.Execute("BEGIN TRANSACTION")
            conn.Execute(insert(2))
            conn.Execute("COMMIT TRANSACTION")
            ExecuteQuery(conn, insert(3))
            ' Supplier_ID is NOT NULL: the statement fails, the batch's COMMIT still ends the transaction
            Assert.ThrowsAny(Of Exception)(Sub() ExecuteQuery(conn, "INSERT INTO Supplier (Nama) VALUES ('Sup " & Tag & "')"))
            ExecuteQuery(conn, insert(4))
            Assert.Equal({Tag & "-2", Tag & "-3", Tag & "-4"}, Rows(other, mine))
            Assert.Empty(Rows(other, "SELECT Nama FROM Supplier WHERE Supplier_ID IS NULL AND Nama = 'Sup " & Tag & "'"))
        Finally
            ExecuteQuery(conn, "DELETE FROM Supplier WHERE Supplier_ID LIKE '" & Tag & "%'")
            other.Close()
        End Try
    End Sub

    ' A Recordset is read whole: the loop below writes on the same connection as the programs' loops do, and
    ' the recordset still walks its three rows. NULL is DBNull, and the code's conversions turn it into "" and 0.
    <Fact>
    Public Sub RecordsetStaysASnapshotWhileItsConnectionWritesAndNullReadsAsEmpty()
        For i = 1 To 3
            ExecuteQuery(conn, "INSERT INTO Supplier (Supplier_ID, Nama, TOC) VALUES ('" & Tag & "-" & i & "', 'Sup', " & i & ")")
        Next
        Try
            Dim rs As ADODB.Recordset = Nothing
            SQLCommand(conn, rs, "SELECT Supplier_ID, TOC, Alamat1, (SELECT SUM(TOC) FROM Supplier WHERE Supplier_ID = '" & Tag & "-none') Total " &
                       "FROM Supplier WHERE Supplier_ID LIKE '" & Tag & "%' ORDER BY Supplier_ID")
            Dim seen As New List(Of String)
            While Not rs.EOF
                conn.Execute("UPDATE Supplier SET TOC = TOC * 10, Alamat1 = 'Done' WHERE Supplier_ID = '" & rs!Supplier_ID & "'")
                conn.Execute("INSERT INTO Supplier (Supplier_ID, Nama) VALUES ('" & rs!Supplier_ID & "-copy', 'Copy')")
                seen.Add(rs!Supplier_ID & "=" & IA(rs!TOC) & "|" & (rs!Alamat1 & "") & "|" & IP(rs.Fields("Alamat1").Value) & "|" & IA(rs!Total))
                Assert.IsType(Of DBNull)(rs!Alamat1.Value)
                Assert.IsType(Of DBNull)(rs.Fields(3).Value)
                rs.Move(1)
            End While
            Assert.Equal({Tag & "-1=1|||0", Tag & "-2=2|||0", Tag & "-3=3|||0"}, seen)
            Assert.Equal(6, Rows(conn, "SELECT Supplier_ID FROM Supplier WHERE Supplier_ID LIKE '" & Tag & "%'").Count)
            Assert.Equal({"20|Done"}, Rows(conn, "SELECT CAST(TOC AS VARCHAR(10)) + '|' + Alamat1 FROM Supplier WHERE Supplier_ID = '" & Tag & "-2'"))
        Finally
            ExecuteQuery(conn, "DELETE FROM Supplier WHERE Supplier_ID LIKE '" & Tag & "%'")
        End Try
    End Sub

    ' FormLogin's Command: [User], a string alias, three ? markers, a quote in the values, name and password in
    ' any case; and ExecuteTemp's ? insert on OTemp, reached as DSN=OTemp through odbc.ini.
    <Fact>
    Public Sub QuestionMarkParametersCarryQuotesOnSettleUpAndOnOTemp()
        Dim name = "O'Hara " & Tag
        ExecuteQuery(conn, "INSERT INTO [User] (Nama, Password, NoID, Level, Karyawan_ID) VALUES ('" & Replace(name, "'", "''") & "', 'Pw''1', 'N" & Tag & "', 'ADMIN', 'B-001')")
        Dim temp As New ADODB.Connection With {.ConnectionString = "DSN=OTemp"}
        Dim opened = False
        Try
            Dim login = Function(user As String, pass As String) As String
                            Dim cmd As New ADODB.Command
                            cmd.ActiveConnection = conn
                            cmd.CommandText = "SELECT [User].Nama 'User', Level, [User].Karyawan_ID, Karyawan.Nama " &
                                "FROM [User] LEFT JOIN Karyawan ON [User].Karyawan_ID = Karyawan.Karyawan_ID " &
                                "WHERE [User].Nama = ? AND ([PASSWORD] = ? OR NoID = ?) "
                            For Each v In {user, pass, pass}
                                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, v.Length), v))
                            Next
                            Dim rs = cmd.Execute()
                            If rs.EOF Then Return Nothing
                            Return rs.Fields("User").Value & "|" & rs.Fields("Level").Value & "|" & rs.Fields("Karyawan_ID").Value
                        End Function
            Assert.Equal(name & "|ADMIN|B-001", login(name.ToUpper(), "pw'1"))
            Assert.Equal(name & "|ADMIN|B-001", login(name, "n" & Tag))
            Assert.Null(login(name, "pw"))
            Assert.Null(login("O'Hara", "Pw'1"))

            temp.Open()
            opened = True
            Dim cmdTemp As New ADODB.Command
            cmdTemp.ActiveConnection = temp
            cmdTemp.CommandType = ADODB.CommandTypeEnum.adCmdText
            cmdTemp.CommandText = "INSERT INTO PembayaranTemp (Pembayaran_ID) VALUES (?)"
            cmdTemp.Parameters.Append(cmdTemp.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, name.Length, name))
            cmdTemp.Execute()
            Assert.Equal({name}, Rows(temp, "SELECT TOP 1 Pembayaran_ID FROM PembayaranTemp WHERE Pembayaran_ID = '" & Replace(name, "'", "''") & "'"))
            ' the table is OTemp's, not settleUP's
            Assert.ThrowsAny(Of Exception)(Sub() Rows(conn, "SELECT Pembayaran_ID FROM PembayaranTemp"))
        Finally
            ExecuteQuery(conn, "DELETE FROM [User] WHERE NoID = 'N" & Tag & "'")
            If opened Then
                temp.Execute("DELETE FROM PembayaranTemp WHERE Pembayaran_ID = '" & Replace(name, "'", "''") & "'")
                temp.Close()
            End If
        End Try
    End Sub

    ' Date text in the shapes the code writes (unpadded Now parts, DateTimePicker text with AM/PM, Format_Date)
    ' filtered by day through CONVERT(VARCHAR(10), x, 20) against Format_Date, read back as Dates; and text
    ' compared in any case, also in a statement lower-cased whole as FormPrint sends it.
    <Fact>
    Public Sub DateTextFiltersByDayComesBackAsDatesAndTextComparesInAnyCase()
        Dim shapes = {"1999-3-4 23:59:59", "1999-3-5 9:5:7", "1999-03-10 9:05:07 PM", "1999-03-11"}
        Try
            For i = 0 To shapes.Length - 1
                ExecuteQuery(conn, "INSERT INTO LOG VALUES (" & Generate_DetailID(conn, "LOG") & ",'Row " & i & "','Tester','" & shapes(i) & "','9:5:7','DataTests','" & Tag & "')")
            Next
            Dim rs As ADODB.Recordset = Nothing
            SQLCommand(conn, rs, "SELECT Activity, Tanggal, CONVERT(VARCHAR,Tanggal,108) Waktu FROM LOG WHERE ID = '" & Tag & "' " &
                       "AND CONVERT(VARCHAR(10),Tanggal, 20) >= '" & Format_Date(#3/5/1999#) & "' AND CONVERT(VARCHAR(10),Tanggal, 20) <= '" & Format_Date(#3/10/1999#) & "' ORDER BY Tanggal")
            Dim seen As New List(Of String)
            While Not rs.EOF
                Assert.IsType(Of Date)(rs!Tanggal.Value)
                seen.Add(rs!Activity & "|" & CDate(rs!Tanggal.Value).ToString("yyyy-MM-dd HH:mm:ss") & "|" & rs!Waktu)
                rs.Move(1)
            End While
            Assert.Equal({"Row 1|1999-03-05 09:05:07|09:05:07", "Row 2|1999-03-10 21:05:07|21:05:07"}, seen)

            Dim query = "SELECT COUNT(*) FROM LOG WHERE ID = '" & Tag & "' AND Modul = 'DATATESTS' AND Nama LIKE 'TEST%' AND Activity <> 'ROW 0'"
            Assert.Equal({"3"}, Rows(conn, query))
            Assert.Equal({"3"}, Rows(conn, query.ToLower()))
        Finally
            ExecuteQuery(conn, "DELETE FROM LOG WHERE ID = '" & Tag & "'")
        End Try
    End Sub

    ' Insert_Log's row (unpadded date, time-only Jam) read by FormLog's SqlDataAdapter fill and by SQLCommand2,
    ' whose second call closes the first reader and with it the connection, then opens it again.
    <Fact>
    Public Sub LogRowsAreFilledAsFormLogAsksAndReadBySqlCommand2()
        Try
            Insert_Log(conn, "Log " & Tag, "Tester", "DataTests", Tag)
            ExecuteQuery(conn, "INSERT INTO LOG VALUES (" & Generate_DetailID(conn, "LOG") & ",'Later " & Tag & "','Tester','2024-3-5','9:5:7','DataTests','" & Tag & "')")
            Dim da As New SqlClient.SqlDataAdapter("SELECT Activity, Nama 'Name', Tanggal 'Date', " &
                "CONVERT(VARCHAR(10),Jam, 8) Time FROM LOG WHERE ID = @id AND Modul = @modul ORDER BY LOG_ID DESC", myConn)
            da.SelectCommand.Parameters.AddWithValue("@id", Tag)
            da.SelectCommand.Parameters.AddWithValue("@modul", "DataTests")
            Dim ds As New DataSet
            da.Fill(ds, "Log")
            Dim t = ds.Tables("Log")
            Assert.Equal({"Activity", "Name", "Date", "Time"}, t.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToArray())
            Assert.Equal(GetType(Date), t.Columns("Date").DataType)
            Assert.Equal(2, t.Rows.Count)
            Assert.Equal({"Later " & Tag, "Tester", "2024-03-05", "09:05:07"}, {CStr(t.Rows(0)(0)), CStr(t.Rows(0)(1)), CDate(t.Rows(0)(2)).ToString("yyyy-MM-dd"), CStr(t.Rows(0)(3))})
            Assert.Equal("Log " & Tag, t.Rows(1)(0))
            Assert.Equal(Date.Today, CDate(t.Rows(1)(2)))
            Assert.Matches("^\d\d:\d\d:\d\d$", CStr(t.Rows(1)(3)))

            Dim c2 As New SqlClient.SqlConnection(ConnectionString)
            Dim reader As SqlClient.SqlDataReader = Nothing
            SQLCommand2(c2, reader, "SELECT Activity FROM LOG WHERE ID = '" & Tag & "' ORDER BY LOG_ID")
            Assert.True(reader.Read())
            Assert.Equal("Log " & Tag, reader("Activity"))
            SQLCommand2(c2, reader, "SELECT COUNT(*) FROM LOG WHERE ID = '" & Tag & "'")
            Assert.True(reader.Read())
            Assert.Equal(2, CInt(reader(0)))
            reader.Close()
            Assert.Equal(ConnectionState.Closed, c2.State)
        Finally
            ExecuteQuery(conn, "DELETE FROM LOG WHERE ID = '" & Tag & "'")
        End Try
    End Sub

    ' A failing statement raises into the caller's Try/Catch (ADODB and SqlClient alike), and both connections
    ' go on working.
    <Fact>
    Public Sub FailingStatementsRaiseIntoTryCatchAndTheConnectionsGoOn()
        Dim caught As New List(Of String)
        Dim rs As ADODB.Recordset = Nothing
        Try
            SQLCommand(conn, rs, "SELECT Nope FROM Supplier")
        Catch ex As Exception
            caught.Add(ex.Message)
        End Try
        Try
            conn.Execute("UPDATE NoSuchTable SET Nama = ''")
        Catch ex As Exception
            caught.Add(ex.Message)
        End Try
        Try
            Dim da As New SqlClient.SqlDataAdapter("SELECT Nope FROM LOG", myConn)
            da.Fill(New DataSet)
        Catch ex As SqlClient.SqlException
            caught.Add(ex.Message)
        End Try
        Assert.Equal(3, caught.Count)
        Assert.Contains("Nope", caught(0))
        Assert.Contains("NoSuchTable", caught(1))
        Assert.Contains("Nope", caught(2))
        Assert.Single(Rows(conn, "SELECT COUNT(*) FROM Supplier"))
        Assert.Equal(1, New SqlClient.SqlDataAdapter("SELECT COUNT(*) FROM Supplier", myConn).Fill(New DataSet))
    End Sub

    ' Generate_Nomor numbers over the year through TOP 1 ... ORDER BY CAST(SUBSTRING(id,8,10) AS DECIMAL): the
    ' highest counter of any month counts, not the last id as text; AN lists the columns after the identity one.
    <Fact>
    Public Sub GenerateNomorCountsOnOverTheYearAndAnListsTheInsertColumns()
        Dim clear = "DELETE FROM Pengeluaran WHERE Pengeluaran_ID LIKE '" & GID & "P99%' OR Pengeluaran_ID LIKE '" & GID & "P98%'"
        ExecuteQuery(conn, clear)
        Try
            Assert.Equal(GID & "P9902.00001", Generate_Nomor(conn, #2/1/1999#, "PENGELUARAN", "P"))
            For Each id In {"P9903.00005", "P9902.00010", "P9911.00002", "P9805.00042"}
                ExecuteQuery(conn, "INSERT INTO Pengeluaran (Pengeluaran_ID, Tanggal) VALUES ('" & GID & id & "', '1999-1-1')")
            Next
            Assert.Equal(GID & "P9912.00011", Generate_Nomor(conn, #12/31/1999#, "PENGELUARAN", "P"))
            Assert.Equal(GID & "P9801.00043", Generate_Nomor(conn, #1/2/1998#, "Pengeluaran", "P"))
        Finally
            ExecuteQuery(conn, clear)
        End Try
        Assert.Equal("ID,Modul,Jumlah", AN(conn, "PRINT"))
        Assert.Equal("Barang_ID,Jumlah,Resep_ID,Transaksi_ID", AN(conn, "transaksiresepdetail"))
    End Sub
End Class
