Imports VelteVan

' The order jobs, table map to kitchen, through FormPenjualan's own handlers. Tables 91 and 92 and
' the items come from tests/Pos.vb.
<Collection("db")>
Public Class OrderTests
    Implements IDisposable

    Private ReadOnly f As FormPenjualan

    Public Sub New(db As Db)
        f = Pos.Open()
        Pos.FreeTable(Pos.Table1)
        Pos.FreeTable(Pos.Table2)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Dispose()
    End Sub

    Private Sub Keys(text As String)
        For Each c In text
            Ui.Click(f, If(c = " "c, "ButtonKeySpace", "ButtonKey" & c))
        Next
    End Sub

    Private Function Lines(tid As String) As DataTable
        Return Pos.Rows("SELECT td.*, m.Nama FROM TransaksiDetail td LEFT JOIN Barang b ON td.Barang_ID = b.Barang_ID LEFT JOIN MasterBarang m ON b.MasterBarang_ID = m.MasterBarang_ID WHERE td.Transaksi_ID = @p1 ORDER BY td.TransaksiDetail_ID", tid)
    End Function

    Private Function Order(nomor As String) As DataTable
        Return Pos.Rows("SELECT t.* FROM Transaksi t LEFT JOIN Meja m ON t.Meja_ID = m.Meja_ID WHERE m.Nomor = @p1 AND t.StatusSelesai = 0", nomor)
    End Function

    ' Taps the grid where an order line is drawn: the grid's own mouse-down makes it current, then
    ' DataGridTransaksi_MouseUp calls the Click handler.
    Private Sub SelectLine(id As String)
        Dim g = f.DataGridTransaksi
        Dim view = CType(CType(f.BindingContext(g.DataSource, g.DataMember), CurrencyManager).List, DataView)
        Dim row = Enumerable.Range(0, view.Count).First(Function(i) view(i).Row(6).ToString = id)
        Dim y = Enumerable.Range(0, g.Height).First(Function(v) g.HitTest(60, v).Type = DataGrid.HitTestType.Cell AndAlso g.HitTest(60, v).Row = row)
        For Each e In {"OnMouseDown", "OnMouseUp"}
            GetType(DataGrid).GetMethod(e, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, {New MouseEventArgs(MouseButtons.Left, 1, 60, y + 2, 0)})
        Next
    End Sub

    Private Function Stock(id As String) As Double
        Return CDbl(Pos.Rows("SELECT Jumlah FROM Barang WHERE Barang_ID = @p1", id).Rows(0)(0))
    End Function

    Private Function Printed(printer As String) As String()
        Dim folder = Path.Combine(Db.RunFolder, "printers", printer)
        If Not Directory.Exists(folder) Then Return {}
        Return Directory.GetFiles(folder).OrderBy(Function(x) File.GetLastWriteTime(x)).Select(Function(x) File.ReadAllText(x)).ToArray()
    End Function

    ' A free table, guest name, phone and address typed on the on-screen keyboard, pax on the numpad.
    ' Delete and ESC act on the field being typed.
    <Fact>
    Public Sub NewOrderOnFreeTableKeepsGuestInfo()
        Pos.Login(f)
        Pos.Press(Pos.TableButton(f, Pos.Table1))
        Assert.True(f.PanelInfoBaru.Visible)
        Assert.Equal("4", f.TextJumlahBaru.Text)
        Keys("ANI")
        Ui.Click(f, "TextPhone")
        Keys("0812")
        Ui.Click(f, "ButtonKeyDel")
        Ui.Click(f, "TextAddress")
        Keys("XX")
        Ui.Click(f, "ButtonKeyESC")
        Keys("JL MAWAR")
        Ui.Click(f, "TextJumlahBaru")
        Ui.Click(f, "ButtonNumDel")
        Ui.Click(f, "ButtonNum3")
        Assert.Equal("ANI", f.TextNamaBaru.Text)
        Assert.Equal("081", f.TextPhone.Text)
        Ui.Click(f, "ButtonOKBaru")
        Assert.True(f.PanelMenu.Visible)
        Dim t = Order(Pos.Table1).Rows(0)
        Assert.Equal(f.TextIDC.Text, t("Transaksi_ID"))
        Assert.Equal({"ANI", "081", "JL MAWAR", "3", "1", "B-991"}, {t("Name"), t("Phone"), t("Address"), t("JumlahOrang").ToString, t("StatusDineIn").ToString, t("Meja_ID")})
    End Sub

    ' Take away, no table; the order screen opens on the new table-less order.
    <Fact>
    Public Sub TakeAwayOrderHasNoTable()
        Pos.Login(f)
        Ui.Click(f, "ButtonTanpaMeja")
        Keys("BUDI TA")
        Ui.Click(f, "ButtonOKBaru")
        Assert.True(f.PanelMenu.Visible)
        Dim t = Pos.Rows("SELECT Meja_ID, StatusDineIn, Name FROM Transaksi WHERE Transaksi_ID = @p1", f.TextIDC.Text).Rows(0)
        Assert.Equal({"", "0", "BUDI TA"}, {t(0).ToString, t(1).ToString, t(2).ToString})

        ' A member's phone typed as the name opens the order under the member's name. The next day
        ' number is held by another terminal's open take-away of yesterday: the fifth try clears
        ' that one, and today's open take-away of that terminal stays.
        Pos.Exec("DELETE FROM Member WHERE Member_ID = 'M-TA'")
        Pos.Exec("INSERT INTO Member (Member_ID, Nama, HP, StatusAktif) VALUES ('M-TA', 'DEWI MEMBER', '0899', 1)")
        Dim n = CInt(Pos.Rows("SELECT MAX(IDHari) FROM Transaksi WHERE CONVERT(VARCHAR(10), TanggalIn, 20) = @p1", Now.ToString("yyyy-MM-dd")).Rows(0)(0)) + 1
        Pos.Exec("INSERT INTO Transaksi (Transaksi_ID, IDHari, NoMesin, TanggalIn, Meja_ID, Name) VALUES ('TA-TODAY', @p1, 'OTHER', @p2, '', 'TODAY')", n, Now.ToString("yyyy-MM-dd HH:mm:ss"))
        Pos.Exec("INSERT INTO Transaksi (Transaksi_ID, IDHari, NoMesin, TanggalIn, Meja_ID, Name) VALUES ('TA-OLD', @p1, 'OTHER', @p2, '', 'OLD')", n + 1, Now.AddDays(-1).ToString("yyyy-MM-dd HH:mm:ss"))
        Ui.Click(f, "ButtonClose")
        Pos.Login(f)
        Ui.Click(f, "ButtonTanpaMeja")
        Keys("0899")
        Ui.Click(f, "ButtonOKBaru")
        Assert.Equal({"DEWI MEMBER", (n + 1).ToString}, {f.LabelNama.Text, f.LabelIDHariMeja.Text})
        Assert.Equal({"TA-TODAY"}, Pos.Rows("SELECT Transaksi_ID FROM Transaksi WHERE NoMesin = 'OTHER'").Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString))
        Pos.Exec("DELETE FROM Transaksi WHERE NoMesin = 'OTHER'")
    End Sub

    ' Close the order screen (logs out), then the occupied table resumes the same order.
    <Fact>
    Public Sub OccupiedTableResumesItsOrder()
        Dim tid = Pos.OpenTable(f, Pos.Table1, "CICI")
        Pos.AddItem(f, Pos.Food1)
        Ui.Click(f, "ButtonClose")
        Assert.True(f.PanelLevel.Visible)
        Assert.Equal("", f.TextPassword.Text)
        Ui.Answering(Sub() Pos.Press(Pos.TableButton(f, Pos.Table1)))
        Assert.False(f.PanelMenu.Visible)
        Pos.Login(f)
        Pos.Press(Pos.TableButton(f, Pos.Table1))
        Assert.True(f.PanelMenu.Visible)
        Assert.Equal(tid, f.TextIDC.Text)
        Assert.Equal("CICI", f.LabelNama.Text)
        Assert.Equal(1, CType(f.DataGridTransaksi.DataSource, DataSet).Tables(0).Rows.Count)
    End Sub

    ' The info strip edits the guest and moves the order to table 92, which must be free.
    <Fact>
    Public Sub OrderMovesToAFreeTable()
        Pos.OpenTable(f, Pos.Table2, "OTHER")
        Ui.Click(f, "ButtonClose")
        Dim tid = Pos.OpenTable(f, Pos.Table1, "DEDI")
        Ui.Click(f, "ButtonClose")
        Pos.Login(f)
        Pos.Press(Pos.InfoStrip(f, Pos.Table1))
        Assert.Equal("DEDI", f.TextNamaBaru.Text)
        Ui.Click(f, "TextNamaBaru")
        Keys(" S")
        f.ComboMejaBaru.Text = Pos.Table2
        Ui.Answering(Sub() Ui.Click(f, "ButtonOKBaru"))
        Assert.Contains("Table 92 is already been used", Ui.Said)
        Pos.FreeTable(Pos.Table2)
        Ui.Click(f, "ButtonOKBaru")
        Dim t = Pos.Rows("SELECT Meja_ID, Name FROM Transaksi WHERE Transaksi_ID = @p1", tid).Rows(0)
        Assert.Equal({"B-992", "DEDI S"}, {t(0), t(1)})
        Assert.True(f.PanelLevel.Visible)
    End Sub

    ' The info strip on the same table: only the open order takes the new guest info, not the settled ones before it.
    <Fact>
    Public Sub GuestEditLeavesSettledOrdersAlone()
        Dim settled = Pos.OpenTable(f, Pos.Table1, "OLD")
        Ui.Click(f, "ButtonClose")
        Pos.Exec("UPDATE Transaksi SET StatusSelesai = 1 WHERE Transaksi_ID = @p1", settled)
        Dim open = Pos.OpenTable(f, Pos.Table1, "NEW")
        Ui.Click(f, "ButtonClose")
        Pos.Login(f)
        Pos.Press(Pos.InfoStrip(f, Pos.Table1))
        Ui.Click(f, "TextNamaBaru")
        Keys("ER")
        Ui.Click(f, "ButtonOKBaru")
        Assert.Equal("NEWER", Pos.Rows("SELECT Name FROM Transaksi WHERE Transaksi_ID = @p1", open).Rows(0)(0))
        Assert.Equal("OLD", Pos.Rows("SELECT Name FROM Transaksi WHERE Transaksi_ID = @p1", settled).Rows(0)(0))
    End Sub

    ' An unprinted order is deleted with its lines; once a line is printed it is refused.
    <Fact>
    Public Sub OnlyAnUnprintedOrderIsDeleted()
        Dim tid = Pos.OpenTable(f, Pos.Table1, "EKO")
        Pos.AddItem(f, Pos.Food2)
        Ui.Click(f, "ButtonClose")
        Pos.Login(f)
        Pos.Press(Pos.InfoStrip(f, Pos.Table1))
        Ui.Click(f, "ButtonDeleteTable")
        Assert.Equal(0, Pos.Rows("SELECT Transaksi_ID FROM Transaksi WHERE Transaksi_ID = @p1", tid).Rows.Count)
        Assert.Equal(0, Lines(tid).Rows.Count)

        tid = Pos.OpenTable(f, Pos.Table1, "EKO")
        Pos.AddItem(f, Pos.Food2)
        Ui.Click(f, "ButtonPrint")
        Ui.Click(f, "ButtonClose")
        Pos.Login(f)
        Pos.Press(Pos.InfoStrip(f, Pos.Table1))
        Ui.Answering(Sub() Ui.Click(f, "ButtonDeleteTable"))
        Assert.Contains("Data can not be deleted", Ui.Said)
        Assert.Equal(1, Lines(tid).Rows.Count)
    End Sub

    ' Paging the category bar shows groups on every page until it comes back to the first.
    <Fact>
    Public Sub EveryCategoryPageShowsGroups()
        Pos.OpenTable(f, Pos.Table1, "PAGE")
        Dim first = f.ButtonKategori1.Text
        Dim pages = 0
        Do
            Assert.True(f.ButtonKategori1.Visible, "empty category page after " & pages & " pages")
            Ui.Click(f, "ButtonNextKategori")
            pages += 1
        Loop Until f.TextKategori.Text = "0" OrElse pages > 100
        Assert.Equal(first, f.ButtonKategori1.Text)
    End Sub

    ' A category shows only its items; a search by name finds one item across categories.
    <Fact>
    Public Sub MenuShowsACategoryOrASearch()
        Pos.OpenTable(f, Pos.Table1, "FINA")
        Ui.Click(f, Pos.Category(f, Pos.DrinkGroup).Name)
        Dim shown = Enumerable.Range(1, 30).Select(Function(i) CType(Ui.Part(f, "ButtonFood" & i), Button)).Where(Function(b) b.Visible).Select(Function(b) b.Text).ToList()
        Assert.Equal({Pos.Drink, Pos.DrinkJug}, shown)
        Ui.Click(f, "TextCari")
        Keys("MIE AY")
        Ui.Click(f, "ButtonKeyEnter")
        Assert.Equal(Pos.Food2, f.TextFoodPilih.Text)
        Assert.True(f.ButtonFood1.Visible)
        Assert.False(f.ButtonFood2.Visible)
        Assert.Equal(Pos.Food2, f.ButtonFood1.Text)

        ' 28 names, three of them also sold by the box, make 31 entries: the paging shows, and Next
        ' brings the last one.
        If Pos.Rows("SELECT Grup FROM Grup WHERE Grup = 'POS MENU'").Rows.Count = 0 Then
            Pos.Exec("INSERT INTO GRUP VALUES ('POS MENU', '200;120;40', 0)")
            For i = 1 To 28
                Pos.Exec("INSERT INTO MasterBarang VALUES (@p1, @p2, '', 'POS MENU', '', '', 'PCS', 0, 0, 0, 0, 0, 0, 1000, '200;120;40', 0, 1, 0, 0, 0, 1, 0, 0)", "B-8" & i.ToString("00"), "Pos Menu " & i.ToString("00"))
                If i <= 3 Then Pos.Exec("INSERT INTO CONVERSIBARANG VALUES (@p1, '1', 'BOX', '10', 'PCS', '9000', '1')", "B-8" & i.ToString("00"))
            Next
        End If
        f.TextCari.Text = ""
        Ui.Click(f, Pos.Category(f, "POS MENU").Name)
        Assert.True(f.ButtonNextFood.Visible)
        Ui.Click(f, "ButtonNextFood")
        Assert.Equal({"Pos Menu 28"}, Enumerable.Range(1, 30).Select(Function(i) CType(Ui.Part(f, "ButtonFood" & i), Button)).Where(Function(b) b.Visible).Select(Function(b) b.Text))
    End Sub

    ' An item goes in at its price, a two-digit quantity, then a note; a unit of the item (*JUG)
    ' goes in at the unit's price, under a master of its own that Barang makes for the unit.
    <Fact>
    Public Sub LineTakesQuantityAndNote()
        Dim tid = Pos.OpenTable(f, Pos.Table1, "GITA")
        Pos.AddItem(f, Pos.Food1)
        Assert.True(f.PanelNumpad.Visible)
        Ui.Click(f, "Button2Digit")
        Ui.Click(f, "ButtonNum1")
        Ui.Click(f, "ButtonNum2")
        Ui.Click(f, "ButtonNotes")
        Keys("PEDAS")
        Ui.Click(f, "ButtonKeyEnter")
        Pos.AddItem(f, Pos.DrinkJug)
        Dim l = Lines(tid)
        Assert.Equal({"12", "25000", "PEDAS"}, {l.Rows(0)("Jumlah").ToString, l.Rows(0)("Harga").ToString, l.Rows(0)("Catatan").ToString})
        Assert.Equal(Pos.DrinkJug, l.Rows(1)("Nama"))
        Assert.Equal(28000.0, CDbl(l.Rows(1)("Harga")))
        SelectLine(l.Rows(0)("TransaksiDetail_ID"))
        Assert.Equal(l.Rows(0)("TransaksiDetail_ID"), f.TextID.Text)
        Assert.True(f.PanelNumpad.Visible)
    End Sub

    ' A package line opens the package panel with its components; the main dish is swapped for
    ' another of its group.
    <Fact>
    Public Sub PackageMainDishIsSwapped()
        Dim tid = Pos.OpenTable(f, Pos.Table1, "HANA")
        Pos.AddItem(f, Pos.Package)
        Assert.True(f.PanelPaket.Visible)
        Dim parts = Pos.Rows("SELECT Barang_ID, StatusMain, Jumlah FROM TransaksiPaketDetail WHERE Transaksi_ID = @p1 ORDER BY StatusMain DESC", tid)
        Assert.Equal({"B-901", "B-903"}, parts.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString))
        Dim other = {f.ButtonUtama1, f.ButtonUtama2}.First(Function(b) b.Visible AndAlso b.Text = Pos.Food2)
        Ui.Click(f, other.Name)
        Assert.Equal("B-902", Pos.Rows("SELECT Barang_ID FROM TransaksiPaketDetail WHERE Transaksi_ID = @p1 AND StatusMain = 1", tid).Rows(0)(0))
        ' the package's quantity scales its components, 1 to 2 to 3 on a comma-decimal machine, and from 0 to 2
        Dim culture = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("id-ID")
        Try
            Ui.Click(f, "ButtonAmountPaket")
            For Each n In {"2", "3", "0", "2"}
                Ui.Click(f, "ButtonNum" & n)
                Dim scaled = Pos.Rows("SELECT Jumlah FROM TransaksiPaketDetail WHERE Transaksi_ID = @p1 ORDER BY StatusMain DESC", tid).Rows
                Assert.Equal({CInt(n) * CDbl(parts.Rows(0)("Jumlah")), CInt(n) * CDbl(parts.Rows(1)("Jumlah"))}, {CDbl(scaled(0)(0)), CDbl(scaled(1)(0))})
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        ' the notes panel also opens on a component's line
        SelectLine(Pos.Rows("SELECT TransaksiPaketDetail_ID FROM TransaksiPaketDetail WHERE Transaksi_ID = @p1 AND StatusMain = 0", tid).Rows(0)(0).ToString)
        Ui.Click(f, "ButtonNotes")
        Assert.True(f.PanelNotes.Visible)
    End Sub

    ' The guest's name on the order screen is typed anew.
    <Fact>
    Public Sub GuestIsRenamed()
        Dim tid = Pos.OpenTable(f, Pos.Table1, "IKA")
        Ui.Click(f, "LabelNama")
        Keys(" NUR")
        Ui.Click(f, "ButtonKeyEnter")
        Assert.Equal("IKA NUR", Pos.Rows("SELECT Name FROM Transaksi WHERE Transaksi_ID = @p1", tid).Rows(0)(0))
    End Sub

    ' Printing sends food to the kitchen ticket, drinks to the label printer, the captain
    ' order to the default printer, and books the stock; an unprinted line is voided, a printed one refunded.
    <Fact>
    Public Sub PrintGoesToKitchenAndBarThenRefunds()
        Dim tid = Pos.OpenTable(f, Pos.Table1, "JOKO")
        Dim food = Stock("B-901"), drink = Stock("B-903"), raw = Stock("B-906")
        Dim kitchen = Printed(Pos.Kitchen).Length, label = Printed(Pos.Label).Length, captain = Printed("default").Length
        Pos.AddItem(f, Pos.Food1)
        Pos.AddItem(f, Pos.Drink)
        Pos.AddItem(f, Pos.Recipe)
        Pos.Exec("UPDATE Master SET PrintCaptainOrder = 1")
        Try
            Ui.Click(f, "ButtonPrint")
        Finally
            Pos.Exec("UPDATE Master SET PrintCaptainOrder = 0")
        End Try
        Assert.All(Lines(tid).Rows.Cast(Of DataRow), Sub(r) Assert.Equal(1, CInt(r("StatusCetak"))))
        Assert.Equal({food - 1, drink - 1, Math.Round(raw - 0.2, 3)}, {Stock("B-901"), Stock("B-903"), Math.Round(Stock("B-906"), 3)})
        Dim ticket = Printed(Pos.Kitchen).Skip(kitchen).Single()
        Assert.StartsWith("ReportOrder", ticket)
        Assert.Contains("Nama = JOKO", ticket)
        Assert.Contains(Pos.Drink, Printed(Pos.Label).Skip(label).Single())
        Assert.Contains("ReportCaptainOrder", Printed("default").Skip(captain).Last())

        Pos.AddItem(f, Pos.Food2)
        Dim l = Lines(tid)
        SelectLine(l.Rows(3)("TransaksiDetail_ID"))
        Ui.Click(f, "ButtonVoid")
        SelectLine(l.Rows(0)("TransaksiDetail_ID"))
        Ui.Answering(Sub() Ui.Click(f, "ButtonVoid"))
        l = Lines(tid)
        Assert.Equal(4, l.Rows.Count)
        Assert.Equal({Pos.Food1, "-1"}, {l.Rows(3)("Nama"), l.Rows(3)("Jumlah").ToString})
        Assert.Equal(food, Stock("B-901"))
    End Sub

    ' Free of charge needs a supervisor's PIN; a wrong PIN leaves the line charged.
    <Fact>
    Public Sub FreeOfChargeNeedsSupervisor()
        Dim tid = Pos.OpenTable(f, Pos.Table1, "KIKI")
        Pos.AddItem(f, Pos.Food1)
        ' a wrong PIN is typed once; its warning is answered, then the PIN form is cancelled
        Dim typed = False
        Ui.Answering(Sub() Ui.Click(f, "ButtonFOC"), other:=Sub(x)
                                                               If typed Then Ui.Click(x, "ButtonBatal") : Return
                                                               typed = True
                                                               Ui.Part(x, "TextPassword").Text = "9999"
                                                               x.BeginInvoke(Sub() Ui.Click(x, "ButtonMasuk"))
                                                           End Sub)
        Assert.Contains("Cound not find the user or wrong password", Ui.Said)
        Assert.Equal(0, CInt(Lines(tid).Rows(0)("StatusFOC")))
        Ui.Answering(Sub() Ui.Click(f, "ButtonFOC"), pin:=Pos.Pin)
        Assert.Equal(1, CInt(Lines(tid).Rows(0)("StatusFOC")))
    End Sub

    ' Clear drops the selection; refresh reloads the order's lines.
    <Fact>
    Public Sub ClearAndRefresh()
        Dim tid = Pos.OpenTable(f, Pos.Table1, "LALA")
        Pos.AddItem(f, Pos.Food1)
        Assert.NotEqual("", f.TextID.Text)
        Ui.Click(f, "ButtonBatal")
        Assert.Equal("", f.TextID.Text)
        Ui.Click(f, "ButtonVoid")
        Assert.Equal(1, Lines(tid).Rows.Count)
        CType(f.DataGridTransaksi.DataSource, DataSet).Tables(0).Rows.Clear()
        Ui.Click(f, "ButtonRefresh")
        Assert.Equal(1, CType(f.DataGridTransaksi.DataSource, DataSet).Tables(0).Rows.Count)
    End Sub
End Class
