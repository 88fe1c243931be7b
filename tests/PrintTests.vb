Imports VelteVan
Imports VelteVan.Module1

' NorroRel's reports (norrorel.md 1.5), each run from FormMain's Report menu with its FormReportFilter
' answered as a person answers it. The figures are made first through the programs: two bills on the point
' of sale (FormPenjualan's handlers, tests/Pos.vb), one paid in cash, one partly with a voucher, and goods
' received through FormPembelian. The bills are then dated on a day no other run uses (and posted, as the
' Y report does), so a report of that day holds this test's figures only. Each test reads the viewer's
' rendering and the rows the report wrote into OTemp's PRINT tables.
<Collection("db")>
Public Class PrintTests
    ''' <summary>
    ''' The item group every test item is filed under; the group-filtered reports are run on this
    ''' name, so they see only these items.
    ''' </summary>
    Private Const Grup As String = "00 PRINT"
    ''' <summary>
    ''' The three items' names. Sate and Teh are sold on both bills, while Sisa is never sold and so
    ''' must appear in the unsold-items report.
    ''' </summary>
    Private Const Sate As String = "Prt Sate", Teh As String = "Prt Teh", Sisa As String = "Prt Sisa"
    Private Const Voucher As String = "V.PRINT"
    ''' <summary>
    ''' The table name given to the Meja row 'B-997', on which both bills are opened.
    ''' </summary>
    Private Const Table As String = "97"

    ' The day's bills: A = 2 Sate + 1 Teh in cash, B = 1 Sate + 1 Teh, 5,000 by voucher and the rest in cash.
    Private Shared day As Date, billA As String, billB As String, totalA As Double, totalB As Double
    ''' <summary>
    ''' These are shared rather than per-instance because xUnit builds a new instance for every
    ''' test, yet the day's figures are made only once.
    ''' </summary>
    Private Shared cashB As Double, waiter As String
    ''' <summary>
    ''' The flag is set before the attempt. A failed setup is therefore not retried: its exception
    ''' is kept and rethrown by each later constructor, so every test fails with the same cause.
    ''' </summary>
    Private Shared made As Boolean, madeError As Exception
    ''' <summary>
    ''' This is the program's own main form. Its report menu items and print viewer are what the
    ''' tests drive.
    ''' </summary>
    Private ReadOnly main As NorroRel.FormMain

    Public Sub New(db As Db)
        main = SyncData.Main()
        ' The OTemp connection is opened only once on the shared main form, and Rows reads the
        ' report tables through it.
        If main.conn_temp Is Nothing Then
            main.conn_temp = New ADODB.Connection
            main.conn_temp.ConnectionString = "DSN=OTemp"
            main.conn_temp.Open()
        End If
        If Not made Then
            made = True
            Try
                MakeTheDay()
            Catch ex As Exception
                madeError = ex
            End Try
        End If
        ' The setup error is wrapped and rethrown for every test instance, including the one that
        ' made the attempt.
        If madeError IsNot Nothing Then Throw New InvalidOperationException("the day's figures were not made", madeError)
    End Sub

    Private Sub MakeTheDay()
        Pos.Ensure()
        ' Each seed insert first checks that its key is absent, so running the tests again on the
        ' same database adds no duplicate rows.
        If Pos.Rows("SELECT Grup FROM Grup WHERE Grup = @p1", Grup).Rows.Count = 0 Then Pos.Exec("INSERT INTO GRUP VALUES (@p1, '120;40;200', 0)", Grup)
        ' Each entry is id, name and selling price. The prices, 30000, 10000 and 5000, are the
        ' source of every money figure asserted below.
        For Each i In {New Object() {"PRT-1", Sate, 30000}, New Object() {"PRT-2", Teh, 10000}, New Object() {"PRT-3", Sisa, 5000}}
            If Pos.Rows("SELECT MasterBarang_ID FROM MasterBarang WHERE MasterBarang_ID = @p1", i(0)).Rows.Count = 0 Then
                Pos.Exec("INSERT INTO MasterBarang (MasterBarang_ID, Nama, NamaLain, Grup, SubGrup, Barcode, Satuan, HargaJual, Warna, StatusAktif, StatusInventory, StatusJual) " &
                         "VALUES (@p1, @p2, '', @p3, '', @p1, 'PORSI', @p4, '120;40;200', 1, 1, 1)", i(0), i(1), Grup, i(2))
                ' A BARANG row keyed by the same id as the master item is written beside it.
                Pos.Exec("INSERT INTO BARANG VALUES (@p1, @p1, 0, '')", i(0))
            End If
        Next
        If Pos.Rows("SELECT Meja_ID FROM Meja WHERE Meja_ID = 'B-997'").Rows.Count = 0 Then Pos.Exec("INSERT INTO Meja VALUES ('B-997', @p1, 4, 840, 60, 120, 90, @p2)", Table, Pos.Level)
        ' The voucher payment type carries the value 5000, which the voucher test expects to see
        ' paid.
        If Pos.Rows("SELECT TipePembayaran_ID FROM TipePembayaran WHERE TipePembayaran_ID = 'B-981'").Rows.Count = 0 Then Pos.Exec("INSERT INTO TipePembayaran VALUES ('B-981', @p1, 5000, '', '', 1)", Voucher)

        ' The point-of-sale form serves both sales and is disposed even if a sale fails its
        ' assertion.
        Dim f = Pos.Open()
        Try
            ' An empty paidFirst means bill A is paid wholly in cash.
            billA = Sale(f, {Sate, Sate, Teh}, "")
            billB = Sale(f, {Sate, Teh}, Voucher)
        Finally
            f.Dispose()
        End Try
        ' Dating happens only after both sales are settled, so it overwrites whatever dates the
        ' sale itself stored.
        day = SyncData.FreeDay()
        For Each b In {billA, billB}
            ' The bill, its lines and its payments are all moved to noon of the chosen day.
            ' Reports that read any one of these tables therefore all find the day's figures.
            Pos.Exec("UPDATE Transaksi SET TanggalIn = @p1, TanggalOut = @p1, StatusPosting = 1 WHERE Transaksi_ID = @p2", day.AddHours(12), b)
            Pos.Exec("UPDATE TransaksiDetail SET Tanggal = @p1 WHERE Transaksi_ID = @p2", day.AddHours(12), b)
            Pos.Exec("UPDATE Pembayaran SET Tanggal = @p1 WHERE Transaksi_ID = @p2", day.AddHours(12), b)
        Next
        ' Totals are read back from what the program stored instead of being recomputed from
        ' prices. The tests thus make no assumption about how the stored total relates to the
        ' 110000 item gross.
        totalA = CDbl(Pos.Rows("SELECT Total FROM Transaksi WHERE Transaksi_ID = @p1", billA).Rows(0)(0))
        totalB = CDbl(Pos.Rows("SELECT Total FROM Transaksi WHERE Transaksi_ID = @p1", billB).Rows(0)(0))
        ' B's cash share is read from the stored payments because the amount keyed in was rounded
        ' up to a whole number.
        cashB = CDbl(Pos.Rows("SELECT SUM(JumlahBayar) FROM Pembayaran WHERE Transaksi_ID = @p1 AND TipePembayaran = 'CASH'", billB).Rows(0)(0))
        ' The employee name on bill A is what the per-waiter and item-detail reports are expected
        ' to show.
        waiter = CStr(Pos.Rows("SELECT Nama FROM Karyawan K, Transaksi T WHERE K.Karyawan_ID = T.Karyawan_ID AND T.Transaksi_ID = @p1", billA).Rows(0)(0))

        ' 10 Sate received that day through FormPembelian's own grid and Save button.
        Dim p As New NorroRel.FormPembelian(main)
        p.Show()
        p.DateTimeTanggal.Value = day.AddHours(10)
        ' The row is added straight to the grid's table in column order: blank code, name, group,
        ' quantity 10, unit, price 12000.
        CType(p.DataGridPO.DataSource, DataSet).Tables(p.DataGridPO.DataMember).Rows.Add("", Sate, Grup, "10", "PORSI", "12000")
        ' Save is clicked inside Ui.Answering, which answers any questions the form asks.
        Ui.Answering(Sub() Ui.Click(p, "ButtonMasuk"))
        p.Close()
        ' A count that day: 8 Sate counted, 1 short, the rows FormStokOpname's Input_Temp keeps.
        Dim so = "PRT-SO-" & day.Ticks
        Pos.Exec("INSERT INTO StokOpname VALUES (@p1, @p2, 'B')", so, day.AddHours(20))
        ' The next detail id is taken as MAX plus 1 within the insert itself. The row is item
        ' PRT-1 counted at 8 with a difference of -1.
        Pos.Exec("INSERT INTO StokOpnameDetail VALUES ((SELECT ISNULL(MAX(StokOpnameDetail_ID), 0) + 1 FROM StokOpnameDetail), 'PRT-1', 8, -1, @p1)", so)
    End Sub

    ' A bill as the order and cashier screens make it: the items on table 97, the cashier screen, an
    ' optional voucher (it pays its own value), then the rest in cash on the numpad and Settle.
    Private Shared Function Sale(f As FormPenjualan, items As String(), paidFirst As String) As String
        ' The id returned here is the transaction id that the StatusSelesai check and the later
        ' date updates rely on.
        Dim id = Pos.OpenTable(f, Table, "PRINT GUEST")
        For Each i In items
            Pos.AddItem(f, i)
        Next
        Ui.Answering(Sub()
                         Ui.Click(f, "ButtonKasir")
                         If paidFirst <> "" Then PayType(f, paidFirst)
                         ' Without a voucher, the rest is the grand total. After a voucher, the
                         ' change box is negated, so a change reading of -35000 means 35000 is
                         ' still owed.
                         Dim rest = If(paidFirst = "", CDbl(f.TextGrandTotalC.Text), -CDbl(f.TextKembaliC.Text))
                         PayType(f, "CASH")
                         Ui.Click(f, "ButtonOther")
                         ' The rounded-up amount is keyed one digit at a time. For example, 35000
                         ' clicks ButtonNum3, ButtonNum5 and then ButtonNum0 three times. Ceiling
                         ' keeps a decimal point out of the digits.
                         For Each c In CStr(Math.Ceiling(rest))
                             Ui.Click(f, "ButtonNum" & c)
                         Next
                         Ui.Click(f, "ButtonAddBayar")
                     End Sub, pin:=Pos.Pin)
        ' A StatusSelesai of 1 shows that the settle step closed the bill; otherwise the bill
        ' would not count as a finished sale.
        Assert.Equal("1", Pos.Rows("SELECT StatusSelesai FROM Transaksi WHERE Transaksi_ID = @p1", id).Rows(0)(0).ToString)
        Return id
    End Function

    Private Shared Sub PayType(f As FormPenjualan, name As String)
        ' Up to five pages of the six payment buttons are searched, clicking ButtonNextPay after
        ' each miss. The method throws only when no visible button's text matches.
        For n = 1 To 5
            Dim b = {f.ButtonPay1, f.ButtonPay2, f.ButtonPay3, f.ButtonPay4, f.ButtonPay5, f.ButtonPay6}.FirstOrDefault(Function(x) x.Visible AndAlso x.Text = name)
            If b IsNot Nothing Then
                Pos.Press(b)
                Return
            End If
            Ui.Click(f, "ButtonNextPay")
        Next
        Throw New InvalidOperationException("no payment type " & name)
    End Sub

    ' Runs a Report menu item: the filter form gets the dates, the choices (in order) and the option, then
    ' OK. Returns the viewer's rendering.
    Private Function Run(item As ToolStripMenuItem, Optional choices As String() = Nothing, Optional opt As Boolean = False, Optional [on] As Date = Nothing) As String
        ' Only a FormReportFilter is filled in. Any other form that opens during the click is left
        ' to Ui.Answering's own handling.
        Ui.Answering(Sub() item.PerformClick(), other:=Sub(form)
                                                           Dim r = TryCast(form, NorroRel.FormReportFilter)
                                                           If r Is Nothing Then Return
                                                           ' An omitted date arrives as Date's default value,
                                                           ' and in that case the shared day is used.
                                                           r.DateDari.Value = If([on] = Nothing, day, [on])
                                                           ' Setting both ends to the same date makes the
                                                           ' report cover one day.
                                                           r.DateSampai.Value = r.DateDari.Value
                                                           For i = 0 To If(choices, {}).Length - 1
                                                               ' The choices fill Combo1, Combo2 and so on, in
                                                               ' order. An empty string still overwrites that
                                                               ' combo's text.
                                                               Ui.Part(r, "Combo" & (i + 1)).Text = choices(i)
                                                           Next
                                                           r.CheckPilihan.Checked = opt
                                                           Ui.Click(r, "ButtonOK")
                                                       End Sub)
        ' The text of the viewer's first child control is taken as the report's rendering, which
        ' the tests search for field values.
        Return main.frmPrint.CrystalReportViewer.Controls(0).Text
    End Function

    ' The rows of an OTemp table, each as its 20 fields' texts.
    Private Function Rows(table As String) As List(Of String())
        Dim rs As ADODB.Recordset = Nothing
        ' The table name is pasted into the SQL; callers pass only PRINT or PRINT2.
        SQLCommand(main.conn_temp, rs, "SELECT * FROM " & table)
        Dim result As New List(Of String())
        Do Until rs.EOF
            ' Exactly the first 20 fields are read, so the table must have at least 20. Appending
            ' "" turns a DBNull into an empty string.
            result.Add(Enumerable.Range(0, 20).Select(Function(i) CStr(rs.Fields(i).Value & "")).ToArray())
            rs.Move(1)
        Loop
        Return result
    End Function

    Private Shared Function Num(text As String) As Double
        ' An empty text counts as 0, matching the empty strings that Rows produces for nulls, so
        ' Sum treats missing numbers as zero.
        Return If(text = "", 0, CDbl(text))
    End Function

    <Fact>
    Public Sub DailyTurnoverShowsTheDaysGrossTotalAndPaymentsByType()
        Dim shown = Run(main.MenuOmsetPerHari)
        Assert.StartsWith("Report_OmsetPerHari", shown)
        Assert.Contains("TextTanggal: " & day.Date, shown)
        Dim printed = Rows("PRINT")
        ' The fourteenth column separates the sections: "0" is the daily row, "1" holds payments
        ' by type and "2" holds vouchers. Single also proves there is exactly one daily row.
        Dim daily = printed.Single(Function(r) r(13) = "0")
        Assert.Equal(day.ToString("dd/MM/yyyy"), daily(0))
        ' The gross is 2×30000 + 10000 for A plus 30000 + 10000 for B, which is 110000.
        Assert.Equal(110000.0, Num(daily(14)))
        Assert.Equal(totalA + totalB, Num(daily(19)))
        ' Cash is all of bill A plus B's cash share, since B's 5000 went to the voucher section.
        Assert.Equal(totalA + cashB, Num(printed.Single(Function(r) r(13) = "1" AndAlso r(2) = "CASH")(14)))
        Assert.Equal(5000.0, Num(printed.Single(Function(r) r(13) = "2" AndAlso r(2) = Voucher)(14)))
    End Sub

    <Fact>
    Public Sub BestSellingMenuListsTheGroupsItemsMostSoldFirst()
        Assert.StartsWith("Report_MenuTerlaris", Run(main.MenuMenuTerlaris, {"0", Grup}))
        ' The order is part of the check: Sate, with 3 sold, comes before Teh, with 2.
        Assert.Equal({Sate & "=3", Teh & "=2"}, Rows("PRINT").Select(Function(r) r(1) & "=" & Num(r(19))).ToArray())
    End Sub

    <Fact>
    Public Sub BillsPerWaiterCountsTheDaysBills()
        Assert.StartsWith("Report_Karyawan", Run(main.MenuKaryawan, {waiter}))
        ' The expected result is a single row showing the date, the waiter and 2 bills.
        Assert.Equal({day.ToString("dd/MM/yyyy") & "/" & waiter & "/2"}, Rows("PRINT").Select(Function(r) r(0) & "/" & r(1) & "/" & Num(r(19))).ToArray())
    End Sub

    <Fact>
    Public Sub ZReportSumsTheDaysPostedSalesAndCollection()
        Dim shown = Run(main.MenuZReport, {"Z", ""})
        Assert.StartsWith("Report_ZReport", shown)
        ' Carriage returns are stripped and the expected text ends in a line feed, so only a whole
        ' line matches, for example ItemSales = 5 but not 50.
        Assert.Contains("ItemSales = 5" & vbLf, shown.Replace(vbCr, ""))
        Assert.Contains("ItemSalesRp = 110000" & vbLf, shown.Replace(vbCr, ""))
        Assert.Contains("totalSales = " & (totalA + totalB) & vbLf, shown.Replace(vbCr, ""))
        Assert.Contains("TotalCollection = " & (totalA + cashB) & vbLf, shown.Replace(vbCr, ""))
        Assert.Contains("itemVoucherRp = 5000" & vbLf, shown.Replace(vbCr, ""))
        Assert.Contains("Text1: Z-Report ", shown)
        ' This checks the voucher row in the report's "1" section: its name, a count of 1 and an
        ' amount of 5000.
        Assert.Contains({Voucher, "1", "5000"}, Rows("PRINT").Where(Function(r) r(19) = "1").Select(Function(r) {r(0), r(14), r(15)}))
    End Sub

    ' The open-item pass of the Z report (FormPrint.ZReport.vb:835-1030): an open item sold as a package option
    ' is looked up for its size while the list of sold open items is still being read, in the paid
    ' (NET SIZE) pass as well; both passes count it under its parent's size.
    <Fact>
    Public Sub ZReportCountsAnOpenItemSoldInAPackageUnderItsParentsSize()
        ' Only the option's id is checked, but all four rows are inserted together, so the cup and
        ' the OpenItem link already exist whenever it does.
        If Pos.Rows("SELECT MasterBarang_ID FROM MasterBarang WHERE MasterBarang_ID = 'PRT-OPT'").Rows.Count = 0 Then
            Pos.Exec("INSERT INTO MasterBarang (MasterBarang_ID, Nama, NamaLain, Grup, SubGrup, Barcode, Satuan, Warna, StatusAktif, StatusJual) VALUES ('PRT-CUP', 'Prt Cup [R]', '', @p1, '', '', 'PCS', '', 1, 0)", Grup)
            Pos.Exec("INSERT INTO MasterBarang (MasterBarang_ID, Nama, NamaLain, Grup, SubGrup, Barcode, Satuan, Warna, StatusAktif, StatusOpenItem) VALUES ('PRT-OPT', 'Prt Cup Option', '', @p1, '', '', 'PCS', '', 1, 1)", Grup)
            Pos.Exec("INSERT INTO BARANG VALUES ('PRT-OPT', 'PRT-OPT', 0, '')")
            Pos.Exec("INSERT INTO OpenItem VALUES ('PRT-OPT', 'PRT-CUP', 1, 0)")
        End If
        ' A separate free day keeps this bill out of the shared day's figures and keeps those
        ' figures out of this report.
        Dim other = SyncData.FreeDay(), id = "PRT-T" & Now.Ticks
        ' The bill is written directly as settled and posted, for 45000 on table 'B-997'.
        Pos.Exec("INSERT INTO Transaksi (Transaksi_ID, IDHari, NoMesin, TanggalIn, TanggalOut, Meja_ID, Member_ID, Name, Address, Phone, JumlahOrang, Karyawan_ID, Kasir_ID, Service, PPN1, Total, JumlahBayar, StatusDineIn, StatusSelesai, StatusPosting, Keterangan) " &
                 "VALUES (@p1, 1, '1', @p2, @p2, 'B-997', '', '', '', '', 1, 'B-001', 'B-001', 0, 0, 45000, 45000, 1, 1, 1, '')", id, other)
        Pos.Exec("INSERT INTO TransaksiDetail VALUES (@p1, 'B-905', 1, 45000, 0, '', 0, @p2, 1, 1, 0, @p3)", id & "-1", other, id)
        ' The open item is recorded as a package option with quantity 2 and price 0 under the
        ' bill's only line.
        Pos.Exec("INSERT INTO TransaksiPaketDetail (Barang_ID, Jumlah, Harga, Diskon, Catatan, StatusVisible, StatusChange, StatusMain, StatusDisplay, Paket_ID, TransaksiDetail_ID, Transaksi_ID, StatusFOC) VALUES ('PRT-OPT', 2, 0, 0, '', 1, '', 0, 1, 'B-905', @p1, @p2, 0)", id & "-1", id)
        Run(main.MenuZReport, {"Z", ""}, [on]:=other)
        ' The report's "2" section holds the size rows. The [R] in the expected labels comes from
        ' the parent item's name, 'Prt Cup [R]'.
        Dim sizes = Rows("PRINT").Where(Function(r) r(19) = "2").Select(Function(r) r(0) & "=" & Num(r(14))).ToList()
        Assert.Contains("SIZE [R]=2", sizes)
        Assert.Contains("NET SIZE [R]=2", sizes)
    End Sub

    <Fact>
    Public Sub StockCardShowsTheDaysReceiptSaleAndCountWithEachMovement()
        Assert.StartsWith("Report_KartuStok", Run(main.MenuKartuStok, {Sate, ""}, opt:=True))
        ' Only rows with a zero in the fifteenth column are summed. Receipts, sales and count
        ' differences then come out as 10, -3 and -1.
        Dim card = Rows("PRINT").Where(Function(r) r(0) = Sate AndAlso Num(r(14)) = 0).ToList()
        Assert.Equal(10.0, card.Sum(Function(r) Num(r(3))))
        Assert.Equal(-3.0, card.Sum(Function(r) Num(r(5))))
        Assert.Equal(-1.0, card.Sum(Function(r) Num(r(6))))
        Dim moves = Rows("PRINT2").Where(Function(r) r(5) = Sate).ToList()
        ' SALES movements of the two bills sum to -3, which is 2 Sate from bill A and 1 from bill
        ' B.
        Assert.Equal(-3.0, moves.Where(Function(r) r(0) = "SALES" AndAlso (r(1) = billA OrElse r(1) = billB)).Sum(Function(r) Num(r(14))))
    End Sub

    <Fact>
    Public Sub StockCountResultsListTheDaysCounts()
        Assert.Contains("tanggal = " & day & " - " & day, Run(main.MenuHasilStokOpname))
        ' The one row expected is the count made in setup: item PRT-1 counted at 8 and 1 short.
        Assert.Equal({Sate & "/PRT-1/8/-1"}, Rows("PRINT").Select(Function(r) r(0) & "/" & r(1) & "/" & Num(r(17)) & "/" & Num(r(18))).ToArray())
    End Sub

    <Fact>
    Public Sub ItemSalesSumsEachItemOfTheGroup()
        Dim shown = Run(main.MenuItemSales, {"", Grup, ""}, opt:=True)
        Assert.Contains("Text1: Group Item Sales", shown)
        ' The amounts are 3 × 30000 = 90000 and 2 × 10000 = 20000, with the rows expected in that
        ' order.
        Assert.Equal({Sate & "/3/90000", Teh & "/2/20000"}, Rows("PRINT").Select(Function(r) r(2) & "/" & Num(r(14)) & "/" & Num(r(15))).ToArray())
    End Sub

    <Fact>
    Public Sub ItemSalesDetailListsEachLineWithItsCashier()
        Dim shown = Run(main.MenuItemSalesDetail, {Teh, "", ""})
        Assert.StartsWith("Report_ItemSalesDetail", shown)
        Dim lines = Rows("PRINT")
        ' Teh was sold once on each bill, so its lines add up to 2.
        Assert.Equal(2.0, lines.Where(Function(r) r(2) = Teh).Sum(Function(r) Num(r(14))))
        ' Every line's sixth column must hold the employee name read from bill A.
        Assert.All(lines, Sub(r) Assert.Equal(waiter, r(5)))
    End Sub

    <Fact>
    Public Sub DailyIncomeChartTakesTheDaysTotal()
        Assert.StartsWith("Report_ChartIncome", Run(main.MenuChartIncome))
        ' Chart rows are keyed by the date as yyyy-MM-dd text. Their amounts must add up to the
        ' two stored bill totals.
        Assert.Equal(totalA + totalB, Rows("PRINT").Where(Function(r) r(0) = day.ToString("yyyy-MM-dd")).Sum(Function(r) Num(r(14))))
    End Sub

    <Fact>
    Public Sub VouchersListTheDaysVoucherPayments()
        Assert.StartsWith("Report_Voucher", Run(main.MenuVoucher))
        ' Exactly one voucher row is expected, for the 5000 paid on bill B.
        Assert.Equal({Voucher & "/5000"}, Rows("PRINT").Select(Function(r) r(3) & "/" & Num(r(14))).ToArray())
    End Sub

    <Fact>
    Public Sub PaymentsListEachBillsPaymentsWithItsItems()
        Dim shown = Run(main.MenuPayment, {""}, opt:=True)
        Assert.StartsWith("Report_VoucherDetail", shown)
        Assert.Contains("Text1: PAYMENT", shown)
        Dim paid = Rows("PRINT")
        Assert.Equal(totalA, paid.Where(Function(r) r(4) = billA AndAlso r(3) = "CASH").Sum(Function(r) Num(r(14))))
        ' The rows are sorted as text, so the CASH row comes before the voucher's row.
        Assert.Equal({"CASH/" & cashB, Voucher & "/5000"}, paid.Where(Function(r) r(4) = billB).Select(Function(r) r(3) & "/" & Num(r(14))).OrderBy(Function(s) s).ToArray())
        ' Bill A's item rows in PRINT2 add up to its 3 items.
        Assert.Equal(3.0, Rows("PRINT2").Where(Function(r) r(6) = billA).Sum(Function(r) Num(r(14))))
    End Sub

    <Fact>
    Public Sub UnsoldItemsListTheItemsNotSoldThatDay()
        Dim shown = Run(main.MenuUnsoldItems)
        Assert.StartsWith("Report_UnsoldItems", shown)
        Assert.Contains("ID = " & Format(day, "d"), shown)
        ' Only rows whose third column is "V" are taken as the list of names.
        Dim unsold = Rows("PRINT").Where(Function(r) r(2) = "V").Select(Function(r) r(0)).ToList()
        ' Sisa must be listed because it was never sold, while Sate and Teh were sold that day and
        ' must not appear.
        Assert.Contains(Sisa, unsold)
        Assert.DoesNotContain(Sate, unsold)
        Assert.DoesNotContain(Teh, unsold)
    End Sub
End Class
