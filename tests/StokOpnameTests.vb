Imports VelteVan.Module1

' NorroRel's stock count (FormStokOpname, opened from FormMain's Stock menu) through the form's own
' handlers: entering and saving a count, finished counts (search, log, back to temporary), temporary
' counts (list, edit, update, delete, confirm, print), count schedules and the prints. Each test makes its
' own item (named by Tag) with 10 received yesterday and reads back BARANG, SALDOBARANG and the count tables.
<Collection("db")>
Public Class StokOpnameTests
    ''' <summary>
    ''' The test builds its own FormMain rather than using the default instance, so the count form's
    ''' handlers see the connections, user and print form wired in the constructor.
    ''' </summary>
    Private ReadOnly main As New NorroRel.FormMain
    Private ReadOnly conn As ADODB.Connection
    ''' <summary>
    ''' This is Shared across instances. xUnit makes a new instance for each test, so every
    ''' constructor call raises it, and tests started in the same second still get different Tags.
    ''' </summary>
    Private Shared counter As Integer
    ''' <summary>
    ''' Every name, group and barcode a test creates carries this. Find, Latest and BackToTemp match
    ''' on "BC" &amp; Tag, so rows left by other tests never answer them.
    ''' </summary>
    Private ReadOnly Tag As String

    Public Sub New(db As Db)
        counter += 1
        ' The backslash is integer division and binds tighter than Mod, so ticks become whole
        ' seconds and only the last five digits stay. At second 1234556789 with counter 3 this
        ' gives "0SO56789-3".
        Tag = "0SO" & (Date.Now.Ticks \ 10000000 Mod 100000) & "-" & counter
        conn = New ADODB.Connection
        conn.ConnectionString = "Driver={SQL Server};Server=" & IPServer & "\SQLEXPRESS;Database=settleUP;User Id=root;Password=x;"
        ' main receives this connection already open, and nothing in the test closes it.
        conn.Open()
        ' A second connection goes through the ODBC data source OTemp and becomes main.conn_temp.
        ' The print checks read the Print table through it to see what a report was filled with.
        Dim temp As New ADODB.Connection
        temp.ConnectionString = "DSN=OTemp"
        temp.Open()
        main.conn = conn
        main.conn_temp = temp
        main.userLevel.SetNama("1", "COUNT TESTER", "ADMIN")
        ' The print form is made up front because the result and schedule prints are checked
        ' through main.frmPrint.CrystalReportViewer.
        main.frmPrint = New NorroRel.FormPrint(main)
        ' NorroRel's run folder sets location P (connect.osn line 6); the fixture's VelteVan file has none.
        LID = "P"
    End Sub

    ' An inventory item made as FormMasterBarang makes one, and 10 received yesterday at a later time of
    ' day than any count made today. Returns its Barang_ID.
    Private Function Item() As String
        ' a menu-only item first, so this item's Barang_ID and MasterBarang_ID differ, as they do in use
        Dim menuOnly As New NorroRel.Barang(conn, "MENU " & Tag, "", "GRP " & Tag, "", "", "PCS", 0, 0, 0, 0, 2000, "", 0, 1, 0, 0, 0, 1, 0, 0)
        ' Unlike menuOnly, this master record gets the barcode "BC" & Tag, which Count types into
        ' the entry grid and the searches look up.
        Dim m As New NorroRel.Barang(conn, "ITEM " & Tag, "", "GRP " & Tag, "", "BC" & Tag, "PCS", 0, 0, 0, 0, 2000, "", 0, 1, 1, 0, 0, 1, 0, 0)
        ' The shorter overload makes the stock side. The Barang_ID is then read back through
        ' b.MasterBarang_ID rather than taken from the object.
        Dim b As New NorroRel.Barang(conn, "ITEM " & Tag, "GRP " & Tag, "PCS", 0)
        Dim id = CStr(Value("SELECT Barang_ID FROM Barang WHERE MasterBarang_ID = @p1", b.MasterBarang_ID))
        ' Stock is set to 10 directly in Barang to match the receipt below, so every expected
        ' number starts from 10.
        Pos.Exec("UPDATE Barang SET Jumlah = 10 WHERE Barang_ID = @p1", id)
        ' The receipt is dated yesterday at 23:59:59. A count at Date.Today falls after it and
        ' sees the 10; a count at yesterday 20:00 falls before it.
        Pos.Exec("INSERT INTO Penerimaan (Penerimaan_ID, Tanggal) VALUES (@p1, @p2)", "R" & Tag, Date.Today.AddDays(-1).ToString("yyyy-MM-dd") & " 23:59:59")
        ' Generate_DetailID gives the next key for PenerimaanDetail. The line ties 10 PCS of this
        ' item to receipt "R" & Tag.
        Pos.Exec("INSERT INTO PenerimaanDetail VALUES (@p1, @p2, 10, 'PCS', 0, @p3)", Generate_DetailID(conn, "PenerimaanDetail"), id, "R" & Tag)
        Return id
    End Function

    ''' <summary>
    ''' Returns the first column of the first row, or Nothing when no row matches, which the
    ''' Assert.Null checks after deletes rely on. A row holding NULL comes back as DBNull, not
    ''' Nothing.
    ''' </summary>
    Private Function Value(sql As String, ParamArray values As Object()) As Object
        Dim t = Pos.Rows(sql, values)
        If t.Rows.Count = 0 Then Return Nothing
        Return t.Rows(0)(0)
    End Function

    Private Function Stock(id As String) As Double
        Return IA(Value("SELECT Jumlah FROM Barang WHERE Barang_ID = @p1", id))
    End Function

    ''' <summary>
    ''' Sums the Penjualan column over all the item's SaldoBarang rows. The tests expect a count's
    ''' shortfall there: 10 in stock counted as 8 gives 2.
    ''' </summary>
    Private Function Sold(id As String) As Double
        Return IA(Value("SELECT SUM(Penjualan) FROM SaldoBarang WHERE Barang_ID = @p1", id))
    End Function

    ''' <summary>
    ''' Opens the count form as a user does, through the menu item on main.
    ''' </summary>
    Private Function Open() As NorroRel.FormStokOpname
        main.MenuStokOpname.PerformClick()
        ' Lets the click's queued messages run, so the new form is in Application.OpenForms before
        ' it is looked up.
        Application.DoEvents()
        ' Last takes the newest FormStokOpname. The tests dispose theirs through Using, so this is
        ' the one just opened.
        Return Application.OpenForms.OfType(Of NorroRel.FormStokOpname)().Last()
    End Function

    ''' <summary>
    ''' A DataGrid bound to a DataSet names its table in DataMember. The cast fails if the grid is
    ''' bound to anything else.
    ''' </summary>
    Private Shared Function Grid(g As DataGrid) As DataTable
        Return CType(g.DataSource, DataSet).Tables(g.DataMember)
    End Function

    ' Selects the line whose first column is id and clicks it.
    Private Shared Sub Pick(f As Form, g As DataGrid, name As String, id As String)
        ' DefaultView holds the rows in the order and filter the grid shows, so the index found is
        ' a valid grid position.
        Dim rows = Grid(g).DefaultView
        ' Moving the BindingContext position is what selecting a grid row does. First throws if no
        ' row has that id, so the test fails right here.
        f.BindingContext(g.DataSource, g.DataMember).Position = Enumerable.Range(0, rows.Count).First(Function(r) rows(r)(0).ToString() = id)
        ' The click runs under Ui.Answering, so a message box from the handler is answered instead
        ' of blocking the test.
        Ui.Answering(Sub() Ui.Click(f, name))
    End Sub

    ' Counts qty of the item on the entry panel, now or at the time given, and saves it; returns the count's number.
    Private Function Count(f As NorroRel.FormStokOpname, qty As Integer, Optional at As Date = Nothing) As String
        ' An omitted at is Date's default value, which equals Nothing, so the count is dated now
        ' unless a time is passed.
        f.DateTimeTanggal.Value = If(at = Nothing, Date.Now, at)
        ' A line is given as quantity, barcode and name, in tCust's column order.
        f.tCust.Rows.Add(qty.ToString(), "BC" & Tag, "ITEM " & Tag)
        Ui.Answering(Sub() Ui.Click(f, "ButtonMasuk"))
        ' The count's number comes from the database, not the form, as the newest count holding
        ' this item.
        Return Latest()
    End Function

    Private Function Latest() As String
        ' The join runs from StokOpnameDetail through Barang to MasterBarang because the barcode
        ' lives on MasterBarang. Nothing comes back if the item was never counted.
        Return CStr(Value("SELECT TOP 1 StokOpname_ID FROM StokOpnameDetail D, Barang B, MasterBarang M WHERE D.Barang_ID = B.Barang_ID AND B.MasterBarang_ID = M.MasterBarang_ID AND M.Barcode = @p1 ORDER BY StokOpname_ID DESC", "BC" & Tag))
    End Function

    ' Searches the finished counts of the item today and picks the count so.
    Private Sub Find(f As NorroRel.FormStokOpname, so As String)
        ' The finished-count view is opened before its dates and code are set. The range covers
        ' today only, so a count dated yesterday would not be listed.
        Ui.Answering(Sub() Ui.Click(f, "ButtonLihat"))
        f.DateDari.Value = Date.Today
        f.DateSampai.Value = Date.Today
        f.TextKodeCari.Text = "BC" & Tag
        Ui.Answering(Sub() Ui.Click(f, "ButtonCariPO"))
        ' The search fills datagridpolihat. Picking the row whose first column is so shows that
        ' count's lines in DataGridPODetail.
        Pick(f, f.datagridpolihat, "datagridpolihat", so)
    End Sub

    ' The finished count goes back to the temporary list; returns its temporary number.
    Private Function BackToTemp(f As NorroRel.FormStokOpname, count As String) As String
        ' ButtonBatal acts on the count number typed into TextPOID.
        f.TextPOID.Text = count
        Ui.Answering(Sub() Ui.Click(f, "ButtonBatal"))
        ' The temporary count is found through its line for this barcode. If there is none, Value
        ' gives Nothing and ToString throws, failing the test here.
        Return Value("SELECT StokOpnameTemp_ID FROM StokOpnameTempDetail D, Barang B, MasterBarang M WHERE D.Barang_ID = B.Barang_ID AND B.MasterBarang_ID = M.MasterBarang_ID AND M.Barcode = @p1", "BC" & Tag).ToString()
    End Function

    Private Shared Function Printed(action As Action) As List(Of String)
        ' The path is relative to the current directory. The folder is created first so the
        ' listing before the action works on a fresh run.
        Dim folder = Path.Combine("printers", "default")
        Directory.CreateDirectory(folder)
        ' Files already there are left out, so only what action printed is returned, each as its
        ' full text.
        Dim before = Directory.GetFiles(folder)
        action()
        ' Except compares full paths, so a file rewritten under an existing name would not be
        ' returned.
        Return Directory.GetFiles(folder).Except(before).Select(Function(x) File.ReadAllText(x)).ToList()
    End Function

    <Fact>
    Public Sub Count_books_the_difference_from_stock_at_count_time()
        ' The item starts with 10 in stock, and its only movement is yesterday's receipt at
        ' 23:59:59.
        Dim id = Item()
        Using f = Open()
            ' counted at midnight
            Dim so = Count(f, 8, Date.Today)
            ' At midnight the item holds the 10 received yesterday at 23:59:59. Counting 8 stores
            ' Jumlah 8 and Beda 8 - 10 = -2 at Gudang B. Barang drops to 8, and the 2 appear in
            ' SaldoBarang's Penjualan.
            Assert.Equal("B", Value("SELECT Gudang_ID FROM StokOpname WHERE StokOpname_ID = @p1", so))
            Assert.Equal(8.0, IA(Value("SELECT Jumlah FROM StokOpnameDetail WHERE StokOpname_ID = @p1", so)))
            Assert.Equal(-2.0, IA(Value("SELECT Beda FROM StokOpnameDetail WHERE StokOpname_ID = @p1", so)))
            Assert.Equal(8.0, Stock(id))
            Assert.Equal(2.0, Sold(id))
            ' Saving empties the entry grid, and the second part relies on that: the only lines it
            ' holds are the two added below.
            Assert.Equal(0, f.tCust.Rows.Count)

            ' a line whose code is no item's saves nothing of the count
            Dim counts = Value("SELECT COUNT(*) FROM StokOpname")
            ' The first line is valid and the second carries a barcode no item has. The whole save
            ' is refused, so the valid 5 is not booked either and stock stays at the 8 from the
            ' first count.
            f.tCust.Rows.Add("5", "BC" & Tag, "ITEM " & Tag)
            f.tCust.Rows.Add("1", "NO " & Tag, "ITEM " & Tag)
            Ui.Answering(Sub() Ui.Click(f, "ButtonMasuk"))
            ' The number of count headers is compared before and after, so even a header written
            ' without lines would fail this.
            Assert.Equal(counts, Value("SELECT COUNT(*) FROM StokOpname"))
            Assert.Equal(8.0, Stock(id))
        End Using
    End Sub

    <Fact>
    Public Sub Finished_count_is_found_logged_and_sent_back_to_temporary_with_its_stock()
        ' As in every test, the item starts at 10.
        Dim id = Item()
        Using f = Open()
            ' Counted now: 7 against the 10 in stock.
            Dim so = Count(f, 7)
            Find(f, so)
            ' The search is limited to today and this barcode, so exactly one finished count is
            ' listed.
            Assert.Equal(1, Grid(f.datagridpolihat).Rows.Count)
            Assert.Equal(7.0, IA(Grid(f.DataGridPODetail).Rows(0)("Jumlah")))

            Dim seen As New List(Of String)
            ' Ui.Answering passes windows that are not message boxes to other. The FormLog that
            ' ButtonLog opens is read row by row, each row joined with slashes, then closed so the
            ' click can return.
            Ui.Answering(Sub() Ui.Click(f, "ButtonLog"), other:=Sub(w)
                                                                    If TypeOf w Is NorroRel.FormLog Then
                                                                        For Each r As DataRow In Grid(CType(w, NorroRel.FormLog).DataGridLog).Rows
                                                                            seen.Add(String.Join("/", r.ItemArray))
                                                                        Next
                                                                        w.Close()
                                                                    End If
                                                                End Sub)
            ' The activity is matched inside the joined row, so the date and user columns around
            ' it do not matter.
            Assert.Contains(seen, Function(s) s.Contains("Membuat Stok Opname"))

            ' Sending the count back deletes the finished count and makes a temporary one at
            ' location B holding the counted 7. It also undoes the booking: stock returns to 10
            ' and the 3 sold leave SaldoBarang.
            Dim temp = BackToTemp(f, so)
            Assert.Null(Value("SELECT StokOpname_ID FROM StokOpname WHERE StokOpname_ID = @p1", so))
            Assert.Equal("B", Value("SELECT Lokasi_ID FROM StokOpnameTemp WHERE StokOpnameTemp_ID = @p1", temp))
            Assert.Equal(7.0, IA(Value("SELECT Jumlah FROM StokOpnameTempDetail WHERE StokOpnameTemp_ID = @p1", temp)))
            Assert.Equal(10.0, Stock(id))
            Assert.Equal(0.0, Sold(id))
        End Using
    End Sub

    ' A line of a finished count clicked in its detail list, after a second search filled the list again, is the
    ' line Reset takes back.
    <Fact>
    Public Sub Clicked_line_of_a_finished_count_is_reset()
        Dim id = Item()
        Using f = Open()
            Dim so = Count(f, 7)
            Find(f, so)
            ' The second search rebinds DataGridPODetail. Clicking row 0 after that must still
            ' fill the fields from the refilled list.
            Find(f, so)
            ' TextBarang showing the item's name proves the click picked up the line.
            Ui.ClickRow(f.DataGridPODetail, 0)
            Assert.Equal("ITEM " & Tag, f.TextBarang.Text)
            ' Reset deletes the count's lines and restores stock to the 10 it held before the 7
            ' was counted.
            Ui.Answering(Sub() Ui.Click(f, "ButtonReset"))
            Assert.Null(Value("SELECT StokOpname_ID FROM StokOpnameDetail WHERE StokOpname_ID = @p1", so))
            Assert.Equal(10.0, Stock(id))
        End Using
    End Sub

    <Fact>
    Public Sub Temporary_count_is_listed_edited_into_a_count_and_deleted()
        Dim id = Item()
        Using f = Open()
            ' Counting 8 and sending it straight back gives a temporary count with one line of 8.
            Dim temp = BackToTemp(f, Count(f, 8))
            ' ButtonTemp lists the temporary counts. The one picked fills DataGridTempDetail.
            Ui.Answering(Sub() Ui.Click(f, "ButtonTemp"))
            Pick(f, f.DataGridTempLihat, "DataGridTempLihat", temp)
            ' The listing shows the item's group in its Kategori column.
            Assert.Equal("GRP " & Tag, Grid(f.DataGridTempLihat).Rows.Cast(Of DataRow).First(Function(r) r(0).ToString() = temp)("Kategori"))
            Dim line = Grid(f.DataGridTempDetail).Rows(0)
            ' Every column is compared as text. Harga arrives formatted with a thousands
            ' separator, so 2000 reads "2,000".
            Assert.Equal({"BC" & Tag, "ITEM " & Tag, "PCS", "8", "2,000"}, {line("Kode"), line("Barang"), line("Size"), line("Jumlah"), line("Harga")}.Select(Function(x) CStr(x)))

            ' the count sheet: counted 8 against the 10 in stock now
            Ui.Click(f, "ButtonCetakTemp")
            Dim report As ADODB.Recordset = Nothing
            ' The count sheet's rows are written to the Print table behind main.conn_temp, and
            ' SQLCommand fills report by reference. Field18 is the counted 8 and Field19 the
            ' difference from current stock: 8 - 10 = -2.
            SQLCommand(main.conn_temp, report, "SELECT Field01, Field02, Field03, Field18, Field19 FROM Print")
            Assert.Equal({"ITEM " & Tag, "BC" & Tag, "PCS", "8", "-2"}, Enumerable.Range(0, 5).Select(Function(i) CStr(report.Fields(i).Value)))

            ' Edit loads the temporary count into the entry panel: the edit-mode label shows, the
            ' group is chosen and its lines are in tCust.
            Ui.Answering(Sub() Ui.Click(f, "ButtonEdit"))
            Assert.True(f.LabelEditMode.Visible)
            Assert.Equal("GRP " & Tag, f.ComboKategori.Text)
            Assert.Equal("8", CStr(f.tCust.Rows(0)("Jumlah")))
            ' a line whose code is no item's fails the update whole, and the temporary count stays
            f.tCust.Rows(0)("Kode") = "NO " & Tag
            ' The changed barcode matches no item, so the update is refused as a whole and the
            ' temporary count survives.
            Ui.Answering(Sub() Ui.Click(f, "ButtonUpdate"))
            Assert.NotNull(Value("SELECT StokOpnameTemp_ID FROM StokOpnameTemp WHERE StokOpnameTemp_ID = @p1", temp))
            ' The barcode is restored before the update that should succeed.
            f.tCust.Rows(0)("Kode") = "BC" & Tag
            ' 4 here and 2 in the second location column make 6
            f.tCust.Rows(0)("Jumlah") = "4"
            f.tCust.Rows(0)("Jumlah2") = "2"
            ' The update turns the temporary count into a finished one. Its temporary header goes,
            ' stock becomes the counted 6, and 10 - 6 = 4 shows as sold.
            Ui.Answering(Sub() Ui.Click(f, "ButtonUpdate"))
            Assert.Null(Value("SELECT StokOpnameTemp_ID FROM StokOpnameTemp WHERE StokOpnameTemp_ID = @p1", temp))
            Assert.Equal(6.0, Stock(id))
            Assert.Equal(4.0, Sold(id))

            ' The new count's Beda is 6 - 10 = -4, read from the count Latest finds.
            Assert.Equal(-4.0, IA(Value("SELECT Beda FROM StokOpnameDetail WHERE StokOpname_ID = @p1", Latest())))

            ' The same finished count goes back to temporary once more so that deleting can be
            ' checked.
            Dim again = BackToTemp(f, Latest())
            Ui.Answering(Sub() Ui.Click(f, "ButtonTemp"))
            Pick(f, f.DataGridTempLihat, "DataGridTempLihat", again)
            ' Deleting removes header and lines and refreshes DataGridTempLihat, so the id is gone
            ' from the list too.
            Ui.Answering(Sub() Ui.Click(f, "ButtonHapusTemp"))
            Assert.Null(Value("SELECT StokOpnameTemp_ID FROM StokOpnameTemp WHERE StokOpnameTemp_ID = @p1", again))
            Assert.Null(Value("SELECT StokOpnameTemp_ID FROM StokOpnameTempDetail WHERE StokOpnameTemp_ID = @p1", again))
            Assert.DoesNotContain(Grid(f.DataGridTempLihat).Rows.Cast(Of DataRow), Function(r) r(0).ToString() = again)
        End Using
    End Sub

    <Fact>
    Public Sub Confirmed_temporary_count_becomes_a_count_at_its_location()
        Dim id = Item()
        ' an item of another group in stock: only the counted item's group is counted as a whole
        Dim other As New NorroRel.Barang(conn, "OTHER " & Tag, "", "OTHER " & Tag, "", "OB" & Tag, "PCS", 0, 0, 0, 0, 2000, "", 0, 1, 1, 0, 0, 1, 0, 0)
        Dim otherStock As New NorroRel.Barang(conn, "OTHER " & Tag, "OTHER " & Tag, "PCS", 0)
        Pos.Exec("UPDATE Barang SET Jumlah = 10 WHERE MasterBarang_ID = @p1", other.MasterBarang_ID)
        ' an item of the counted group in stock, listed only in another temporary count: it is counted empty
        Dim second As New NorroRel.Barang(conn, "SECOND " & Tag, "", "GRP " & Tag, "", "SB" & Tag, "PCS", 0, 0, 0, 0, 2000, "", 0, 1, 1, 0, 0, 1, 0, 0)
        Dim secondStock As New NorroRel.Barang(conn, "SECOND " & Tag, "GRP " & Tag, "PCS", 0)
        ' The second item's Barang_ID is needed twice: for the hand-made temporary count and for
        ' reading its line in the confirmed count.
        Dim secondId = CStr(Value("SELECT Barang_ID FROM Barang WHERE MasterBarang_ID = @p1", second.MasterBarang_ID))
        Pos.Exec("UPDATE Barang SET Jumlah = 10 WHERE Barang_ID = @p1", secondId)
        Using f = Open()
            ' counted at midnight, and confirmed at that time
            Dim temp = BackToTemp(f, Count(f, 9, Date.Today))
            ' The new temporary id is the current highest plus one. CInt needs at least one row in
            ' the table, and the temporary count just made ensures that.
            Dim otherTemp = CInt(Value("SELECT MAX(StokOpnameTemp_ID) FROM StokOpnameTemp")) + 1
            ' Header values go by position: id, date, then location 'B', the same location as the
            ' count being confirmed.
            Pos.Exec("INSERT INTO StokOpnameTemp VALUES (@p1, @p2, 'B')", otherTemp, Date.Now)
            ' This other temporary count lists only the second item, with 3.
            Pos.Exec("INSERT INTO StokOpnameTempDetail (Barang_ID, Jumlah, Jumlah2, Jumlah3, StokOpnameTemp_ID) VALUES (@p1, 3, 0, 0, @p2)", secondId, otherTemp)
            Ui.Answering(Sub() Ui.Click(f, "ButtonTemp"))
            Pick(f, f.DataGridTempLihat, "DataGridTempLihat", temp)
            ' ButtonSave confirms the picked temporary count and makes a finished count at B.
            Ui.Answering(Sub() Ui.Click(f, "ButtonSave"))
            Dim so = Latest()
            ' The second item is in the counted group but not on the confirmed list, so it gets a
            ' line of 0. The ?. turns a missing line into Nothing, which fails the equality.
            Assert.Equal("0", Value("SELECT Jumlah FROM StokOpnameDetail WHERE StokOpname_ID = @p1 AND Barang_ID = @p2", so, secondId)?.ToString())
            Assert.Equal("B", Value("SELECT Gudang_ID FROM StokOpname WHERE StokOpname_ID = @p1", so))
            ' The counted item is 9 against the 10 at midnight: Beda -1, stock 9 and 1 sold.
            Assert.Equal(-1.0, IA(Value("SELECT Beda FROM StokOpnameDetail WHERE StokOpname_ID = @p1", so)))
            Assert.Null(Value("SELECT StokOpnameTemp_ID FROM StokOpnameTemp WHERE StokOpnameTemp_ID = @p1", temp))
            Assert.Equal(9.0, Stock(id))
            Assert.Equal(1.0, Sold(id))
            ' The other group's item still has its 10, because only the counted item's group is
            ' taken.
            Assert.Equal(10.0, IA(Value("SELECT Jumlah FROM Barang WHERE MasterBarang_ID = @p1", other.MasterBarang_ID)))
        End Using
    End Sub

    ' A count made yesterday 20:00 and confirmed keeps what came in after it: the 10 received yesterday 23:59:59 and
    ' 10 more today at 00:30, an earlier time of day on a later date.
    <Fact>
    Public Sub Confirmed_temporary_count_keeps_the_movements_after_its_time()
        Dim id = Item()
        Using f = Open()
            ' The count of 25 is dated yesterday at 20:00, before yesterday's receipt, and is sent
            ' back to temporary.
            Dim temp = BackToTemp(f, Count(f, 25, Date.Today.AddDays(-1).AddHours(20)))
            ' The second receipt goes into the receipt tables only. Barang's Jumlah is not touched
            ' here.
            Pos.Exec("INSERT INTO Penerimaan (Penerimaan_ID, Tanggal) VALUES (@p1, @p2)", "S" & Tag, Date.Today.ToString("yyyy-MM-dd") & " 00:30:00")
            Pos.Exec("INSERT INTO PenerimaanDetail VALUES (@p1, @p2, 10, 'PCS', 0, @p3)", Generate_DetailID(conn, "PenerimaanDetail"), id, "S" & Tag)
            Ui.Answering(Sub() Ui.Click(f, "ButtonTemp"))
            Pick(f, f.DataGridTempLihat, "DataGridTempLihat", temp)
            ' The temporary count, still dated yesterday 20:00, is confirmed now.
            Ui.Answering(Sub() Ui.Click(f, "ButtonSave"))
            ' 25 counted, plus the 10 received at 23:59:59, plus the 10 received at 00:30, gives
            ' 45.
            Assert.Equal(45.0, Stock(id))
        End Using
    End Sub

    <Fact>
    Public Sub Count_sheet_and_result_are_printed()
        ' The id is not needed; only the barcode and name that Item creates are used.
        Item()
        Using f = Open()
            Dim so = Count(f, 8)
            ' ButtonCetak prints the count whose number is in TextPOID.
            f.TextPOID.Text = so
            Ui.Answering(Sub() Ui.Click(f, "ButtonCetak"))
            ' The page text names the report and carries its ID and Lokasi parameters.
            Dim pages = Printed(Sub() Ui.Print(f.CrystalReportViewer))
            Assert.Contains("ReportStokOpname", pages(0))
            Assert.Contains("ID = " & so, pages(0))
            Assert.Contains("Lokasi = OUTLET", pages(0))

            ' The result print is filtered by location, a date range of today and this barcode.
            f.ComboLokasi.Text = "OUTLET"
            f.DateDari.Value = Date.Today
            f.DateSampai.Value = Date.Today
            f.TextKodeCari.Text = "BC" & Tag
            Ui.Answering(Sub() Ui.Click(f, "ButtonCetakHasil"))
            ' This report is shown in main.frmPrint's viewer, not the count form's.
            pages = Printed(Sub() Ui.Print(main.frmPrint.CrystalReportViewer))
            Assert.Contains("ReportHasilStokOpname", pages(0))
            Assert.Contains("TextParam: [OUTLET] ", pages(0))
            Dim report As ADODB.Recordset = Nothing
            ' The Print table holds the result rows: name, price 2000, counted 8 and difference
            ' -2. The same recordset variable is refilled by reference further down.
            SQLCommand(main.conn_temp, report, "SELECT Field01, Field17, Field19, Field20 FROM Print")
            Assert.Equal({"ITEM " & Tag, "2000", "8", "-2"}, Enumerable.Range(0, 4).Select(Function(i) CStr(report.Fields(i).Value)))

            ' the input panel's blank sheet of the filtered items
            Ui.Answering(Sub() Ui.Click(f, "ButtonBuat"))
            ' ButtonBuat opens the input panel. Filtering by the barcode limits the blank sheet to
            ' this item.
            f.TextKode.Text = "BC" & Tag
            Ui.Click(f, "ButtonFilter")
            ' The print click and the viewer print both run inside Printed, so the file they write
            ' is the one returned.
            pages = Printed(Sub()
                                Ui.Click(f, "ButtonPrint")
                                Ui.Print(f.CrystalReportViewer)
                            End Sub)
            Assert.Contains("ReportStokOpname", pages(0))
            ' A blank sheet belongs to no count, so the count's number is absent.
            Assert.DoesNotContain(so, pages(0))
            ' The first Print row is this item, the only one the filter kept.
            SQLCommand(main.conn_temp, report, "SELECT Field01 FROM Print")
            Assert.Equal("ITEM " & Tag, report.Fields(0).Value)
        End Using
    End Sub

    <Fact>
    Public Sub Schedule_is_built_saved_printed_and_deleted()
        Dim id = Item()
        Using f = Open()
            ' A count of 8 is made before the schedule is built; its number is not kept.
            Count(f, 8)
            ' The schedule panel is filtered by location OUTLET, with TextSelesai giving 1 as the
            ' number of days.
            Ui.Answering(Sub() Ui.Click(f, "ButtonJadwal"))
            f.ComboLokasiJadwal.Text = "OUTLET"
            f.TextSelesai.Text = "1"
            Ui.Answering(Sub() Ui.Click(f, "ButtonFilterJadwal"))
            ' Listed rows carry the barcode in their first column.
            Assert.Contains(Grid(f.DataGridJadwal).Rows.Cast(Of DataRow), Function(r) CStr(r(0)) = "BC" & Tag)

            f.DateTimeJadwal.Value = Date.Today
            ' The header count is taken before saving, so exactly one new header can be checked.
            Dim headers = IA(Value("SELECT COUNT(*) FROM JadwalStokOpname"))
            ' Saving the schedule and printing it run inside Printed to catch the schedule report.
            Dim pages = Printed(Sub()
                                    Ui.Answering(Sub() Ui.Click(f, "ButtonMasukJadwal"))
                                    Ui.Print(main.frmPrint.CrystalReportViewer)
                                End Sub)
            ' The schedule's id is read from this item's detail line.
            Dim plan = CStr(Value("SELECT JadwalStokOpname_ID FROM JadwalStokOpnameDetail WHERE Barang_ID = @p1", id))
            ' finished in 1 day: one header holds every item, no empty one after the last
            Assert.Equal(headers + 1, IA(Value("SELECT COUNT(*) FROM JadwalStokOpname")))
            ' The header is stored at location B, while the print states Lokasi = OUTLET.
            Assert.Equal("B", Value("SELECT Lokasi_ID FROM JadwalStokOpname WHERE JadwalStokOpname_ID = @p1", plan))
            Assert.Contains("ReportJadwalStokOpname", pages(0))
            Assert.Contains("Lokasi = OUTLET", pages(0))
            ' The ADODB command uses a ? placeholder and binds the item name to it. Field04 of
            ' that Print row holds the schedule id.
            Dim query As New ADODB.Command With {.ActiveConnection = main.conn_temp, .CommandText = "SELECT Field04 FROM Print WHERE Field01 = ?"}
            query.Parameters.Append(query.CreateParameter(Value:="ITEM " & Tag))
            Dim report = query.Execute()
            Assert.Equal(plan, CStr(report.Fields(0).Value))

            ' The date is set again and the schedule id typed in before deleting.
            f.DateTimeJadwal.Value = Date.Today
            f.TextIDJadwal.Text = plan
            Ui.Answering(Sub() Ui.Click(f, "ButtonDelete"))
            ' Both the header and its detail lines are removed.
            Assert.Null(Value("SELECT JadwalStokOpname_ID FROM JadwalStokOpname WHERE JadwalStokOpname_ID = @p1", plan))
            Assert.Null(Value("SELECT Barang_ID FROM JadwalStokOpnameDetail WHERE JadwalStokOpname_ID = @p1", plan))
        End Using
    End Sub

    <Fact>
    Public Sub Schedule_by_sales_counts_what_the_till_sold()
        Dim id = Item()
        ' a finished sale of 3, as VelteVan books it, on a day no other test reads
        Dim day = SyncData.FreeDay()
        ' The sale header is finished and posted, and totals 6000 = 3 x 2000.
        Pos.Exec("INSERT INTO Transaksi (Transaksi_ID, IDHari, NoMesin, TanggalIn, TanggalOut, Meja_ID, Member_ID, Name, Address, Phone, JumlahOrang, Karyawan_ID, Kasir_ID, Service, PPN1, Total, JumlahBayar, StatusDineIn, StatusSelesai, StatusPosting, Keterangan) " &
                 "VALUES (@p1, 1, '1', @p2, @p2, 'B-001', '', '', '', '', 1, 'B-001', 'B-001', 0, 0, 6000, 6000, 1, 1, 1, '')", "T" & Tag, day)
        ' Detail values go by position: 3 of the item at 2000, on the same day, tied to the sale
        ' header.
        Pos.Exec("INSERT INTO TransaksiDetail VALUES (@p1, @p2, 3, 2000, 0, '', 0, @p3, 1, 1, 0, @p4)", "T" & Tag & "-1", id, day, "T" & Tag)
        Using f = Open()
            Ui.Answering(Sub() Ui.Click(f, "ButtonJadwal"))
            f.ComboLokasiJadwal.Text = "OUTLET"
            ' Ordered by Penjualan, the listed row holds the item name in its second column and
            ' the 3 sold in its third.
            f.ComboUrut.Text = "Penjualan"
            f.TextSelesai.Text = "1"
            Ui.Answering(Sub() Ui.Click(f, "ButtonFilterJadwal"))
            Dim line = Grid(f.DataGridJadwal).Rows.Cast(Of DataRow).First(Function(r) CStr(r(0)) = "BC" & Tag)
            Assert.Equal({"ITEM " & Tag, "3"}, {CStr(line(1)), CStr(line(2))})
        End Using
    End Sub
End Class
