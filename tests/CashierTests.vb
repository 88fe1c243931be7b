Imports System.Reflection
Imports VelteVan

' The cashier jobs of the point of sale: from an order on a table of its own to the paid, printed
' and booked bill, through FormPenjualan's own handlers. Its master data (payment types, cash notes,
' promotions, a recipe item) is made here once, with ids of its own (B-96x, 99xx).
<Collection("db")>
Public Class CashierTests
    Private Const Table1 As String = "93", Table2 As String = "94"
    Private Const Card As String = "CARD CASHIER", Foc As String = "FOC CASHIER", FocCompany As String = "FOC CASHIER CO", Voucher As String = "V.CASHIER"
    Private Const Promo As String = "CASHIER 10", PromoSpv As String = "CASHIER SPV"
    Private Const Soto As String = "Cashier Soto"
    Private Shared made As Boolean
    Private ReadOnly f As FormPenjualan

    Public Sub New(db As Db)
        Pos.Ensure()
        If Not made Then
            For Each m In {New Object() {"B-993", Table1, 360}, New Object() {"B-994", Table2, 520}}
                If Value("SELECT Meja_ID FROM Meja WHERE Meja_ID = @p1", m(0)) Is Nothing Then Pos.Exec("INSERT INTO Meja VALUES (@p1, @p2, 4, @p3, 60, 120, 90, @p4)", m(0), m(1), m(2), Pos.Level)
            Next
            For Each t In {New Object() {"B-961", Card, 0, ""}, New Object() {"B-962", Foc, 0, ""}, New Object() {"B-963", FocCompany, 0, "CASHIER CO"}, New Object() {"B-964", Voucher, 50000, ""}}
                If Value("SELECT TipePembayaran_ID FROM TipePembayaran WHERE TipePembayaran_ID = @p1", t(0)) Is Nothing Then Pos.Exec("INSERT INTO TipePembayaran VALUES (@p1, @p2, @p3, @p4, '', 1)", t)
            Next
            For Each c In {New Object() {9901, 50000}, New Object() {9902, 100000}}
                If Value("SELECT Value FROM CashDenomination WHERE CashDenomination_ID = @p1", c(0)) Is Nothing Then Pos.Exec("INSERT INTO CashDenomination VALUES (@p1, @p2, 1)", c)
            Next
            If Value("SELECT Program FROM ProgramDiscount WHERE ProgramDiscount_ID = 'B-961'") Is Nothing Then
                Pos.Exec("INSERT INTO ProgramDiscount VALUES ('B-961', @p1, '2020-01-01', '2099-12-31', 0, 0)", Promo)
                Pos.Exec("INSERT INTO ProgramDiscountDetail VALUES ('B-961', 'Category', @p1, 10)", Pos.FoodGroup)
                Pos.Exec("INSERT INTO ProgramDiscount VALUES ('B-962', @p1, '2020-01-01', '2099-12-31', 0, 1)", PromoSpv)
                Pos.Exec("INSERT INTO ProgramDiscountDetail VALUES ('B-962', 'Name', @p1, 50)", Pos.Food1)
            End If
            If Value("SELECT Nama FROM MasterBarang WHERE MasterBarang_ID = 'B-961'") Is Nothing Then
                Pos.Exec("INSERT INTO MasterBarang VALUES ('B-961', @p1, '', @p2, '', '', 'PORSI', 0, 0, 0, 0, 0, 0, 15000, '200;120;40', 0, 1, 0, 0, 1, 1, 0, 0)", Soto, Pos.FoodGroup)
                Pos.Exec("INSERT INTO MasterBarang VALUES ('B-962', 'Cashier Ayam', '', @p1, '', '', 'KG', 0, 0, 0, 0, 0, 0, 0, '90;90;90', 0, 1, 1, 0, 0, 0, 0, 0)", Pos.RawGroup)
                Pos.Exec("INSERT INTO BARANG VALUES ('B-961', 'B-961', 0, '')")
                Pos.Exec("INSERT INTO BARANG VALUES ('B-962', 'B-962', 0, '')")
                Pos.Exec("INSERT INTO RESEP VALUES ('B-961', 'B-961')")
                Pos.Exec("INSERT INTO RESEPDETAIL VALUES (@p1, 'B-962', 'BB', 0.25, 'KG', 1, 'B-961')", CInt(Value("SELECT ISNULL(MAX(ResepDetail_ID), 0) + 1 FROM ResepDetail")))
            End If
            made = True
        End If
        Ui.Said.Clear()
        f = Pos.Open()
    End Sub

    ' An order on the table with the given items, and the cashier screen opened for it.
    Private Function Order(table As String, ParamArray items As String()) As String
        Dim id = Pos.OpenTable(f, table, "CASHIER GUEST")
        ' a new order's id can be one an ended test order had: its payments are not the new guest's
        Pos.Exec("DELETE FROM Pembayaran WHERE Transaksi_ID = @p1", id)
        For Each i In items
            Item(i)
        Next
        Ui.Click(f, "ButtonKasir")
        Return id
    End Function

    ' Picks an item, paging the groups on with Next as the waiter does when its group is not on the first page.
    Private Sub Item(name As String)
        Dim group = CStr(Value("SELECT Grup FROM MasterBarang WHERE Nama = @p1", name))
        For n = 1 To 50
            If {f.ButtonKategori1, f.ButtonKategori2, f.ButtonKategori3, f.ButtonKategori4, f.ButtonKategori5, f.ButtonKategori6, f.ButtonKategori7, f.ButtonKategori8}.Any(Function(b) b.Visible AndAlso b.Text = group) Then Exit For
            Ui.Click(f, "ButtonNextKategori")
        Next
        Pos.AddItem(f, name)
    End Sub

    Private Shared Function Value(sql As String, ParamArray values As Object()) As Object
        Dim t = Pos.Rows(sql, values)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function

    ' Runs a click, answering its message boxes and PIN forms.
    Private Sub Act(name As String)
        Ui.Answering(Sub() Ui.Click(f, name), pin:=Pos.Pin)
    End Sub

    ' A payment type's button, paging on with Next as the cashier does; a PIN form goes to answer when one is given.
    Private Sub PayType(name As String, Optional answer As Action(Of Form) = Nothing)
        For n = 1 To 5
            Dim b = {f.ButtonPay1, f.ButtonPay2, f.ButtonPay3, f.ButtonPay4, f.ButtonPay5, f.ButtonPay6}.FirstOrDefault(Function(x) x.Visible AndAlso x.Text = name)
            If b IsNot Nothing Then
                Ui.Answering(Sub() Pos.Press(b), pin:=If(answer Is Nothing, Pos.Pin, Nothing), other:=answer)
                Return
            End If
            Ui.Click(f, "ButtonNextPay")
        Next
        Throw New InvalidOperationException("no payment type " & name)
    End Sub

    ' Types digits on the numpad.
    Private Sub Keys(digits As String)
        For Each c In digits
            Ui.Click(f, "ButtonNum" & c)
        Next
    End Sub

    ' Pays an amount of the chosen type with Other Amount and Settle.
    Private Sub Pay(digits As String)
        Ui.Click(f, "ButtonOther")
        Keys(digits)
        Act("ButtonAddBayar")
    End Sub

    Private Sub Drop(bill As String, row As Integer)
        Dim data As New DataObject()
        data.SetData(row)
        Dim target = Ui.Part(f, bill)
        GetType(Control).GetMethod("OnDragDrop", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {New DragEventArgs(data, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)})
    End Sub

    Private Function Finished(id As String) As Boolean
        Return CInt(Value("SELECT StatusSelesai FROM Transaksi WHERE Transaksi_ID = @p1", id)) = 1
    End Function

    <Fact>
    Public Sub OpensTheCashierScreenForTheOrder()
        Dim id = Order(Table1, Pos.Food1, Pos.Drink)
        Assert.True(f.PanelKasir.Visible)
        Assert.Equal(id, f.TextIDC.Text)
        Assert.Equal(Table1, f.LabelMejaC.Text)
        Assert.Equal("33,000", f.TextTotalC.Text)
        Assert.Equal("36,300", f.TextGrandTotalC.Text)
        Assert.Equal(2, f.BindingContext(f.DataGridOrder.DataSource, f.DataGridOrder.DataMember).Count)
        Assert.Equal("B-001", Value("SELECT Kasir_ID FROM Transaksi WHERE Transaksi_ID = @p1", id))
    End Sub

    <Fact>
    Public Sub GoesBackToOrderEntryAndClosesTheCashierScreen()
        Order(Table1, Pos.Food1)
        Act("ButtonBack")
        Assert.True(f.PanelMenu.Visible)
        Assert.False(f.PanelKasir.Visible)
        Assert.Equal(Table1, f.LabelMeja.Text)
        Act("ButtonKasir")
        Act("ButtonCloseC")
        Assert.True(f.PanelLevel.Visible)
        Assert.False(f.PanelKasir.Visible)
        Assert.Equal("", f.TextPassword.Text)
    End Sub

    ' A user without the cashier right hides the cashier button; the next cashier gets it back.
    <Fact>
    Public Sub CashierButtonComesBackForTheNextCashier()
        Pos.Exec("UPDATE UserLevel SET Kasir = 0 WHERE Level = 'ADMIN'")
        Try
            Pos.OpenTable(f, Table1, "NO CASHIER")
            Assert.False(f.ButtonKasir.Visible)
        Finally
            Pos.Exec("UPDATE UserLevel SET Kasir = 1 WHERE Level = 'ADMIN'")
        End Try
        Act("ButtonClose")
        Pos.OpenTable(f, Table1, "CASHIER GUEST")
        Assert.True(f.ButtonKasir.Visible)
    End Sub

    ' A programme discounts its lines and stays marked when the screen opens again; one that
    ' needs authorisation asks for a note first.
    <Fact>
    Public Sub AppliesAPromotionAndItsAuthorisationNote()
        Dim id = Order(Table1, Pos.Food1, Pos.Drink)
        Pos.Press(Pos.Button(f, "ButtonPromo", 6, Promo))
        Assert.Equal(10.0, CDbl(Value("SELECT Diskon FROM TransaksiDetail LEFT JOIN Barang ON TransaksiDetail.Barang_ID = Barang.Barang_ID WHERE Transaksi_ID = @p1 AND Barang.MasterBarang_ID = 'B-901'", id)))
        Assert.Equal("30,500", f.TextTotalC.Text)
        Act("ButtonBack")
        Act("ButtonKasir")
        Assert.Equal(FlatStyle.Popup, Pos.Button(f, "ButtonPromo", 6, Promo).FlatStyle)

        Pos.Press(Pos.Button(f, "ButtonPromo", 6, PromoSpv))
        Assert.True(f.PanelNotes.Visible)
        f.TextNotes.Text = "MANAGER OK"
        Act("ButtonKeyEnter")
        Assert.Equal(PromoSpv & " [MANAGER OK]", Value("SELECT Keterangan FROM Transaksi WHERE Transaksi_ID = @p1", id))
        Assert.Equal("B-962", Value("SELECT ProgramDiscount_ID FROM Transaksi WHERE Transaksi_ID = @p1", id))

        ' A category rule at cost prices a jug at four glasses' last cost: (28000 - 4 x 2000) / 28000.
        Pos.Exec("UPDATE MasterBarang SET HargaBeliTerakhir = 2000 WHERE MasterBarang_ID = 'B-903'")
        Pos.Exec("INSERT INTO ProgramDiscount VALUES ('B-965', 'CASHIER CAPITAL', '2020-01-01', '2099-12-31', 0, 0)")
        Pos.Exec("INSERT INTO ProgramDiscountDetail VALUES ('B-965', 'Category Capital', @p1, 0)", Pos.DrinkGroup)
        Try
            Act("ButtonBack")
            Ui.Click(f, "ButtonClose")
            Dim jug = Pos.OpenTable(f, Table2, "CASHIER GUEST")
            Pos.AddItem(f, Pos.DrinkJug)
            Ui.Click(f, "ButtonKasir")
            Pos.Press(Pos.Button(f, "ButtonPromo", 6, "CASHIER CAPITAL"))
            Assert.Equal(71.43, Math.Round(CDbl(Value("SELECT Diskon FROM TransaksiDetail WHERE Transaksi_ID = @p1", jug)), 2))
        Finally
            Pos.Exec("DELETE FROM ProgramDiscountDetail WHERE ProgramDiscount_ID = 'B-965'")
            Pos.Exec("DELETE FROM ProgramDiscount WHERE ProgramDiscount_ID = 'B-965'")
            Pos.Exec("UPDATE MasterBarang SET HargaBeliTerakhir = 0 WHERE MasterBarang_ID = 'B-903'")
        End Try
    End Sub

    ' Card opens the numpad, cash the notes, a voucher with a charge pays itself.
    <Fact>
    Public Sub ChoosesThePaymentType()
        Dim id = Order(Table1, Pos.Food1, Pos.Food1, Pos.Food1)
        PayType(Card)
        Assert.Equal(Card, f.ComboBayar.Text)
        Assert.True(f.PanelNumpad.Visible)
        Assert.False(f.PanelDenomination.Visible)
        PayType("CASH")
        Assert.True(f.PanelDenomination.Visible)
        PayType(Voucher)
        Assert.Equal(50000.0, CDbl(Value("SELECT JumlahBayar FROM Pembayaran WHERE Transaksi_ID = @p1 AND TipePembayaran = @p2", id, Voucher)))
        Assert.Equal("-32,500", f.TextKembaliC.Text)
    End Sub

    ' A note button puts its value up, Other Amount clears it for the numpad.
    <Fact>
    Public Sub PaysWithCashNotesOrOtherAmount()
        Order(Table1, Pos.Food1)
        PayType("CASH")
        Pos.Press(Pos.Button(f, "ButtonCash", 10, "50,000"))
        Assert.Equal("50,000", f.TextTotalBayar.Text)
        Ui.Click(f, "ButtonOther")
        Assert.True(f.PanelNumpad.Visible)
        Assert.Equal("", f.TextTotalBayar.Text)
    End Sub

    ' The numpad types the amount, or the payment note once the note box is chosen.
    <Fact>
    Public Sub TypesTheAmountAndThePaymentNote()
        Dim id = Order(Table1, Pos.Food1)
        PayType(Card)
        Ui.Click(f, "TextNotesBayar")
        Keys("4321")
        Ui.Click(f, "TextTotalBayar")
        Keys("10000")
        Act("ButtonNumDel")
        Assert.Equal("4321", f.TextNotesBayar.Text)
        Assert.Equal("1,000", f.TextTotalBayar.Text)
        Keys("0")
        Act("ButtonAddBayar")
        Dim p = Pos.Rows("SELECT Catatan, JumlahBayar FROM Pembayaran WHERE Transaksi_ID = @p1", id).Rows(0)
        Assert.Equal("4321", p("Catatan"))
        Assert.Equal(10000.0, CDbl(p("JumlahBayar")))
    End Sub

    ' Part payments, then the rest: change booked, bill printed, transaction finalised.
    <Fact>
    Public Sub SettlesThePaymentsAndFinishesTheBill()
        Dim id = Order(Table1, Pos.Food1)
        Act("ButtonAddBayar")
        Assert.Contains("Please input the amount", Ui.Said)
        PayType("CASH")
        Pay("20000")
        Assert.False(Finished(id))
        Assert.Equal("-7,500", f.TextKembaliC.Text)
        Pay("10000")
        Assert.True(Finished(id))
        Assert.Equal(30000.0, CDbl(Value("SELECT JumlahBayar FROM Transaksi WHERE Transaksi_ID = @p1", id)))
        Assert.Equal(-2500.0, CDbl(Value("SELECT SUM(JumlahBayar) FROM Pembayaran WHERE Transaksi_ID = @p1 AND JumlahBayar < 0 AND TipePembayaran = 'CASH'", id)))
        Assert.Contains(Directory.GetFiles("printers/default").Select(Function(x) File.ReadAllText(x)), Function(x) x.StartsWith("ReportBon") AndAlso x.Contains("ID = " & id & vbLf))
        Assert.True(f.PanelLevel.Visible)
    End Sub

    <Fact>
    Public Sub VoidsAPayment()
        Dim id = Order(Table1, Pos.Food1)
        Act("ButtonVoidPembayaran")
        Assert.Contains("Please choose payment type", Ui.Said)
        PayType(Card)
        Pay("10000")
        f.DataGridPembayaran.CurrentCell = New DataGridCell(0, 0)
        Ui.Click(f, "DataGridPembayaran")
        Act("ButtonVoidPembayaran")
        Assert.Null(Value("SELECT Pembayaran_ID FROM Pembayaran WHERE Transaksi_ID = @p1", id))
        Assert.Equal("0", f.TextBayarC.Text)
        Assert.Equal(0, f.BindingContext(f.DataGridPembayaran.DataSource, f.DataGridPembayaran.DataMember).Count)
    End Sub

    ' FOC of the whole bill with a supervisor's PIN; when the supervisor declines, cash is chosen again. The X
    ' report counts the FOC type's bill at its lines' value after their discount (10% off the food: 22,500 + 8,000).
    <Fact>
    Public Sub PaysTheWholeBillFreeOfCharge()
        Dim id = Order(Table1, Pos.Food1, Pos.Drink)
        PayType(Foc, Sub(x) Ui.Click(x, "ButtonBatal"))
        Assert.False(Finished(id))
        Assert.Equal("CASH", f.TextPayPilih.Text)
        Assert.True(f.PanelDenomination.Visible)
        Pos.Press(Pos.Button(f, "ButtonPromo", 6, Promo))
        PayType(Foc)
        Assert.True(Finished(id))
        Assert.Equal(0.0, CDbl(Value("SELECT Total FROM Transaksi WHERE Transaksi_ID = @p1", id)))
        Assert.Equal(2, CInt(Value("SELECT COUNT(*) FROM TransaksiDetail WHERE Transaksi_ID = @p1 AND StatusFOC = 1", id)))
        Pos.Login(f)
        Ui.Click(f, "ButtonKasirMenu")
        Ui.Click(f, "ButtonX")
        Dim query As New ADODB.Command With {.ActiveConnection = f.conn_temp, .CommandText = "SELECT Field16 FROM Print WHERE Field20 = 1 AND Field01 = ?"}
        query.Parameters.Append(query.CreateParameter(Value:=Foc))
        Assert.Equal(30500.0, CDbl(query.Execute().Fields(0).Value))
    End Sub

    ' A company FOC takes a note and pays only what is still open.
    <Fact>
    Public Sub PaysTheRestFreeOfChargeForACompany()
        Dim id = Order(Table1, Pos.Food1)
        PayType("CASH")
        Pay("10000")
        PayType(FocCompany)
        Assert.True(f.PanelNotes.Visible)
        f.TextNotes.Text = "ROOM 12"
        Act("ButtonKeyEnter")
        Assert.True(Finished(id))
        Assert.Equal(0, CInt(Value("SELECT COUNT(*) FROM TransaksiDetail WHERE Transaksi_ID = @p1 AND StatusFOC = 1", id)))
        Dim p = Pos.Rows("SELECT Keterangan, JumlahBayar FROM Pembayaran WHERE Transaksi_ID = @p1 AND TipePembayaran = @p2", id, FocCompany).Rows(0)
        Assert.Equal("ROOM 12", p("Keterangan"))
        Assert.Equal(17500.0, CDbl(p("JumlahBayar")))
    End Sub

    ' Finalising books a recipe's ingredients once, as the kitchen print already did.
    <Fact>
    Public Sub FinalisingBooksRecipeIngredientsOnce()
        Dim id = Order(Table1, Soto)
        Dim before = CDbl(Value("SELECT Jumlah FROM Barang WHERE Barang_ID = 'B-962'"))
        PayType("CASH")
        Pay("20000")
        Assert.True(Finished(id))
        Assert.Equal(before - 0.25, CDbl(Value("SELECT Jumlah FROM Barang WHERE Barang_ID = 'B-962'")), 6)
        Assert.Equal(0.25, CDbl(Value("SELECT Jumlah FROM TransaksiResepDetail WHERE Transaksi_ID = @p1 AND Barang_ID = 'B-962'", id)), 6)
    End Sub

    ' A line dragged to bill 1 is paid on its own; the ungrouped rest then closes the order.
    <Fact>
    Public Sub SplitsTheBillAndPaysEachSplit()
        Dim id = Order(Table1, Pos.Food1, Pos.Drink)
        Drop("ButtonBill1", 1)
        Assert.Equal(1, CInt(Value("SELECT NoSplit FROM TransaksiDetail LEFT JOIN Barang ON TransaksiDetail.Barang_ID = Barang.Barang_ID WHERE Transaksi_ID = @p1 AND Barang.MasterBarang_ID = 'B-903'", id)))
        Assert.Equal("8,000", f.LabelInfoBill1.Text)
        Assert.True(f.ButtonBill2.Visible)
        Ui.Click(f, "ButtonBill1")
        Assert.Equal("8,800", f.TextGrandTotalC.Text)
        PayType(Card)
        Pay("8800")
        Assert.False(Finished(id))
        Assert.Equal(1, CInt(Value("SELECT StatusSelesai FROM TransaksiDetail WHERE Transaksi_ID = @p1 AND NoSplit = 1", id)))
        Act("ButtonUnGrup")
        Assert.Equal("27,500", f.TextGrandTotalC.Text)
        Pay("27500")
        Assert.DoesNotContain("Data can not be found", Ui.Said)
        Assert.True(Finished(id))
    End Sub

    ' With every line in a split, paying the whole order on the All view still prints and finalises it.
    <Fact>
    Public Sub PaysAllSplitsTogether()
        Dim id = Order(Table1, Pos.Food1, Pos.Drink)
        Drop("ButtonBill1", 0)
        Drop("ButtonBill2", 1)
        Act("ButtonAll")
        Assert.Equal("36,300", f.TextGrandTotalC.Text)
        PayType(Card)
        Pay("36300")
        Assert.DoesNotContain("Data can not be found", Ui.Said)
        Assert.True(Finished(id))
    End Sub

    <Fact>
    Public Sub JoinsAnotherOpenBill()
        Dim other = Pos.OpenTable(f, Table2, "CASHIER OTHER")
        Item(Pos.Drink)
        Act("ButtonClose")
        Dim id = Order(Table1, Pos.Food1)
        Dim list = CType(CType(f.BindingContext(f.DataGridList.DataSource, f.DataGridList.DataMember), CurrencyManager).List, DataView)
        Dim row = Enumerable.Range(0, list.Count).First(Function(i) CStr(list(i)(0)) = other)
        f.DataGridList.CurrentCell = New DataGridCell(row, 0)
        Ui.Click(f, "DataGridList")
        Act("ButtonJoinBill")
        Assert.Equal(2, CInt(Value("SELECT COUNT(*) FROM TransaksiDetail WHERE Transaksi_ID = @p1", id)))
        Assert.Null(Value("SELECT Transaksi_ID FROM Transaksi WHERE Transaksi_ID = @p1", other))
        Assert.Equal("33,000", f.TextTotalC.Text)
    End Sub
End Class
