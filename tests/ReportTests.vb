Imports VelteVan

' The cashier menu and the end of the day: X, Y and Z reports, the stock count and the
' end-of-day mail, through FormPenjualan's own handlers, after sales made on the order and cashier screens
' (tests/Pos.vb). A report shows in the viewer; the viewer's print button puts its rendering in
' printers/default. Thunderbird is the stand-in of stubs/Thunderbird (thunderbird.txt).
<Collection("db")>
Public Class ReportTests
    Implements IDisposable

    Private ReadOnly f As FormPenjualan
    Private Const Table As String = "95"
    Private Const Counted As String = "Rep Kopi Bubuk"

    Public Sub New(db As Db)
        SyncData.StandInsOnPath()
        Pos.Ensure()
        If Pos.Rows("SELECT Meja_ID FROM Meja WHERE Meja_ID = 'B-995'").Rows.Count = 0 Then
            Pos.Exec("INSERT INTO Meja VALUES ('B-995', @p1, 4, 680, 60, 120, 90, @p2)", Table, Pos.Level)
        End If
        ' An item kept under the end-of-day stock count (StatusPosisiStok), not for sale.
        If Pos.Rows("SELECT Grup FROM Grup WHERE Grup = 'REP RAW'").Rows.Count = 0 Then Pos.Exec("INSERT INTO GRUP VALUES ('REP RAW', '90;90;90', 0)")
        If Pos.Rows("SELECT MasterBarang_ID FROM MasterBarang WHERE MasterBarang_ID = 'B-951'").Rows.Count = 0 Then
            Pos.Exec("INSERT INTO MasterBarang (MasterBarang_ID, Nama, NamaLain, Grup, SubGrup, Barcode, Satuan, Warna, StatusAktif, StatusInventory, StatusJual, StatusPosisiStok) " &
                     "VALUES ('B-951', @p1, '', 'REP RAW', '', '', 'KG', '', 1, 1, 0, 1)", Counted)
            Pos.Exec("INSERT INTO BARANG VALUES ('B-951', 'B-951', 0, '')")
        End If
        f = Pos.Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
    End Sub

    ' A sale as the order and cashier screens make it: the items on table 95, the cashier screen, the
    ' bill's amount in cash on the numpad and Settle, which prints and finalises the bill.
    Private Function Sale(ParamArray items As String()) As String
        Dim id = Pos.OpenTable(f, Table, "REPORT GUEST")
        For Each i In items
            Pos.AddItem(f, i)
        Next
        Ui.Answering(Sub()
                         Ui.Click(f, "ButtonKasir")
                         Ui.Click(f, Pos.Button(f, "ButtonPay", 6, "CASH").Name)
                         Ui.Click(f, "ButtonOther")
                         For Each c In CStr(Math.Ceiling(CDbl(Module1.IA(f.TextGrandTotalC.Text))))
                             Ui.Click(f, "ButtonNum" & c)
                         Next
                         Ui.Click(f, "ButtonAddBayar")
                     End Sub)
        Assert.Equal("1", Value("SELECT StatusSelesai FROM Transaksi WHERE Transaksi_ID = @p1", id).ToString)
        Return id
    End Function

    ' Runs a cashier-menu button and prints the report it shows from the viewer; returns the rendering's
    ' lines ("name = value" parameters, "object: text" text objects).
    Private Function Report(button As String, Optional yes As Boolean = True) As Dictionary(Of String, String)
        Dim folder = Path.Combine(Db.RunFolder, "printers", "default")
        Ui.Answering(Sub() Ui.Click(f, button), yes)
        Dim before = If(Directory.Exists(folder), Directory.GetFiles(folder), {})
        Ui.Print(f.CRViewer1)
        Dim lines = File.ReadAllLines(Directory.GetFiles(folder).Except(before).Single())
        Assert.Equal("Report_ZReport", lines(0))
        Dim result As New Dictionary(Of String, String)
        For Each p In lines.Skip(1).Select(Function(l) l.Split({" = ", ": "}, 2, StringSplitOptions.None)).Where(Function(x) x.Length = 2)
            result(p(0)) = p(1)
        Next
        Return result
    End Function

    Private Shared Function Value(sql As String, ParamArray values As Object()) As Object
        Dim t = Pos.Rows(sql, values)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function

    Private Sub OpenMenu()
        Pos.Login(f)
        Ui.Click(f, "ButtonKasirMenu")
    End Sub

    ' The cashier menu opens only for a known PIN, and closes back to the table map.
    <Fact>
    Public Sub CashierMenuOpensForAKnownPinAndClosesToTheTableMap()
        Ui.Click(f, "ButtonLBatal")
        Ui.Click(f, "ButtonL9")
        Ui.Answering(Sub() Ui.Click(f, "ButtonKasirMenu"))
        Assert.Equal("Cound not find the user or wrong password", Ui.Said.Last)
        Assert.False(f.PanelKasirMenu.Visible)
        OpenMenu()
        Assert.True(f.PanelKasirMenu.Visible)
        Assert.False(f.PanelLevel.Visible)
        Assert.Equal(CStr(Value("SELECT Nama FROM Karyawan WHERE Karyawan_ID = 'B-001'")), f.TextNamaOpening.Text)
        Ui.Click(f, "ButtonCloseKasirMenu")
        Assert.False(f.PanelKasirMenu.Visible)
        Assert.True(f.PanelLevel.Visible)
    End Sub

    ' Mid-shift, the X report adds a new finished sale to the unposted figures and posts
    ' nothing; closing the report panel goes back to the cashier menu.
    <Fact>
    Public Sub XReportAddsTheNewSaleAndPostsNothing()
        OpenMenu()
        Dim before = Report("ButtonX")
        Ui.Click(f, "ButtonCloseBon")
        Dim id = Sale(Pos.Food1, Pos.Food1, Pos.Drink)
        OpenMenu()
        Dim after = Report("ButtonX")
        Assert.Equal("X-Report ", after("Text1"))
        Assert.Equal(CDbl(before("ItemSales")) + 3, CDbl(after("ItemSales")))
        Assert.Equal(CDbl(before("ItemSalesRp")) + 58000, CDbl(after("ItemSalesRp")))
        Assert.Equal(CDbl(before("totalSales")) + CDbl(Value("SELECT Total FROM Transaksi WHERE Transaksi_ID = @p1", id)), CDbl(after("totalSales")))
        Assert.Equal(CDbl(before("dineIn")) + 1, CDbl(after("dineIn")))
        Assert.Equal("0", Value("SELECT StatusPosting FROM Transaksi WHERE Transaksi_ID = @p1", id).ToString)
        Assert.True(f.PanelPrint.Visible)
        Ui.Click(f, "ButtonCloseBon")
        Assert.False(f.PanelPrint.Visible)
        Assert.True(f.PanelKasirMenu.Visible)
    End Sub

    ' The Y report asks first (no: nothing happens), then reports what X showed and posts the
    ' finished sales, so the next X starts from nothing.
    <Fact>
    Public Sub YReportClosesTheShiftAndPostsTheFinishedSales()
        Dim id = Sale(Pos.Food2)
        OpenMenu()
        Ui.Answering(Sub() Ui.Click(f, "ButtonY"), yes:=False)
        Assert.Equal("Are you sure you want to close the Cashier Shift?", Ui.Said.Last)
        Assert.False(f.PanelPrint.Visible)
        Assert.Equal("0", Value("SELECT StatusPosting FROM Transaksi WHERE Transaksi_ID = @p1", id).ToString)
        Dim x = Report("ButtonX")
        Ui.Click(f, "ButtonCloseBon")
        Dim y = Report("ButtonY")
        Assert.Equal("Y-Report ", y("Text1"))
        For Each p In {"ItemSales", "ItemSalesRp", "totalSales", "tax", "service", "TotalCollection"}
            Assert.Equal(x(p), y(p))
        Next
        Assert.Equal("1", Value("SELECT StatusPosting FROM Transaksi WHERE Transaksi_ID = @p1", id).ToString)
        Ui.Click(f, "ButtonCloseBon")
        Assert.Equal("0", Report("ButtonX")("ItemSales"))
    End Sub

    ' The Z report first takes the stock count of the counted items (typed on the numpad), books
    ' the difference, then reports today's posted sales with the stock variance flag.
    <Fact>
    Public Sub ZReportBooksTheStockCountAndReportsTodaysPostedSales()
        Dim id = Sale(Pos.Drink)
        OpenMenu()
        Ui.Answering(Sub() Ui.Click(f, "ButtonY"))
        Ui.Click(f, "ButtonCloseBon")
        ' The counted item starts at 10 in stock, with no earlier count of it today.
        Pos.Exec("DELETE FROM StokOpnameDetail WHERE Barang_ID = 'B-951'")
        Pos.Exec("UPDATE Barang SET Jumlah = 10 WHERE Barang_ID = 'B-951'")
        Ui.Click(f, "ButtonZ")
        Assert.True(f.PanelZ.Visible)
        Count(7)
        Dim z = Report("ButtonPrintZ")
        Assert.Equal("Z-Report ", z("Text1"))
        Assert.Equal("1", z("Stock"))
        Assert.InRange(CDbl(z("ItemSales")), 1, Double.MaxValue)
        Assert.Equal(CStr(Now.Date), z("TextTanggal"))
        Assert.Equal({7.0, 3.0}, TodaysCount())
        Assert.Equal(7.0, CDbl(Value("SELECT Jumlah FROM Barang WHERE Barang_ID = 'B-951'")))
        ' A second count the same day replaces the first: its booking is undone before the new one.
        Ui.Click(f, "ButtonCloseBon")
        Ui.Click(f, "ButtonZ")
        Count(6)
        Report("ButtonPrintZ")
        Assert.Equal({6.0, 4.0}, TodaysCount())
        Assert.Equal(6.0, CDbl(Value("SELECT Jumlah FROM Barang WHERE Barang_ID = 'B-951'")))
    End Sub

    ' Clicks the counted item's cell in the stock-count grid (the row becomes current and TextPos
    ' follows it) and types the count on the numpad.
    Private Sub Count(n As Integer)
        Dim cm = CType(f.BindingContext(f.DataGridZ.DataSource, f.DataGridZ.DataMember), CurrencyManager)
        Dim rows = CType(cm.List, DataView)
        Dim row = Enumerable.Range(0, rows.Count).First(Function(i) CStr(rows(i)("Item")) = Counted)
        Dim cell = f.DataGridZ.GetCellBounds(row, 2)
        GetType(Control).GetMethod("OnMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.DataGridZ, {New MouseEventArgs(MouseButtons.Left, 1, cell.X + 5, cell.Y + 5, 0)})
        Assert.Equal(CStr(row), f.TextPos.Text)
        Ui.Click(f, "ButtonNum" & n)
    End Sub

    ' Today's count of the counted item: {count, difference}, one row only.
    Private Shared Function TodaysCount() As Double()
        Dim rows = Pos.Rows("SELECT d.Jumlah, d.Beda FROM StokOpnameDetail d LEFT JOIN StokOpname s ON d.StokOpname_ID = s.StokOpname_ID WHERE d.Barang_ID = 'B-951' AND CONVERT(VARCHAR(10), s.Tanggal, 20) = @p1", Now.ToString("yyyy-MM-dd")).Rows
        Assert.Equal(1, rows.Count)
        Return {CDbl(rows(0)(0)), CDbl(rows(0)(1))}
    End Function

    ' After the Z report the day goes by mail: Branch.Info3's addresses, the day's figures in the
    ' body, d-m-yyyy.xls with the day's sales and UnSold.pdf attached, the run logged as SYNCHRON.
    <Fact>
    Public Sub EndOfDayMailSendsTheDaysFiguresWorkbookAndUnsoldList()
        Dim before = Value("SELECT Info3 FROM BRANCH")
        Pos.Exec("UPDATE BRANCH SET Info3 = @p1", "rep-boss@example.com" & vbCrLf & "rep-owner@example.com")
        Dim id As String, z As Dictionary(Of String, String)
        Try
            id = Sale(Pos.Food2, Pos.Drink)
            OpenMenu()
            Ui.Answering(Sub() Ui.Click(f, "ButtonY"))
            Ui.Click(f, "ButtonCloseBon")
            Ui.Click(f, "ButtonZ")
            Ui.Said.Clear()
            z = Report("ButtonPrintZ")
        Finally
            Pos.Exec("UPDATE BRANCH SET Info3 = @p1", If(before Is Nothing OrElse IsDBNull(before), "", before))
        End Try
        Assert.Equal({"Do you want to send it to email?"}, Ui.Said)
        Dim file = Now.Day & "-" & Now.Month & "-" & Now.Year & ".xls"
        Dim mail = SyncData.WaitForLine("thunderbird.txt", "rep-boss@example.com;rep-owner@example.com")
        Assert.StartsWith("to=rep-boss@example.com;rep-owner@example.com" & vbTab & "subject=Report " & Now.Date & " ", mail)
        Assert.Contains("\nItem Sales : [Qty = " & z("ItemSales") & ", Amount = ", mail)
        ' covers are the day's guests, and the average per guest divides the day's bills by them
        Assert.Contains("\nTOTAL COVER : [Qty = " & z("TotalCovers") & "]", mail)
        Dim day = Pos.Rows("SELECT SUM(Total), SUM(JumlahOrang) FROM Transaksi WHERE StatusSelesai = 1 AND StatusPosting = 1 AND CONVERT(VARCHAR(10), TanggalOut, 20) = @p1", Now.ToString("yyyy-MM-dd")).Rows(0)
        Assert.Contains("\nAVG BILL : [Amount = " & Module1.Angka(CInt(CDbl(day(0)) / CDbl(day(1)))) & "]", mail)
        Assert.Contains("\nCASH : [Amount = ", mail)
        Assert.Contains("\nTOTAL COLLECTION - FOC : [Amount = " & Module1.Angka(z("TotalCollection")) & "]", mail)
        Assert.Contains("\n---Controlled Stock---\n", mail)
        Assert.EndsWith("attachment=file:///" & Db.RunFolder & "\" & file & ",file:///" & Db.RunFolder & "\UnSold.pdf", mail)
        Assert.Contains(SyncData.Sheets(file)("SLPOSA"), Function(r) r(8) = id)
        Dim unsold = IO.File.ReadAllText("UnSold.pdf")
        Assert.StartsWith("Report_UnsoldItems", unsold)
        Assert.Contains("ID = " & Format(Now.Date, "d"), unsold)
        Assert.NotNull(Value("SELECT Modul FROM [LOG] WHERE Modul = 'SYNCHRON' AND Activity = @p1", CStr(Now.Date)))
    End Sub

    ' The mail's early exits: with no recipients in Branch.Info3 nothing is asked; when the cashier declines,
    ' no workbook is written and nothing goes to Thunderbird.
    <Fact>
    Public Sub EndOfDayMailStopsWithoutRecipientsOrWhenDeclined()
        Dim file = Now.Day & "-" & Now.Month & "-" & Now.Year & ".xls"
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Dim before = Value("SELECT Info3 FROM BRANCH")
        Try
            Pos.Exec("UPDATE BRANCH SET Info3 = ''")
            OpenMenu()
            Ui.Click(f, "ButtonZ")
            Ui.Said.Clear()
            Report("ButtonPrintZ")
            Assert.Empty(Ui.Said)
            Pos.Exec("UPDATE BRANCH SET Info3 = @p1", "rep-declined@example.com")
            Ui.Click(f, "ButtonCloseBon")
            Ui.Click(f, "ButtonZ")
            Report("ButtonPrintZ", yes:=False)
            Assert.Equal({"Do you want to send it to email?"}, Ui.Said)
        Finally
            Pos.Exec("UPDATE BRANCH SET Info3 = @p1", If(before Is Nothing OrElse IsDBNull(before), "", before))
        End Try
        Assert.False(IO.File.Exists(file))
        Assert.DoesNotContain("rep-declined@example.com", If(IO.File.Exists("thunderbird.txt"), IO.File.ReadAllText("thunderbird.txt"), ""))
    End Sub

    ' The mail's second open-item pass (NET SIZE) looks up each sold open item's size while the list of
    ' sold open items is still being read: an open item sold in a package today (a "Cup [R]" option)
    ' is counted under NET SIZE [R] and the mail still goes out.
    <Fact>
    Public Sub EndOfDayMailCountsAnOpenItemSoldInAPackage()
        If Pos.Rows("SELECT MasterBarang_ID FROM MasterBarang WHERE MasterBarang_ID = 'REPM-1'").Rows.Count = 0 Then
            Pos.Exec("INSERT INTO MasterBarang (MasterBarang_ID, Nama, NamaLain, Grup, SubGrup, Barcode, Satuan, Warna, StatusAktif, StatusOpenItem) VALUES ('REPM-1', 'Rep Cup Option', '', 'REP RAW', '', '', 'PCS', '', 1, 1)")
            Pos.Exec("INSERT INTO BARANG VALUES ('REPB-1', 'REPM-1', 0, '')")
            Pos.Exec("INSERT INTO OpenItem VALUES ('REPM-1', @p1, 1, 0)", Value("SELECT MasterBarang_ID FROM MasterBarang WHERE Nama = 'Cup [R]'"))
        End If
        Dim id = "REPT-" & Now.Ticks
        Pos.Exec("INSERT INTO Transaksi (Transaksi_ID, IDHari, NoMesin, TanggalIn, TanggalOut, Meja_ID, Member_ID, Name, Address, Phone, JumlahOrang, Karyawan_ID, Kasir_ID, Service, PPN1, Total, JumlahBayar, StatusDineIn, StatusSelesai, StatusPosting, Keterangan) " &
                 "VALUES (@p1, 1, '1', @p2, @p2, 'B-995', '', '', '', '', 1, 'B-001', 'B-001', 0, 0, 45000, 45000, 1, 1, 1, '')", id, Now)
        Pos.Exec("INSERT INTO TransaksiDetail VALUES (@p1, 'B-905', 1, 45000, 0, '', 0, @p2, 1, 1, 0, @p3)", id & "-1", Now, id)
        Pos.Exec("INSERT INTO TransaksiPaketDetail (Barang_ID, Jumlah, Harga, Diskon, Catatan, StatusVisible, StatusChange, StatusMain, StatusDisplay, Paket_ID, TransaksiDetail_ID, Transaksi_ID, StatusFOC) VALUES ('REPB-1', 1, 0, 0, '', 1, '', 0, 1, 'B-905', @p1, @p2, 0)", id & "-1", id)
        Pos.Exec("INSERT INTO Pembayaran (Pembayaran_ID, Tanggal, Transaksi_ID, NoSplit, TipePembayaran, JumlahBayar, Karyawan_ID) VALUES (@p1, @p2, @p3, 0, 'CASH', 45000, 'B-001')", id & "-P", Now, id)
        Dim before = Value("SELECT Info3 FROM BRANCH")
        Pos.Exec("UPDATE BRANCH SET Info3 = @p1", "rep-open@example.com")
        Try
            OpenMenu()
            Ui.Click(f, "ButtonZ")
            Report("ButtonPrintZ")
        Finally
            Pos.Exec("UPDATE BRANCH SET Info3 = @p1", If(before Is Nothing OrElse IsDBNull(before), "", before))
        End Try
        Dim mail = SyncData.WaitForLine("thunderbird.txt", "to=rep-open@example.com")
        Assert.Matches("\\nNET SIZE \[R\] : \[Qty = [1-9]", mail)
    End Sub
End Class
