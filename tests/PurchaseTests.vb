Imports System.Reflection
Imports VelteVan.Module1

' NorroRel's purchasing and stock movements (norrorel.md 1.2) through the forms' own handlers: purchase
' orders (FormPO), receiving against POs (FormPembelian + FormCariPO), transfers out (FormPengeluaran),
' damaged stock (FormStokRusak + FormPrint) and their logs (FormLog). Each test makes its own supplier and
' item (named by Tag) and reads back BARANG, SALDOBARANG, PODETAIL and the printers/ folder.
<Collection("db")>
Public Class PurchaseTests
    Private ReadOnly main As New NorroRel.FormMain
    Private ReadOnly conn As ADODB.Connection
    Private Shared counter As Integer
    Private ReadOnly Tag As String

    Public Sub New(db As Db)
        counter += 1
        Tag = "0PU" & (Date.Now.Ticks \ 10000000 Mod 100000) & "-" & counter
        conn = New ADODB.Connection
        conn.ConnectionString = "Driver={SQL Server};Server=" & IPServer & "\SQLEXPRESS;Database=settleUP;User Id=root;Password=x;"
        conn.Open()
        Dim temp As New ADODB.Connection
        temp.ConnectionString = "DSN=OTemp"
        temp.Open()
        main.conn = conn
        main.conn_temp = temp
        main.userLevel.SetNama("1", "PURCHASE TESTER", "ADMIN")
        main.frmPrint = New NorroRel.FormPrint(main)
        ' VelteVan's first start adds PODetail.Unit (FormPenjualan.LoadAndLogin.vb:92); a fresh database lacks it.
        Try
            conn.Execute("ALTER TABLE PODetail ADD Unit varchar(255)")
        Catch ex As Exception
        End Try
    End Sub

    ' A supplier and an inventory item made the way FormMasterBarang makes one (Barang's own constructor).
    Private Function Item() As String
        Pos.Exec("INSERT INTO Supplier (Supplier_ID, Nama, Alamat1, TOC, StatusAktif) VALUES (@p1, @p2, @p3, 2, 1)", Tag, "SUP " & Tag, "JL " & Tag)
        Dim b As New NorroRel.Barang(conn, "ITEM " & Tag, "", "GRP " & Tag, "", "BC" & Tag, "PCS", 0, 0, 0, 0, 2000, "", 0, 1, 1, 0, 0, 1, 0, 0)
        Return b.MasterBarang_ID
    End Function

    Private Function Value(sql As String, ParamArray values As Object()) As Object
        Dim t = Pos.Rows(sql, values)
        If t.Rows.Count = 0 Then Return Nothing
        Return t.Rows(0)(0)
    End Function

    Private Function Stock(master As String) As Double
        Return IA(Value("SELECT SUM(Jumlah) FROM Barang WHERE MasterBarang_ID = @p1", master))
    End Function

    Private Function Saldo(master As String, column As String) As Double
        Return IA(Value("SELECT SUM(S." & column & ") FROM SaldoBarang S, Barang B WHERE S.Barang_ID = B.Barang_ID AND B.MasterBarang_ID = @p1", master))
    End Function

    Private Shared Function Grid(g As DataGrid) As DataTable
        Return CType(g.DataSource, DataSet).Tables(g.DataMember)
    End Function

    ' Clicks the row whose first column is id, as a person clicks a line of the list on screen.
    Private Shared Sub Pick(g As DataGrid, id As String)
        Dim rows = Grid(g).DefaultView
        Ui.ClickRow(g, Enumerable.Range(0, rows.Count).First(Function(r) rows(r)(0).ToString() = id))
    End Sub

    Private Shared Function Printed(action As Action) As List(Of String)
        Dim folder = Path.Combine("printers", "default")
        Directory.CreateDirectory(folder)
        Dim before = Directory.GetFiles(folder)
        action()
        Return Directory.GetFiles(folder).Except(before).Select(Function(f) File.ReadAllText(f)).ToList()
    End Function

    ' The log viewer opened by a form's Log button: its rows, read while it is open, then closed.
    Private Shared Function LogOf(form As Object, button As String) As List(Of String)
        Dim seen As New List(Of String)
        Ui.Answering(Sub() Ui.Click(form, button), other:=Sub(f)
                                                              If TypeOf f Is NorroRel.FormLog AndAlso seen.Count = 0 Then
                                                                  For Each r As DataRow In Grid(CType(f, NorroRel.FormLog).DataGridLog).Rows
                                                                      seen.Add(r(0).ToString() & "/" & r(1).ToString())
                                                                  Next
                                                                  f.Close()
                                                              End If
                                                          End Sub)
        Return seen
    End Function

    ' A PO of 10 PCS at 1500 through FormPO's own entry grid and Save button; returns its number.
    Private Function NewPo(f As NorroRel.FormPO) As String
        f.ComboDari.Text = "SUP " & Tag
        f.tCust.Rows.Add("", "ITEM " & Tag, "", "10", "PCS", "1500")
        Ui.Answering(Sub() Ui.Click(f, "ButtonMasuk"))
        Return CStr(Value("SELECT MAX(PO_ID) FROM PO WHERE Supplier_ID = @p1", Tag))
    End Function

    <Fact>
    Public Sub PurchaseOrderIsCreatedFoundEditedPrintedAndLogged()
        Dim master = Item()
        Dim f As New NorroRel.FormPO(main)
        f.Show()
        ' ordered at midnight
        f.DateTanggal.Value = Date.Today
        Dim po = NewPo(f)
        Assert.NotNull(po)
        Assert.Equal(Date.Today, CDate(Value("SELECT Tanggal FROM PO WHERE PO_ID = @p1", po)))
        Assert.Equal(1500.0, IA(Value("SELECT Harga FROM PODetail WHERE PO_ID = @p1 AND BarangMaster_ID = @p2", po, master)))

        ' view by date and supplier
        Ui.Click(f, "ButtonLihat")
        f.DateTimePicker1.Value = Date.Today
        f.DateTimePicker2.Value = Date.Today
        f.ComboDariLihat.Text = "SUP " & Tag
        Ui.Click(f, "ButtonCariPO")
        Assert.Equal({po}, Grid(f.DataGridPOLihat).Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString()).ToArray())
        Pick(f.DataGridPOLihat, po)
        Assert.Equal(po, f.TextPOID.Text)
        Assert.Equal("ITEM " & Tag, Grid(f.DataGridPODetail).Rows(0)("Item_Name"))

        ' edit: 10 -> 12; a line begun for a new PO is not taken into it
        f.tCust.Rows.Add("", "ITEM " & Tag, "", "5", "PCS", "1500")
        Ui.Answering(Sub() Ui.Click(f, "ButtonEdit"))
        Assert.Equal(1, f.tCust.Rows.Count)
        f.tCust.Rows(0)("Jumlah") = "12"
        Ui.Answering(Sub() Ui.Click(f, "ButtonUbah"))
        Assert.Equal(12.0, IA(Value("SELECT SUM(Jumlah) FROM PODetail WHERE PO_ID = @p1", po)))
        Assert.Equal(1, CInt(Value("SELECT COUNT(*) FROM PODetail WHERE PO_ID = @p1", po)))

        ' print: the preview, then the print button writes the PO and counts it in PRINT
        f.TextPOID.Text = po
        Ui.Click(f, "ButtonCetak")
        Dim pages = Printed(Sub() Ui.Click(f, "ButtonP"))
        Assert.Single(pages)
        Assert.Contains("ReportPO", pages(0))
        Assert.Contains("ID = " & po, pages(0))
        Assert.Contains("Supplier = SUP " & Tag, pages(0))
        Assert.Contains("Term = 2 MINGGU", pages(0))
        Assert.Equal(1, CInt(Value("SELECT Jumlah FROM [PRINT] WHERE ID = @p1 AND Modul = 'PO'", po)))
        ' a second print is marked as a reprint
        Ui.Click(f, "ButtonCetak")
        Assert.Contains("TextPrint: *Pencetakan ulang ke-1*", Printed(Sub() Ui.Click(f, "ButtonP"))(0))

        Assert.Equal({"Editing PO/PURCHASE TESTER", "Creating PO/PURCHASE TESTER"}, LogOf(f, "ButtonLog").ToArray())
        f.Close()
    End Sub

    <Fact>
    Public Sub CancellingPoNeedsReasonCancelsOutstandingAndStopsEdits()
        Item()
        Dim f As New NorroRel.FormPO(main)
        f.Show()
        Dim po = NewPo(f)
        ' part of the PO has come in already
        Pos.Exec("UPDATE PODetail SET JumlahDatang = 4 WHERE PO_ID = @p1", po)
        f.TextPOID.Text = po
        Ui.Click(f, "ButtonPOBatal")
        Dim start = Ui.Said.Count
        Ui.Answering(Sub() Ui.Click(f, "ButtonSimpanBatal"))
        Assert.Contains("Please fill the reason", Ui.Said.Skip(start))
        Assert.Equal(0, CInt(Value("SELECT StatusBatal FROM PO WHERE PO_ID = @p1", po)))

        f.TextPOID.Text = po
        f.TextAlasanBatal.Text = "LATE " & Tag
        Ui.Answering(Sub() Ui.Click(f, "ButtonSimpanBatal"))
        Assert.Equal(1, CInt(Value("SELECT StatusBatal FROM PO WHERE PO_ID = @p1", po)))
        Assert.Equal("LATE " & Tag, Value("SELECT KeteranganBatal FROM PO WHERE PO_ID = @p1", po))
        Assert.Equal(6.0, IA(Value("SELECT JumlahBatal FROM PODetail WHERE PO_ID = @p1", po)))

        ' a cancelled PO is listed under the cancelled box only, with its reason, and cannot be edited
        f.DateTimePicker1.Value = Date.Today
        f.DateTimePicker2.Value = Date.Today
        f.ComboDariLihat.Text = "SUP " & Tag
        f.CheckPOBatal.Checked = True
        Assert.Equal("LATE " & Tag, Grid(f.DataGridPOLihat).Rows(0)("Notes"))
        f.TextPOID.Text = po
        start = Ui.Said.Count
        Ui.Answering(Sub() Ui.Click(f, "ButtonEdit"))
        Assert.Contains("PO " & po & " cannot be changed because it's canceled", Ui.Said.Skip(start))
        Assert.False(f.LabelEdit.Visible)
        f.Close()
    End Sub

    <Fact>
    Public Sub ReceivingAgainstPoMovesStockAndPoAndEditReversesIt()
        Dim master = Item()
        Dim fpo As New NorroRel.FormPO(main)
        fpo.Show()
        Dim po = NewPo(fpo)
        fpo.Close()

        Dim f As New NorroRel.FormPembelian(main)
        f.Show()
        ' the PO is picked in FormCariPO by its number, double-clicked in the list
        TakePo(f, po)
        Assert.Equal(po & " ", f.TextNoID.Text)
        Assert.Equal("SUP " & Tag, f.ComboDari.Text)
        Dim lines = Grid(f.DataGridPO)
        Assert.Equal(1, lines.Rows.Count)
        Assert.Equal("ITEM " & Tag, lines.Rows(0)("Nama"))
        ' totals: 10 x 1500, 10% off, 500 extra, 10% tax
        f.TextDiscount.Text = "10"
        f.TextTambahan.Text = "500"
        f.TextPPN.Text = "10"
        Assert.Equal(15400.0, IA(f.TextTotal.Text))

        ' received at midnight
        f.DateTimeTanggal.Value = Date.Today
        Ui.Answering(Sub() Ui.Click(f, "ButtonMasuk"))
        Dim receipt = CStr(Value("SELECT P.Penerimaan_ID FROM Penerimaan P WHERE P.PO_ID = @p1", po & " "))
        Assert.NotNull(receipt)
        Assert.Equal(10.0, Stock(master))
        Assert.Equal(10.0, Saldo(master, "Pembelian"))
        Assert.Equal(10.0, IA(Value("SELECT JumlahDatang FROM PODetail WHERE PO_ID = @p1", po)))
        Assert.Equal(1500.0, IA(Value("SELECT HargaBeliTerakhir FROM MasterBarang WHERE MasterBarang_ID = @p1", master)))

        ' a PO with goods received can no longer be edited
        Dim fpo2 As New NorroRel.FormPO(main)
        fpo2.Show()
        fpo2.TextPOID.Text = po
        Dim start = Ui.Said.Count
        Ui.Answering(Sub() Ui.Click(fpo2, "ButtonEdit"))
        Assert.Contains("PO " & po & " cannot be changed, because item is(are) already received", Ui.Said.Skip(start))
        fpo2.Close()

        ' view, then edit 10 -> 8: the old receipt is reversed on stock and PO before the new one books
        Ui.Click(f, "ButtonLihat")
        Ui.Click(f, "DataGridPOLihat") ' not searched yet: nothing happens
        f.ComboBulan.Text = ""
        f.ComboTahun.Text = CStr(Date.Today.Year)
        Ui.Click(f, "ButtonCariPO")
        Pick(f.DataGridPOLihat, receipt)
        Assert.Equal(receipt, f.TextNP.Text)
        Assert.Equal("ITEM " & Tag, Grid(f.DataGridPODetail).Rows(0)("Item_Name"))
        Ui.Answering(Sub() Ui.Click(f, "ButtonEdit"))
        Assert.True(f.LabelEdit.Visible)
        Grid(f.DataGridPO).Rows(0)("Jumlah") = "8"
        Ui.Answering(Sub() Ui.Click(f, "ButtonUbah"))
        Assert.Equal(8.0, Stock(master))
        Assert.Equal(8.0, Saldo(master, "Pembelian"))
        Assert.Equal(8.0, IA(Value("SELECT JumlahDatang FROM PODetail WHERE PO_ID = @p1", po)))
        Assert.Equal(8.0, IA(Value("SELECT SUM(Jumlah) FROM PenerimaanDetail WHERE Penerimaan_ID = @p1", receipt)))

        f.TextNP.Text = receipt
        Ui.Click(f, "ButtonPrint")
        Dim pages = Printed(Sub() Ui.Click(f, "ButtonP"))
        Assert.Single(pages)
        Assert.Contains("ReportPembelianAkt", pages(0))
        Assert.Contains("ID = " & receipt, pages(0))
        Assert.Equal(1, CInt(Value("SELECT Jumlah FROM [PRINT] WHERE ID = @p1 AND Modul = 'Penerimaan'", receipt)))
        Assert.Equal({"Editing Purchasing/PURCHASE TESTER", "Creating Purchasing/PURCHASE TESTER"}, LogOf(f, "ButtonLog").ToArray())
        f.Close()
    End Sub

    ' Two POs of the same item taken into one receipt: each PO's line gets its own 10, and a PO taken a second
    ' time and not included again lists its lines once.
    <Fact>
    Public Sub ReceivingTwoPosBooksEachPoItsOwnQuantity()
        Item()
        Dim fpo As New NorroRel.FormPO(main)
        fpo.Show()
        Dim po1 = NewPo(fpo)
        Dim po2 = NewPo(fpo)
        fpo.Close()

        Dim f As New NorroRel.FormPembelian(main)
        f.Show()
        TakePo(f, po1)
        TakePo(f, po1, yes:=False)
        Assert.Equal(1, Grid(f.DataGridPO).Rows.Count)
        TakePo(f, po2)
        Assert.Equal(po1 & " " & po2 & " ", f.TextNoID.Text)
        Ui.Answering(Sub() Ui.Click(f, "ButtonMasuk"))
        Assert.Equal({10.0, 10.0}, Pos.Rows("SELECT JumlahDatang FROM PODetail WHERE PO_ID IN (@p1, @p2) ORDER BY PO_ID", po1, po2).Rows.Cast(Of DataRow).Select(Function(r) CDbl(IA(r(0)))).ToArray())
        f.Close()
    End Sub

    ' ButtonAmbilPO: the PO is picked in FormCariPO by its number, double-clicked in the list; the question asked
    ' when it was taken before is answered yes or no.
    Private Shared Sub TakePo(f As NorroRel.FormPembelian, po As String, Optional yes As Boolean = True)
        Ui.Answering(Sub() Ui.Click(f, "ButtonAmbilPO"), yes, other:=Sub(d)
                                                                           Dim c = TryCast(d, NorroRel.FormCariPO)
                                                                           If c Is Nothing OrElse c.TextID.Text <> "" Then Return
                                                                           c.TextID.Text = po
                                                                           Ui.Click(c, "ButtonCari")
                                                                           Assert.Equal(1, Grid(c.DataGridPO).Rows.Count)
                                                                           c.BindingContext(c.DataGridPO.DataSource, c.DataGridPO.DataMember).Position = 0
                                                                           GetType(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c.DataGridPO, {EventArgs.Empty})
                                                                       End Sub)
    End Sub

    ' Stock on hand for an item: received through FormPembelian's own grid, without a PO.
    Private Sub Receive(master As String, qty As Integer)
        Dim f As New NorroRel.FormPembelian(main)
        f.Show()
        Grid(f.DataGridPO).Rows.Add("", "ITEM " & Tag, "GRP " & Tag, CStr(qty), "PCS", "1500")
        Ui.Answering(Sub() Ui.Click(f, "ButtonMasuk"))
        f.Close()
        Assert.Equal(CDbl(qty), Stock(master))
    End Sub

    <Fact>
    Public Sub TransferOutTakesStockAndEditGivesItBack()
        Dim master = Item()
        Receive(master, 10)
        Dim f As New NorroRel.FormPengeluaran(main)
        f.Show()
        f.TextGudang.Text = "KITCHEN " & Tag
        f.TextKeterangan.Text = "NOTE " & Tag
        Grid(f.DataGridPO).Rows.Add("", "ITEM " & Tag, "GRP " & Tag, "3", "PCS", "")
        ' the line ends on its unit column, where the entry grid leaves the cursor, and Save is clicked: the form's own
        ' step on to the new row adds no line
        f.DataGridPO.CurrentCell = New DataGridCell(0, 4)
        f.ButtonMasuk.Select()
        ' sent at midnight
        f.DateTimeTanggal.Value = Date.Today
        Ui.Answering(Sub() Ui.Click(f, "ButtonMasuk"))
        Dim transfer = CStr(Value("SELECT Pengeluaran_ID FROM Pengeluaran WHERE Gudang_ID = @p1", "KITCHEN " & Tag))
        Assert.NotNull(transfer)
        Assert.Equal(1, CInt(Value("SELECT COUNT(*) FROM PengeluaranDetail WHERE Pengeluaran_ID = @p1", transfer)))
        Assert.Equal(7.0, Stock(master))
        Assert.Equal(3.0, Saldo(master, "Penjualan"))

        Ui.Click(f, "ButtonLihat")
        f.ComboBulan.Text = ""
        f.ComboTahun.Text = CStr(Date.Today.Year)
        Ui.Click(f, "ButtonCariPO")
        Pick(f.DataGridPOLihat, transfer)
        Assert.Equal("KITCHEN " & Tag, Grid(f.DataGridPOLihat).Select("ID = '" & transfer & "'")(0)("Sent To"))
        Ui.Answering(Sub() Ui.Click(f, "ButtonEdit"))
        Assert.Equal("KITCHEN " & Tag, f.TextGudang.Text)
        ' an edit deletes no line: the Delete key on a selected line leaves it
        f.DataGridPO.Select(0)
        GetType(DataGrid).GetMethod("ProcessDialogKey", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.DataGridPO, {Keys.Delete})
        Assert.Equal(1, Grid(f.DataGridPO).Rows.Count)
        Grid(f.DataGridPO).Rows(0)("Jumlah") = "2"
        Ui.Answering(Sub() Ui.Click(f, "ButtonUbah"))
        Assert.Equal(8.0, Stock(master))
        Assert.Equal(2.0, Saldo(master, "Penjualan"))
        Assert.Equal(2.0, IA(Value("SELECT SUM(Jumlah) FROM PengeluaranDetail WHERE Pengeluaran_ID = @p1", transfer)))

        f.TextNP.Text = transfer
        Ui.Click(f, "ButtonPrint")
        Dim pages = Printed(Sub() Ui.Click(f, "ButtonP"))
        Assert.Single(pages)
        Assert.Contains("ReportTransferAkt", pages(0))
        Assert.Contains("Keterangan = NOTE " & Tag, pages(0))
        Assert.Equal({"Editing Transfer Item/PURCHASE TESTER", "Creating Transfer/PURCHASE TESTER"}, LogOf(f, "ButtonLog").ToArray())

        ' a click in a list that found nothing picks nothing
        f.ComboTahun.Text = CStr(Date.Today.Year + 1)
        Ui.Click(f, "ButtonCariPO")
        Assert.Equal(0, Grid(f.DataGridPOLihat).Rows.Count)
        Ui.Click(f, "DataGridPOLihat")
        f.Close()
    End Sub

    <Fact>
    Public Sub DamagedStockTakesStockPrintsNoteAndPeriodReport()
        ' The category holds a quote, which the view and the period report must still match.
        Dim master = Item()
        Receive(master, 10)
        Dim f As New NorroRel.FormStokRusak(main)
        f.Show()
        Dim lines = Grid(f.DataGridStokRusak)
        f.ComboKategori.Text = "BROKEN'S " & Tag
        ' noted at midnight
        f.DateTimeTanggal.Value = Date.Today
        lines.Rows.Add("", "ITEM " & Tag, "4", "PCS")
        ' an item that has never been in stock is refused
        lines.Rows.Add("", "NO SUCH " & Tag, "1", "PCS")
        Dim start = Ui.Said.Count
        Ui.Answering(Sub() Ui.Click(f, "ButtonMasuk"))
        Assert.Contains("Barang tidak ditemukan", Ui.Said.Skip(start))
        Assert.Equal(10.0, Stock(master))
        lines.Rows.RemoveAt(1)
        Ui.Answering(Sub() Ui.Click(f, "ButtonMasuk"))
        Dim note = CStr(Value("SELECT StokRusak_ID FROM StokRusak WHERE Keterangan = @p1", "BROKEN'S " & Tag))
        Assert.NotNull(note)
        Assert.Equal(6.0, Stock(master))
        Assert.Equal(4.0, Saldo(master, "Penjualan"))

        ' view by period and location, then edit 4 -> 1
        Ui.Click(f, "ButtonLihatTab")
        f.DateDari.Value = Date.Today
        f.DateSampai.Value = Date.Today
        f.ComboKategoriLihat.Text = "BROKEN'S " & Tag
        Ui.Click(f, "ButtonFilter")
        Pick(f.DataGridLihat, note)
        Assert.Equal(note, f.TextStokRusakID.Text)
        Assert.Equal(4.0, IA(Grid(f.DataGridDetail).Rows(0)("Jumlah")))
        Ui.Answering(Sub() Ui.Click(f, "ButtonEdit"))
        Assert.True(f.LabelEditMode.Visible)
        lines.Rows(0)("Jumlah") = "1"
        Ui.Answering(Sub() Ui.Click(f, "ButtonUpdate"))
        Assert.Equal(9.0, Stock(master))
        Assert.Equal(1.0, Saldo(master, "Penjualan"))

        ' one note, then the period report, each printed from FormPrint's viewer
        f.TextStokRusakID.Text = note
        Ui.Click(f, "ButtonCetak")
        Dim pages = Printed(Sub() Ui.Print(main.frmPrint.CrystalReportViewer))
        Assert.Contains("ReportStokRusak", pages(0))
        Assert.Contains("Lokasi = OUTLET", pages(0))
        Assert.Contains("Keterangan = BROKEN`S " & Tag, pages(0))
        f.ComboKategoriLihat.Text = "BROKEN'S " & Tag
        Ui.Click(f, "ButtonPrint")
        pages = Printed(Sub() Ui.Print(main.frmPrint.CrystalReportViewer))
        Assert.Contains("ReportHasilStokRusak", pages(0))
        Assert.Contains("TextParam: [OUTLET] BROKEN'S " & Tag, pages(0))
        Dim report As ADODB.Recordset = Nothing
        SQLCommand(main.conn_temp, report, "SELECT Field01, Field05 FROM Print")
        Assert.Equal("ITEM " & Tag, report.Fields(0).Value)
        Assert.Equal(note, report.Fields(1).Value)

        Assert.Equal({"Mengubah Stok Rusak/PURCHASE TESTER", "Membuat Stok Rusak/PURCHASE TESTER"}, LogOf(f, "ButtonLog").ToArray())
        f.Close()
    End Sub

    ' A line typed into the entry grid: entering the grid starts it, the barcode brings the item's name and unit,
    ' and saving takes the quantity off the stock.
    <Fact>
    Public Sub DamagedStockLineTypedIntoTheGridIsSaved()
        Dim master = Item()
        Receive(master, 10)
        Dim f As New NorroRel.FormStokRusak(main)
        f.Show()
        f.ComboKategori.Text = "LEAK " & Tag
        f.ActiveControl = f.DataGridStokRusak
        Dim line = CType(f.BindingContext(f.DataGridStokRusak.DataSource, f.DataGridStokRusak.DataMember).Current, DataRowView)
        line("Kode") = "BC" & Tag
        CType(f.DataGridStokRusak, DataGrid).CurrentCell = New DataGridCell(0, 1)
        Assert.Equal({"ITEM " & Tag, "PCS"}, {line("Nama"), line("Satuan")})
        line("Jumlah") = "3"
        Ui.Answering(Sub() Ui.Click(f, "ButtonMasuk"))
        Assert.Equal(7.0, Stock(master))

        ' a search that finds nothing: the empty list is entered and left
        Ui.Click(f, "ButtonLihatTab")
        f.DateDari.Value = Date.Today.AddDays(1)
        f.DateSampai.Value = Date.Today.AddDays(1)
        Ui.Click(f, "ButtonFilter")
        Assert.Equal(0, Grid(f.DataGridLihat).Rows.Count)
        f.ActiveControl = f.DataGridLihat
        f.ActiveControl = f.ButtonFilter
        f.Close()
    End Sub

    ' A PO line typed cell by cell, Return taking the cursor on as Tab does.
    <Fact>
    Public Sub PoLineKeyedWithReturnIsSaved()
        Item()
        Dim f As New NorroRel.FormPO(main)
        f.Show()
        f.ComboDari.Text = "SUP " & Tag
        f.tCust.Rows.Add("", "ITEM " & Tag, "", "", "PCS", "")
        f.ActiveControl = f.DataGridPO
        CType(f.DataGridPO, DataGrid).CurrentCell = New DataGridCell(0, 3)
        For Each typed In {"7", "", "9000"}
            If typed <> "" Then
                Dim box = CType(f.DataGridPO.TableStyles(0).GridColumnStyles(f.DataGridPO.CurrentCell.ColumnNumber), DataGridTextBoxColumn).TextBox
                GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyPressEventArgs(typed(0))})
                box.Text = typed
            End If
            Dim column = f.DataGridPO.CurrentCell.ColumnNumber
            Ui.Key(f.DataGridPO, Keys.Return)
            Assert.NotEqual(column, f.DataGridPO.CurrentCell.ColumnNumber)
        Next
        f.ActiveControl = f.ButtonMasuk
        Ui.Answering(Sub() Ui.Click(f, "ButtonMasuk"))
        Dim line = Pos.Rows("SELECT d.Jumlah, d.Harga, d.Unit FROM PODetail d, PO p WHERE d.PO_ID = p.PO_ID AND p.Supplier_ID = @p1", Tag).Rows.Cast(Of DataRow)().Single()
        Assert.Equal({"7", "9000", "PCS"}, line.ItemArray.Select(Function(v) CStr(v)).ToArray())
        f.Close()
    End Sub
End Class
