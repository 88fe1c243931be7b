Imports System.Reflection
Imports VelteVan.Module1

' NorroRel's master data jobs (norrorel.md 1.1, 1.3) through the forms' own handlers, each followed by
' what VelteVan then reads: its menu groups and items, table map, payment and cash buttons.
' Every row made here carries a name of its own (Tag) and is removed again at the end.
<Collection("db")>
Public Class MasterDataTests
    ''' <summary>
    ''' The program's start form. Every form under test is built on it, and its conn and conn_temp
    ''' are replaced in the constructor before any test builds a form.
    ''' </summary>
    Private ReadOnly main As NorroRel.FormMain
    Private ReadOnly conn As ADODB.Connection
    ''' <summary>
    ''' Ticks count 100 ns steps, so \ 10000000 gives whole seconds, and Mod (lower precedence than
    ''' \) keeps the last five digits. For example, 638000012345 seconds gives "0MD12345". Tags
    ''' repeat after 100000 seconds, about 27.8 hours.
    ''' </summary>
    Private ReadOnly Tag As String = "0MD" & (Date.Now.Ticks \ 10000000 Mod 100000)

    Public Sub New(db As Db)
        ' FormMeja takes My.Forms.FormMain, which in the program is the start form, so the tests use that one.
        Dim myForms = Type.GetType("NorroRel.My.MyProject, NorroRel").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        main = CType(myForms.GetType().GetProperty("FormMain").GetValue(myForms), NorroRel.FormMain)
        conn = New ADODB.Connection
        conn.ConnectionString = "Driver={SQL Server};Server=" & IPServer & "\SQLEXPRESS;Database=settleUP;User Id=root;Password=x;"
        conn.Open()
        ' A second connection, to the OTemp data source, opened the same way for conn_temp.
        Dim temp As New ADODB.Connection
        temp.ConnectionString = "DSN=OTemp"
        temp.Open()
        ' These are set before any test constructs a form from main, so the forms find open
        ' connections already in place.
        main.conn = conn
        main.conn_temp = temp
    End Sub

    ' The point of sale as it stands before its Load: VelteVan's own loading routines read through conn.
    Private Function PointOfSale() As VelteVan.FormPenjualan
        ' The form is created but never shown, so its Load does not run. Its connections are
        ' filled by hand so that Display_ routines called through Run read the same database as
        ' the tests.
        Dim f As New VelteVan.FormPenjualan
        f.conn = conn
        f.conn_temp = main.conn_temp
        Return f
    End Function

    ''' <summary>
    ''' Reflection reaches private event handlers and routines by name, passing args as they are. A
    ''' wrong name leaves GetMethod with Nothing, so Invoke fails. Two overloads of one name make
    ''' GetMethod throw AmbiguousMatchException. An exception inside the target arrives wrapped in
    ''' TargetInvocationException.
    ''' </summary>
    Private Shared Sub Run(target As Object, name As String, ParamArray args() As Object)
        target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
    End Sub

    ' The captions of the buttons the routine left switched on (the form itself is never shown, so Mono's own flag is read).
    Private Shared Function Buttons(parent As Control, prefix As String) As List(Of String)
        ' Visible would report False for every child of a form that was never shown, so the
        ' private is_visible flag of Control is read instead. It holds what the routine itself
        ' switched on.
        Dim shown = GetType(Control).GetField("is_visible", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim found As New List(Of String)
        For Each c As Control In parent.Controls
            ' The parent itself is never tested, only its children. A matching child counts even
            ' when its own container is off.
            If c.Name.StartsWith(prefix) AndAlso CBool(shown.GetValue(c)) Then found.Add(c.Text)
            ' The walk is depth first, so each control's caption comes before those of the
            ' controls inside it.
            found.AddRange(Buttons(c, prefix))
        Next
        Return found
    End Function

    ''' <summary>
    ''' The first column of the first row, or Nothing when the query finds no row. A NULL cell comes
    ''' back as DBNull, not Nothing, so Assert.Null below holds only for a missing row.
    ''' </summary>
    Private Function Value(sql As String, ParamArray values As Object()) As Object
        Dim t = Pos.Rows(sql, values)
        If t.Rows.Count = 0 Then Return Nothing
        Return t.Rows(0)(0)
    End Function

    Private Function Said(action As Action, Optional yes As Boolean = True) As List(Of String)
        ' Counting before the action lets only the entries added during it be returned, so
        ' messages left from earlier steps never enter an assertion.
        Dim start = Ui.Said.Count
        Ui.Answering(action, yes)
        Return Ui.Said.Skip(start).ToList()
    End Function

    ' Makes the grid row whose column holds value the current one, as a click on it does.
    Private Shared Sub Pick(form As Form, grid As DataGrid, column As String, value As String)
        ' The current row of a grid lives in the form's CurrencyManager for the same DataSource
        ' and DataMember. Setting Position there is what a click does, and handlers invoked
        ' afterwards read that row.
        Dim cm = CType(form.BindingContext(grid.DataSource, grid.DataMember), CurrencyManager)
        Dim view = CType(cm.List, DataView)
        ' The first row whose column text equals value is taken. First throws when no row matches,
        ' which fails the test at once.
        cm.Position = Enumerable.Range(0, view.Count).First(Function(i) view(i).Row(column).ToString() = value)
    End Sub

    <Fact>
    Public Sub MasterSettingsAreSavedAndReadBack()
        Dim f As New NorroRel.FormMaster(main)
        f.Show()
        ' The stored settings are kept so the Finally block can put them back and save them again.
        ' Later tests then see the master row unchanged.
        Dim before = {f.TextService.Text, f.TextPPN1.Text, f.TextNoKasir.Text}
        Dim printId = f.CBPrintIDKasir.CheckState, captain = f.CBCaptainOrder.CheckState
        Try
            f.TextService.Text = "7.5"
            f.TextPPN1.Text = "11"
            f.TextNoKasir.Text = "3"
            f.CBPrintIDKasir.Checked = True
            f.CBCaptainOrder.Checked = True
            Assert.Equal({"Data is updated"}, Said(Sub() Ui.Click(f, "ButtonSetMaster")))
            Assert.Equal(7.5, CDbl(Value("SELECT TOP 1 Service FROM MASTER")))
            Assert.Equal(11.0, CDbl(Value("SELECT TOP 1 PPN1 FROM MASTER")))
            ' Checking CBCaptainOrder is stored as 1 in PrintCaptainOrder.
            Assert.Equal(1, CInt(Value("SELECT TOP 1 PrintCaptainOrder FROM MASTER")))
            ' a wrong number stops the save with its message and the form shows the stored values again
            f.TextPPN1.Text = "x"
            ' IA warns of the wrong number first, then the save stops with its own message
            Assert.Equal({"Ada angka yang salah", "PPN1 must be a number"}, Said(Sub() Ui.Click(f, "ButtonSetMaster")))
            ' Cancel reloads from the table, so TextPPN1 shows the 11 saved above, not the
            ' rejected "x".
            Ui.Click(f, "ButtonBatalMaster")
            Assert.Equal("11", f.TextPPN1.Text)
        Finally
            f.TextService.Text = before(0) : f.TextPPN1.Text = before(1) : f.TextNoKasir.Text = before(2)
            f.CBPrintIDKasir.CheckState = printId : f.CBCaptainOrder.CheckState = captain
            ' The restoring save runs through Said so its message does not spill into the next
            ' test's count.
            Said(Sub() Ui.Click(f, "ButtonSetMaster"))
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub CashDenominationIsAddedChangedAndShownOnTheCashierButtons()
        ' Ticks \ 10000 is milliseconds. Mod 80 leaves 0 to 79, so amount lies from 11 to 90; a
        ' tick count ending in ...0005 ms gives 16.
        Dim amount = 11 + (Date.Now.Ticks \ 10000 Mod 80)
        Dim f As New NorroRel.FormCashDenomination(main)
        f.Show()
        Try
            f.TextValue.Text = amount.ToString()
            Assert.Equal({"Data are successfully added"}, Said(Sub() Ui.Click(f, "ButtonTambahCash")))
            ' Typing the same value again and adding it is refused, so one value stays one
            ' denomination row.
            Assert.Equal({"Value is already exist"}, Said(Sub()
                                                              f.TextValue.Text = amount.ToString()
                                                              Ui.Click(f, "ButtonTambahCash")
                                                          End Sub))
            Dim pos = PointOfSale()
            Run(pos, "Display_Cash")
            ' Captions are compared in Angka's formatting of the amount, as the cashier panel
            ' writes them.
            Assert.Contains(Angka(amount), Buttons(pos.PanelDenomination, "ButtonCash"))
            ' switched off from the grid: the cashier no longer offers it
            f.TextValueOut.Text = amount.ToString()
            ' The double-click handler takes the value from TextValueOut and loads that
            ' denomination for editing. ButtonSetCash becoming visible shows the form is in edit
            ' mode.
            Run(f, "DataGridCashDenomination_DoubleClick", f, EventArgs.Empty)
            Assert.True(f.ButtonSetCash.Visible)
            f.CBAktif.Checked = False
            Assert.Equal({"Data is updated"}, Said(Sub() Ui.Click(f, "ButtonSetCash")))
            Assert.Equal(0, CInt(Value("SELECT Status FROM CASHDENOMINATION WHERE Value = @p1", amount)))
            Run(pos, "Display_Cash")
            Assert.DoesNotContain(Angka(amount), Buttons(pos.PanelDenomination, "ButtonCash"))
        Finally
            ' Cleanup is by value, so it also removes the row if the test stopped before the
            ' update.
            Pos.Exec("DELETE FROM CASHDENOMINATION WHERE Value = @p1", amount)
            f.Close()
        End Try
    End Sub
    <Fact>
    Public Sub PaymentTypesAreAddedListedSwitchedEditedAndDeleted()
        Dim f As New NorroRel.FormTipePembayaran(main)
        f.Show()
        Try
            Ui.Click(f, "ButtonBuat")
            f.TextTipe.Text = Tag
            f.TextNote.Text = "plain"
            Assert.Equal({"Data successfully input"}, Said(Sub() Ui.Click(f, "ButtonMasuk")))
            ' FOC: the name gets "FOC " in front, and authentication is kept in Company
            f.CBFOC.Checked = True
            f.CBAuth.Checked = True
            f.TextFOC.Text = Tag
            ' Setting TextFOC while CBFOC is checked rewrites TextTipe on its own, e.g. "0MD12345"
            ' becomes "FOC 0MD12345".
            Assert.Equal("FOC " & Tag, f.TextTipe.Text)
            Assert.Equal({"Data successfully input"}, Said(Sub() Ui.Click(f, "ButtonMasuk")))
            ' voucher: "V." in front and its automatic value in Charge
            f.CBAuto.Checked = True
            f.TextFOC.Text = Tag
            f.TextCharge.Text = "50000"
            ' CBFOC is still checked. Adding CBAuto turns the prefix into "V.", giving
            ' "V.0MD12345".
            Assert.Equal("V." & Tag, f.TextTipe.Text)
            Assert.Equal({"Data successfully input"}, Said(Sub() Ui.Click(f, "ButtonMasuk")))
            Assert.Equal("Authentication", Value("SELECT Company FROM TIPEPEMBAYARAN WHERE TipePembayaran = @p1", "FOC " & Tag))
            Assert.Equal(50000.0, CDbl(Value("SELECT Charge FROM TIPEPEMBAYARAN WHERE TipePembayaran = @p1", "V." & Tag)))
            f.TextTipe.Text = Tag
            ' The plain name was stored first, so entering it again is refused.
            Assert.Equal({"Type already exist"}, Said(Sub() Ui.Click(f, "ButtonMasuk")))
            Ui.Click(f, "ButtonHapus")

            Dim pos = PointOfSale()
            Run(pos, "Display_Pay")
            ' Of the three new types, the plain Tag must appear among the cashier's pay buttons in
            ' Panel4.
            Assert.Contains(Tag, Buttons(pos.Panel4, "ButtonPay"))

            ' listed and found by name; deactivated, the cashier no longer offers it; active again
            Ui.Click(f, "ButtonLihat")
            f.TextTipeLihat.Text = Tag
            ' A search on Tag finds all three rows: Tag, "FOC "&Tag and "V."&Tag.
            Assert.Equal(3, CType(f.DataGridTipePembayaranLihat.DataSource, DataSet).Tables("Table_PO").Rows.Count)
            Pick(f, f.DataGridTipePembayaranLihat, "PAYMENT TYPE", Tag)
            Run(f, "DataGridTipePembayaranLihat_Click", f, EventArgs.Empty)
            ' The click handler puts the picked row's id into TextPOID. It is kept here because
            ' later steps address the row by id.
            Dim id = f.TextPOID.Text
            ' The only message is the confirmation question, answered yes by Said's default.
            Assert.Equal({"Set " & Tag & " to non active ?"}, Said(Sub() Ui.Click(f, "ButtonNonActive")))
            Assert.Equal(0, CInt(Value("SELECT StatusAktif FROM TIPEPEMBAYARAN WHERE TipePembayaran_ID = @p1", id)))
            Run(pos, "Display_Pay")
            Assert.DoesNotContain(Tag, Buttons(pos.Panel4, "ButtonPay"))
            ' TextPOID is filled with the same id again before the reverse action.
            f.TextPOID.Text = id
            Assert.Equal({"Set " & Tag & " to active ?"}, Said(Sub() Ui.Click(f, "ButtonActive")))
            Assert.Equal(1, CInt(Value("SELECT StatusAktif FROM TIPEPEMBAYARAN WHERE TipePembayaran_ID = @p1", id)))

            ' edited: the voucher loads back into its fields and keeps its id
            Pick(f, f.DataGridTipePembayaranLihat, "PAYMENT TYPE", "V." & Tag)
            Run(f, "DataGridTipePembayaranLihat_Click", f, EventArgs.Empty)
            ' The voucher's id is kept to prove that the edit updates this row rather than
            ' inserting a new one.
            Dim voucher = f.TextPOID.Text
            Ui.Click(f, "ButtonEdit")
            Assert.True(f.CBAuto.Checked)
            Assert.Equal(Tag, f.TextFOC.Text)
            f.TextNote.Text = "edited"
            Assert.Equal({"Data successfully updated"}, Said(Sub() Ui.Click(f, "ButtonUbahProgram")))
            Assert.Equal("edited", Value("SELECT Catatan FROM TIPEPEMBAYARAN WHERE TipePembayaran_ID = @p1", voucher))
            Assert.Equal("V." & Tag, Value("SELECT TipePembayaran FROM TIPEPEMBAYARAN WHERE TipePembayaran_ID = @p1", voucher))

            ' deleted with the X button; CASH can neither be switched off nor deleted
            f.TextPOID.Text = voucher
            ' Deletion asks first, then reports. The two messages arrive in that order.
            Assert.Equal({"Delete Payment Type : V." & Tag & " ?", "Deleted."}, Said(Sub() Ui.Click(f, "ButtonDeleteEstimasi")))
            ' Value returns Nothing because no row is left, not DBNull.
            Assert.Null(Value("SELECT TipePembayaran FROM TIPEPEMBAYARAN WHERE TipePembayaran_ID = @p1", voucher))
            ' CASH's own id is loaded. Both the switch-off and the delete are then refused with
            ' their own messages.
            f.TextPOID.Text = Value("SELECT TipePembayaran_ID FROM TIPEPEMBAYARAN WHERE TipePembayaran = 'CASH'")
            Assert.Equal({"Payment type can not be de-actived"}, Said(Sub() Ui.Click(f, "ButtonNonActive")))
            Assert.Equal({"Payment type can not be changed"}, Said(Sub() Ui.Click(f, "ButtonDeleteEstimasi")))
        Finally
            ' Every name made here ends in Tag, so "%"&Tag matches "0MD12345", "FOC 0MD12345" and
            ' "V.0MD12345" alike.
            Pos.Exec("DELETE FROM TIPEPEMBAYARAN WHERE TipePembayaran LIKE @p1", "%" & Tag)
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TablesAreAddedPlacedWithTheMouseChangedAndShownOnTheTableMap()
        ' A level of its own, e.g. "0MD12345L", so the cleanup can delete by level alone.
        Dim level = Tag & "L"
        Dim f As New NorroRel.FormMeja(main)
        f.Show()
        Try
            f.TextLevel.Text = level
            f.TextNomor.Text = Tag & "T1"
            f.TextKursi.Text = "4"
            f.TextWidth.Text = "90"
            f.TextHeight.Text = "70"
            Ui.Click(f, "ButtonPreview")
            ' Preview sizes its button from TextWidth and TextHeight, 90 by 70.
            Assert.Equal(New Drawing.Size(90, 70), f.ButtonPreview.Size)
            ' the place comes from a click on the floor while "Get" is on
            Ui.Click(f, "ButtonGet")
            ' MouseEventArgs takes button, clicks, x, y and delta. The release at (120,150) is
            ' what fills TextX and TextY while Get is on.
            Run(f, "PanelMeja_MouseUp", f.PanelMeja, New MouseEventArgs(MouseButtons.Left, 1, 120, 150, 0))
            Assert.Equal({"120", "150"}, {f.TextX.Text, f.TextY.Text})
            Ui.Click(f, "ButtonTambah")
            ' Single fails if the new table's button is missing or appears twice on the panel.
            Dim table = f.PanelMeja.Controls.Cast(Of Control)().Single(Function(c) c.Text = Tag & "T1")
            ' The bounds join the picked place with the typed size: (120,150) and 90×70.
            Assert.Equal(New Drawing.Rectangle(120, 150, 90, 70), table.Bounds)

            ' the same number again, on any level, is refused
            f.TextNomor.Text = Tag & "T1"
            f.TextX.Text = "1" : f.TextY.Text = "1" : f.TextKursi.Text = "2"
            ' The check is on the number alone, so a different place and seat count do not help.
            Assert.Equal({"Meja sudah ada"}, Said(Sub() Ui.Click(f, "ButtonTambah")))
            Ui.Click(f, "ButtonCancel")

            ' chosen on the map and changed: moved and renamed, same id
            table = f.PanelMeja.Controls.Cast(Of Control)().Single(Function(c) c.Text = Tag & "T1")
            ' The table's own button is the sender. The handler loads that table, and its id lands
            ' in TextID.
            Run(f, "Aktif_Click", table, EventArgs.Empty)
            Dim id = f.TextID.Text
            f.TextNomor.Text = Tag & "T2"
            f.TextX.Text = "300"
            Ui.Click(f, "ButtonSet")
            ' Set changes the row with the same Meja_ID, so the new number is stored against the
            ' old id.
            Assert.Equal(Tag & "T2", Value("SELECT Nomor FROM MEJA WHERE Meja_ID = @p1", id))

            ' browsing levels reaches it from the next lower level
            f.TextLevel.Text = Value("SELECT TOP 1 Level FROM MEJA WHERE Level < @p1 ORDER BY Level DESC", level)
            If f.TextLevel.Text <> "" Then
                Ui.Click(f, "ButtonLevelNext")
                Assert.Equal(level, f.TextLevel.Text)
            End If

            Dim pos = PointOfSale()
            Run(pos, "Display_MejaLevel", level)
            ' The point of sale writes number, line break and seat count: "0MD12345T2" & vbCrLf &
            ' "4 Person".
            Dim shown = pos.PanelMeja.Controls.OfType(Of Button)().Single(Function(c) c.Text = Tag & "T2" & vbCrLf & "4 Person")
            ' X comes from the edit (300), while Y and the size stay as first placed.
            Assert.Equal(New Drawing.Rectangle(300, 150, 90, 70), shown.Bounds)
        Finally
            ' One delete by level removes every table this test made.
            Pos.Exec("DELETE FROM MEJA WHERE Level = @p1", level)
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub PrintersAndGroupsWithColourAndKitchenPrinter()
        Dim printer = Tag & "P"
        Dim p As New NorroRel.FormPrinterName(main)
        p.Show()
        Dim f As NorroRel.FormMasterBarang = Nothing
        Try
            p.TextPrinterName.Text = printer
            p.TextLocation.Text = "Kitchen"
            p.TextNote.Text = "hot"
            Assert.Equal({"Data are successfully added"}, Said(Sub() Ui.Click(p, "ButtonTambahPrinter")))
            p.TextPrinterName.Text = printer
            p.TextLocation.Text = "Bar"
            ' A second printer with the same name is refused even with another location.
            Assert.Equal({"Printer name is already exist"}, Said(Sub() Ui.Click(p, "ButtonTambahPrinter")))
            p.TextPrinterOut.Text = printer
            ' With TextPrinterOut set to the name, the double-click loads that printer, as its
            ' stored location shows.
            Run(p, "DataGridGrup_DoubleClick", p, EventArgs.Empty)
            Assert.Equal("Kitchen", p.TextLocation.Text)
            p.TextLocation.Text = "Bar"
            Assert.Equal({"Data is updated"}, Said(Sub() Ui.Click(p, "ButtonSetPrinter")))
            Assert.Equal("Bar", Value("SELECT Location FROM PRINTERNAME WHERE PrinterName = @p1", printer))

            ' a group with its colour and this kitchen printer
            f = New NorroRel.FormMasterBarang(main)
            f.Show()
            Ui.Click(f, "ButtonGrup")
            f.TextGrupIn.Text = Tag & "G"
            ' A colour is written as three numbers joined by semicolons.
            f.TextWarnaIn.Text = "10;20;30"
            f.ComboPrinterName.Text = printer
            Assert.Equal({"Data are successfully added"}, Said(Sub() Ui.Click(f, "ButtonTambahGrup")))
            ' the point of sale's kitchen ticket finds the printer through the group
            Assert.Equal(printer, Value("SELECT printername.printername FROM grup LEFT JOIN printername ON grup.printername_id = printername.printername_id WHERE grup.grup = @p1", Tag & "G"))
            ' recoloured from the group list
            f.TextGrupOut.Text = Tag & "G"
            Run(f, "DataGridGrup_DoubleClick", f, EventArgs.Empty)
            Assert.True(f.ButtonSetGrup.Visible)
            f.TextWarnaIn.Text = "40;50;60"
            Assert.Equal({"Data is updated"}, Said(Sub() Ui.Click(f, "ButtonSetGrup")))
            Assert.Equal("40;50;60", Value("SELECT Warna FROM GRUP WHERE Grup = @p1", Tag & "G"))
            ' Recolouring must keep the group's printer link.
            Assert.Equal(printer, Value("SELECT printername.printername FROM grup LEFT JOIN printername ON grup.printername_id = printername.printername_id WHERE grup.grup = @p1", Tag & "G"))
        Finally
            ' The group goes first because it refers to the printer by printername_id.
            Pos.Exec("DELETE FROM GRUP WHERE Grup = @p1", Tag & "G")
            Pos.Exec("DELETE FROM PRINTERNAME WHERE PrinterName = @p1", printer)
            p.Close()
            If f IsNot Nothing Then f.Close()
        End Try
    End Sub
    ' Adds an item through the item master's own Add button, as filled in on the form.
    Private Sub AddItem(f As NorroRel.FormMasterBarang, name As String, unit As String, price As String, Optional parent As String = "")
        ' Every item goes into the Tag group. The colour in TextWarna is also what a group created
        ' by the first item receives.
        f.TextSetNama.Text = name
        f.ComboSetGrup.Text = Tag & "G"
        f.ComboUnit.Text = unit
        f.TextPrice.Text = price
        f.TextWarna.Text = "10;20;30"
        f.CBAktif.Checked = True
        f.CBJual.Checked = True
        ' With a parent the item becomes an open item: CBOpen, the parent picked in ComboItem,
        ' quantity 1. Check boxes the caller set beforehand, such as CBInventory, are left as they
        ' are.
        If parent <> "" Then
            f.CBOpen.Checked = True
            f.ComboItem.SelectedItem = parent
            f.TextJumlah.Text = "1"
        End If
        ' A failed add fails the calling test here, since exactly one success message is expected.
        Assert.Equal({"Data are successfully added"}, Said(Sub() Ui.Click(f, "ButtonTambah")))
    End Sub

    <Fact>
    Public Sub ItemsAreAddedWithOpenItemGroupAndConversionsFilteredEditedAndSold()
        Dim f As New NorroRel.FormMasterBarang(main)
        f.Show()
        Try
            ' a new item in a new group (given its colour), with a jug of 4 glasses
            f.tCust.Rows.Add(Nothing, "JUG", "4", Nothing, "50000", True)
            AddItem(f, Tag & " Kopi", "GLS", "15000")
            Dim id As String = Value("SELECT MasterBarang_ID FROM MASTERBARANG WHERE Nama = @p1", Tag & " Kopi")
            Assert.Equal("10;20;30", Value("SELECT Warna FROM GRUP WHERE Grup = @p1", Tag & "G"))
            ' VB names ignore case and this method declares a local pos further down. The bare Pos
            ' would name that local, so the module is reached through Global.Tests.
            Dim jug = Global.Tests.Pos.Rows("SELECT Unit1, Jumlah2, Unit2, Harga, StatusJual FROM CONVERSIBARANG WHERE MasterBarang_ID = @p1", id).Rows(0)
            Assert.Equal({"JUG", "4", "GLS", "50000", "1"}, Enumerable.Range(0, 5).Select(Function(i) CStr(jug(i))).ToArray())
            ' The same name in the same group is refused, with the name in brackets.
            Assert.Equal({"Item [" & Tag & " Kopi] already existed"}, Said(Sub()
                                                                               f.TextSetNama.Text = Tag & " Kopi"
                                                                               f.ComboSetGrup.Text = Tag & "G"
                                                                               Ui.Click(f, "ButtonTambah")
                                                                           End Sub))
            ' an open item under it
            AddItem(f, Tag & " Kopi Open", "GLS", "0", Tag & " Kopi")
            ' OPENITEM ties the open item to its parent through IndukBarang_ID, which must be the
            ' coffee's id.
            Assert.Equal(id, Value("SELECT IndukBarang_ID FROM OPENITEM o, MASTERBARANG m WHERE o.MasterBarang_ID = m.MasterBarang_ID AND m.Nama = @p1", Tag & " Kopi Open"))
            Assert.Equal(1, CInt(Value("SELECT StatusOpenItem FROM MASTERBARANG WHERE Nama = @p1", Tag & " Kopi Open")))

            ' the list, by name and then only open items
            f.TextNama.Text = Tag
            ' Enter in the name box runs the search, which fills Table_Stok.
            Run(f, "TextNama_KeyDown", f.TextNama, New KeyEventArgs(Keys.Enter))
            Dim list = CType(f.DataGridStok.DataSource, DataSet).Tables("Table_Stok")
            Assert.Equal({Tag & " Kopi", Tag & " Kopi Open"}, list.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToArray())
            f.CBOp.Text = "YES"
            ' list is the table object taken before the filter, so this holds only if choosing YES
            ' changes that same table.
            Assert.Equal({Tag & " Kopi Open"}, list.Rows.Cast(Of DataRow)().Select(Function(r) r(0).ToString()).ToArray())
            f.CBOp.Text = ""
            ' a double-click on a search that found nothing reads no row
            f.TextNama.Text = Tag & " None"
            Run(f, "TextNama_KeyDown", f.TextNama, New KeyEventArgs(Keys.Enter))
            ' The search above found nothing, so this double-click must pass without touching any
            ' row.
            Run(f, "DataGridStok_DoubleClick", f, EventArgs.Empty)
            f.TextNama.Text = Tag
            Run(f, "TextNama_KeyDown", f.TextNama, New KeyEventArgs(Keys.Enter))

            ' edited: a new price, its jug conversion kept
            Pick(f, f.DataGridStok, "ITEM_NAME", Tag & " Kopi")
            Run(f, "DataGridStok_DoubleClick", f, EventArgs.Empty)
            ' The grid text may carry thousands commas and decimals. "50,000.00" is reduced to
            ' "50000" before comparing.
            Assert.Equal("50000", f.tCust.Rows(0)("Harga").ToString().Replace(",", "").Replace(".00", ""))
            f.TextPrice.Text = "17000"
            Assert.Equal({"Data is updated"}, Said(Sub() Ui.Click(f, "ButtonSet")))
            Assert.Equal(17000.0, CDbl(Value("SELECT HargaJual FROM MASTERBARANG WHERE MasterBarang_ID = @p1", id)))
            ' Setting a new price must keep the conversion row.
            Assert.Equal("JUG", Value("SELECT Unit1 FROM CONVERSIBARANG WHERE MasterBarang_ID = @p1", id))

            ' the point of sale: the group among its categories, the item (not the open one) in it, and the jug
            Dim pos = PointOfSale()
            ' The routine builds a category button per group. The new group must be among those
            ' switched on.
            Run(pos, "Display_Kategori")
            Assert.Contains(Tag & "G", Buttons(pos.PanelKategori, "ButtonKategori"))
            Dim group = pos.PanelKategori.Controls.Cast(Of Control)().First(Function(c) c.Text = Tag & "G")
            ' Clicking the group's button by its generated Name fills the menu buttons for that
            ' group.
            Ui.Click(pos, group.Name)
            Dim menu = Buttons(pos, "ButtonFood")
            Assert.Contains(Tag & " Kopi", menu)
            ' The jug conversion appears as its own menu entry: the item name, " *", then the
            ' conversion unit.
            Assert.Contains(Tag & " Kopi *JUG", menu)
            Assert.DoesNotContain(Tag & " Kopi Open", menu)
        Finally
            ' Child rows go before their items, and items before their group, each found through
            ' the Tag group.
            Pos.Exec("DELETE FROM CONVERSIBARANG WHERE MasterBarang_ID IN (SELECT MasterBarang_ID FROM MASTERBARANG WHERE Grup = @p1)", Tag & "G")
            Pos.Exec("DELETE FROM OPENITEM WHERE MasterBarang_ID IN (SELECT MasterBarang_ID FROM MASTERBARANG WHERE Grup = @p1)", Tag & "G")
            Pos.Exec("DELETE FROM MASTERBARANG WHERE Grup = @p1", Tag & "G")
            Pos.Exec("DELETE FROM GRUP WHERE Grup = @p1", Tag & "G")
            f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub InventoryStockListShowsInventoryItemsByNameOrBarcodeAndEmptyOnesOnRequest()
        Dim m As New NorroRel.FormMasterBarang(main)
        m.Show()
        Dim f As NorroRel.FormBarang = Nothing
        Try
            ' CBInventory and the barcode are set before the sugar is added, so only the sugar
            ' carries the barcode.
            m.CBInventory.Checked = True
            m.TextBarCode.Text = Tag & "BC"
            AddItem(m, Tag & " Gula", "KG", "0")
            ' It is set again before the salt. The ice is added without this step.
            m.CBInventory.Checked = True
            AddItem(m, Tag & " Garam", "KG", "0")
            AddItem(m, Tag & " Es", "GLS", "3000")
            ' stock as the receiving routine books it: 5 KG of sugar, none of salt, 2 glasses of ice (no inventory item)
            Call New NorroRel.Barang(conn, Tag & " Gula", Tag & "G", "KG", 0).AddPembelian(5, Date.Today)
            Dim saltRow As New NorroRel.Barang(conn, Tag & " Garam", Tag & "G", "KG", 0) ' its stock row, with nothing received
            Call New NorroRel.Barang(conn, Tag & " Es", Tag & "G", "GLS", 0).AddPembelian(2, Date.Today)

            f = New NorroRel.FormBarang(main)
            f.Show()
            ' Each row is written as NAME=QUANTITY. CDbl drops any stored decimals, so 5.00 reads
            ' "0MD12345 Gula=5".
            Dim list = Function() CType(f.DataGridBarang.DataSource, DataSet).Tables("Table_Barang").Rows.Cast(Of DataRow)().Select(Function(r) r("NAME").ToString() & "=" & CDbl(r("QUANTITY"))).ToArray()
            f.TextCariNama.Text = Tag
            ' By default only inventory items with stock show. The salt (0) and the ice (not an
            ' inventory item) are left out.
            Assert.Equal({Tag & " Gula=5"}, list())
            f.CBKosong.Checked = True
            ' With empty ones asked for, the salt appears at 0, listed before the sugar.
            Assert.Equal({Tag & " Garam=0", Tag & " Gula=5"}, list())
            f.TextCariNama.Text = Tag & "BC"
            ' Searching on the barcode finds the sugar by its barcode rather than its name.
            Assert.Equal({Tag & " Gula=5"}, list())
        Finally
            ' Stock balances go first, then stock rows, items and the group.
            Pos.Exec("DELETE FROM SALDOBARANG WHERE Barang_ID IN (SELECT Barang_ID FROM BARANG b, MASTERBARANG m WHERE b.MasterBarang_ID = m.MasterBarang_ID AND m.Grup = @p1)", Tag & "G")
            Pos.Exec("DELETE FROM BARANG WHERE MasterBarang_ID IN (SELECT MasterBarang_ID FROM MASTERBARANG WHERE Grup = @p1)", Tag & "G")
            Pos.Exec("DELETE FROM MASTERBARANG WHERE Grup = @p1", Tag & "G")
            Pos.Exec("DELETE FROM GRUP WHERE Grup = @p1", Tag & "G")
            m.Close()
            If f IsNot Nothing Then f.Close()
        End Try
    End Sub

    <Fact>
    Public Sub BundlesAndRecipesAreDefinedListedEditedAndUsedByThePointOfSale()
        Dim m As New NorroRel.FormMasterBarang(main)
        m.Show()
        Dim p As NorroRel.FormPaket = Nothing
        Dim r As NorroRel.FormResep = Nothing
        Try
            AddItem(m, Tag & " Nasi", "PORSI", "10000")
            AddItem(m, Tag & " Teh", "GLS", "5000")
            ' Each flag is set just before its item: the bundle, the recipe dish, and the rice as
            ' an inventory item.
            m.CBPaket.Checked = True
            AddItem(m, Tag & " Paket", "PAKET", "0")
            m.CBResep.Checked = True
            AddItem(m, Tag & " Campur", "PORSI", "20000")
            m.CBInventory.Checked = True
            AddItem(m, Tag & " Beras", "KG", "0")

            ' a bundle: the rice as its main item, and the tea picked through the item search
            p = New NorroRel.FormPaket(main)
            p.Show()
            p.ComboPaket.Text = Tag & " Paket"
            Dim picked As New List(Of String)
            Ui.Answering(Sub()
                             ' The rice is the main, visible item with the change rule "SAME
                             ' GROUP". Only "Te" is typed for the tea.
                             p.tCust.Rows.Add(Tag & " Nasi", "1", "PORSI", True, True, "SAME GROUP")
                             p.tCust.Rows.Add(Tag & " Te", "2", Nothing, True, False, "")
                             ' Moving to row 1, column 1 leaves the half-typed row, which opens
                             ' the item search. The other callback receives that form, records its
                             ' text and presses Enter.
                             p.DataGridPaket.CurrentCell = New DataGridCell(1, 1)
                         End Sub, other:=Sub(search)
                                             picked.Add(CType(search, NorroRel.FormCariBarang).TextBarang.Text)
                                             Run(search, "TextBarang_KeyDown", search, New KeyEventArgs(Keys.Enter))
                                         End Sub)
            Assert.Equal(Tag & " Te", picked.Last())
            ' Enter took the search's hit, completing the name and filling its unit.
            Assert.Equal(Tag & " Teh", p.tCust.Rows(1)("Barang"))
            Assert.Equal("GLS", p.tCust.Rows(1)("Unit"))
            Assert.Equal({"Menu Bundle successfully input"}, Said(Sub() Ui.Click(p, "ButtonMasuk")))

            ' listed, searched, opened for editing: the tea becomes 3 glasses
            Ui.Click(p, "ButtonLihat")
            p.TextCari.Text = Tag & " Paket"
            Pick(p, p.DataGridPaketLihat, "NAME", Tag & " Paket")
            Run(p, "DataGridPaketLihat_Click", p, EventArgs.Empty)
            ' Both bundle lines appear in the detail grid.
            Assert.Equal(2, CType(p.DataGridPaketDetail.DataSource, DataSet).Tables("Table_PO_Detail").Rows.Count)
            Ui.Click(p, "ButtonEdit")
            Assert.Equal(Tag & " Paket", p.ComboPaket.Text)
            p.tCust.Rows(1)("Jumlah") = "3"
            Assert.Equal({"Data successfully changed"}, Said(Sub() Ui.Click(p, "ButtonUbahProgram")))
            ' Four joins reach the tea's line in this bundle through item names. Its quantity must
            ' now be 3.
            Assert.Equal(3.0, CDbl(Value("SELECT d.Jumlah FROM PAKETDETAIL d, PAKET k, MASTERBARANG m, MASTERBARANG t WHERE d.Paket_ID = k.Paket_ID AND k.MasterBarang_ID = m.MasterBarang_ID AND d.MasterBarang_ID = t.MasterBarang_ID AND m.Nama = @p1 AND t.Nama = @p2", Tag & " Paket", Tag & " Teh")))

            ' edited as a delete and a new insert: the rice keeps its main flag and its change rule
            Dim rice = Pos.Rows("SELECT d.StatusMain, d.StatusVisible, d.StatusChange, d.Unit FROM PAKETDETAIL d, MASTERBARANG t WHERE d.MasterBarang_ID = t.MasterBarang_ID AND t.Nama = @p1", Tag & " Nasi").Rows(0)
            ' The edit rewrites the lines, yet the rice's flags come back as stored: main and
            ' visible 1, "SAME GROUP", PORSI.
            Assert.Equal({"1", "1", "SAME GROUP", "PORSI"}, Enumerable.Range(0, 4).Select(Function(i) CStr(rice(i))).ToArray())

            ' picked again in the list and erased: the bundle is gone
            Pick(p, p.DataGridPaketLihat, "NAME", Tag & " Paket")
            Run(p, "DataGridPaketLihat_Click", p, EventArgs.Empty)
            Dim bundle = p.TextPOID.Text
            ' Erasing asks, then confirms. The bundle's header row is then gone.
            Assert.Equal({"Erase?", "Erased."}, Said(Sub() Ui.Click(p, "ButtonDeleteEstimasi")))
            Assert.Equal(0, CInt(Value("SELECT COUNT(*) FROM PAKET WHERE Paket_ID = @p1", bundle)))

            ' a recipe: the mixed rice uses 0.2 KG of rice; its first row opens the item search, answered with Enter
            r = New NorroRel.FormResep(main)
            r.Show()
            r.ComboResep.Text = Tag & " Campur"
            picked.Clear()
            Ui.Answering(Sub() r.tCust.Rows.Add(Tag & " Beras", "BB", "0.2", "KG"),
                         other:=Sub(search)
                                    picked.Add(CType(search, NorroRel.FormCariBarang).TextBarang.Text)
                                    Run(search, "TextBarang_KeyDown", search, New KeyEventArgs(Keys.Enter))
                                End Sub)
            ' Exactly one search opened, holding the full name already typed.
            Assert.Equal({Tag & " Beras"}, picked)
            Assert.Equal({"Recipe successfully input"}, Said(Sub() Ui.Click(r, "ButtonMasuk")))
            ' After a save the entry grid is emptied.
            Assert.Equal(0, r.tCust.Rows.Count)

            ' listed and found by name, its rows shown, opened for editing: 0.25 KG
            Ui.Click(r, "ButtonLihat")
            r.TextCari.Text = Tag & " Campur"
            Assert.Equal(1, CType(r.DataGridResepLihat.DataSource, DataSet).Tables("Table_PO").Rows.Count)
            Pick(r, r.DataGridResepLihat, "NAME", Tag & " Campur")
            Run(r, "DataGridResepLihat_Click", r, EventArgs.Empty)
            Dim shown = CType(r.DataGridResepDetail.DataSource, DataSet).Tables("Table_PO_Detail").Rows(0)
            ' The quantity is formatted with InvariantCulture, so it reads "0.2" under any locale.
            Assert.Equal({Tag & " Beras", "BB", "0.2", "KG"}, {shown("ITEM(s)"), shown("TYPE"), CDbl(shown("QTY")).ToString(Globalization.CultureInfo.InvariantCulture), shown("UNIT")})
            Ui.Click(r, "ButtonEdit")
            Assert.Equal(Tag & " Campur", r.ComboResep.Text)
            r.tCust.Rows(0)("Jumlah") = "0.25"
            Assert.Equal({"Recipe successfully updated"}, Said(Sub() Ui.Click(r, "ButtonUbahProgram")))
            ' The update keeps a single recipe header for the dish.
            Assert.Equal(1, CInt(Value("SELECT COUNT(*) FROM RESEP k, MASTERBARANG m WHERE k.MasterBarang_ID = m.MasterBarang_ID AND m.Nama = @p1", Tag & " Campur")))

            ' an edit naming an item that does not exist is refused whole: the recipe keeps its line
            Pick(r, r.DataGridResepLihat, "NAME", Tag & " Campur")
            Run(r, "DataGridResepLihat_Click", r, EventArgs.Empty)
            Ui.Click(r, "ButtonEdit")
            r.tCust.Rows(0)("Barang") = Tag & " none"
            ' Single asserts that the failed edit gives exactly one message. The detail count
            ' below shows the old line still in place.
            Assert.StartsWith("Error while editing. ", Said(Sub() Ui.Click(r, "ButtonUbahProgram")).Single())
            Assert.Equal(1, CInt(Value("SELECT COUNT(*) FROM RESEPDETAIL d, RESEP k, MASTERBARANG m WHERE d.Resep_ID = k.Resep_ID AND k.MasterBarang_ID = m.MasterBarang_ID AND m.Nama = @p1", Tag & " Campur")))

            ' the point of sale's own stock routine: selling 2 mixed rice takes 0.5 KG of rice
            Dim campur As New VelteVan.Barang(Tag & " Campur", conn, False)
            ' Two portions at 0.25 KG each take 0.5 KG. No rice was ever received, so the stock
            ' rows sum to -0.5.
            campur.AddPenjualan(2, Date.Today)
            Assert.Equal(-0.5, CDbl(Value("SELECT SUM(b.Jumlah) FROM BARANG b, MASTERBARANG m WHERE b.MasterBarang_ID = m.MasterBarang_ID AND m.Nama = @p1", Tag & " Beras")))
        Finally
            ' Children of bundles and recipes go before stock, items and the group.
            Pos.Exec("DELETE FROM PAKETDETAIL WHERE Paket_ID IN (SELECT Paket_ID FROM PAKET k, MASTERBARANG m WHERE k.MasterBarang_ID = m.MasterBarang_ID AND m.Grup = @p1)", Tag & "G")
            Pos.Exec("DELETE FROM PAKET WHERE MasterBarang_ID IN (SELECT MasterBarang_ID FROM MASTERBARANG WHERE Grup = @p1)", Tag & "G")
            Pos.Exec("DELETE FROM RESEPDETAIL WHERE Resep_ID IN (SELECT Resep_ID FROM RESEP k, MASTERBARANG m WHERE k.MasterBarang_ID = m.MasterBarang_ID AND m.Grup = @p1)", Tag & "G")
            Pos.Exec("DELETE FROM RESEP WHERE MasterBarang_ID IN (SELECT MasterBarang_ID FROM MASTERBARANG WHERE Grup = @p1)", Tag & "G")
            Pos.Exec("DELETE FROM SALDOBARANG WHERE Barang_ID IN (SELECT Barang_ID FROM BARANG b, MASTERBARANG m WHERE b.MasterBarang_ID = m.MasterBarang_ID AND m.Grup = @p1)", Tag & "G")
            Pos.Exec("DELETE FROM BARANG WHERE MasterBarang_ID IN (SELECT MasterBarang_ID FROM MASTERBARANG WHERE Grup = @p1)", Tag & "G")
            Pos.Exec("DELETE FROM MASTERBARANG WHERE Grup = @p1", Tag & "G")
            Pos.Exec("DELETE FROM GRUP WHERE Grup = @p1", Tag & "G")
            m.Close()
            If p IsNot Nothing Then p.Close()
            If r IsNot Nothing Then r.Close()
        End Try
    End Sub

    ' Lists with no rows and grids with no list yet are entered, keyed in and left: the item search that finds
    ' nothing, the recipe view that finds nothing and its detail grid before a pick, the PO list that finds nothing.
    ' Return in a filled search list still picks its row.
    <Fact>
    Public Sub EmptyListsAreEnteredKeyedAndLeft()
        ' The search form is opened for FormPO with 0 as its third argument.
        Dim s As New NorroRel.FormCariBarang(main, "FormPO", 0)
        Dim r As New NorroRel.FormResep(main)
        Dim y As New NorroRel.FormPO(main)
        Try
            s.Show()
            s.TextBarang.Text = Tag & " none"
            ' Down in the search box moves focus to the result grid even when the search found
            ' nothing.
            Run(s, "TextBarang_KeyDown", s.TextBarang, New KeyEventArgs(Keys.Down))
            Assert.Same(s.DataGrid1, s.ActiveControl)
            ' The grid's own protected OnDoubleClick is raised on an empty list and answers "Data
            ' is empty".
            Assert.Equal({"Data is empty"}, Said(Sub() Run(s.DataGrid1, "OnDoubleClick", EventArgs.Empty)))
            s.TextBarang.Text = ""
            ' An empty search text lists items, so the grid now has a first row.
            Run(s, "TextBarang_KeyDown", s.TextBarang, New KeyEventArgs(Keys.Down))
            Dim first = s.TextBox1.Text
            Ui.Key(s.DataGrid1, Keys.Return)
            ' Return picks the current row, hands its name back through returnBarang, and closes
            ' and disposes the form.
            Assert.Equal({first, "True"}, {s.returnBarang, s.IsDisposed.ToString()})

            r.Show()
            r.TextCari.Text = Tag & " none"
            Ui.Click(r, "ButtonLihat")
            Assert.Same(r.DataGridResepLihat, r.ActiveControl)
            ' Focus enters the detail grid before any recipe was picked, then leaves it, with no
            ' list behind it.
            r.ActiveControl = r.DataGridResepDetail
            r.ActiveControl = r.TextCari

            ' the PO list of a supplier with no PO: clicked and tabbed through twice, it stays empty
            y.Show()
            Ui.Click(y, "ButtonLihat")
            y.ComboDariLihat.Text = Tag & " none"
            Ui.Click(y, "ButtonCariPO")
            y.ActiveControl = y.DataGridPOLihat
            For i = 1 To 2
                ' A press at (300,100) on the empty PO grid, then Tab, done twice.
                Run(y.DataGridPOLihat, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 300, 100, 0))
                Ui.Key(y.DataGridPOLihat, Keys.Tab)
            Next
            ' The grid's table still has no rows after the clicks and tabs.
            Assert.Equal(0, CType(y.DataGridPOLihat.DataSource, DataSet).Tables(y.DataGridPOLihat.DataMember).Rows.Count)
        Finally
            ' The forms are closed even when an assertion failed part way.
            s.Close()
            r.Close()
            y.Close()
        End Try
    End Sub
End Class
