Imports ADODB

''' <summary>
''' Keeps the connections, the logged-in user's level and the shared report viewer in public fields,
''' which FormMain_Load fills. Each menu handler passes Me to the form it opens.
''' </summary>
Public Class FormMain
    ''' <summary>
    ''' The main SQL Server connection. It is opened in FormMain_Load before the login dialog
    ''' appears, and the report filters use it to fill their choice lists.
    ''' </summary>
    Public conn As ADODB.Connection
    ''' <summary>
    ''' A second connection, opened through the ODBC data source name "OTemp" rather than a full
    ''' connection string.
    ''' </summary>
    Public conn_temp As ADODB.Connection
    Public userLevel As New UserLevel
    ''' <summary>
    ''' The one report viewer that every Reports menu item draws into. ShowPrint replaces it after
    ''' the user has closed it.
    ''' </summary>
    Public frmPrint As FormPrint

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Set_Connection runs before the connection string is built, because the string reads
    ''' IPServer. Both connections are open before FormLogin is shown.
    ''' </summary>
    Private Sub FormMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The recordset starts empty and unopened. When the login gives no level, OrElse skips
        ' reading rs.EOF, so this empty recordset is never queried.
        Dim rs As ADODB.Recordset = New ADODB.Recordset
        Set_Connection()

        conn = New ADODB.Connection
        ' The server is IPServer followed by the SQLEXPRESS instance name, and the database is
        ' settleUP.
        conn.ConnectionString = "Driver={SQL Server};" & _
                                "Server=" & IPServer & "\SQLEXPRESS;" & _
                                "Database=settleUP;" & _
                                "User Id=root;Password=<password>;DataTypeCompatibility=80;"
        ' Nothing here catches an exception from Open, so an unreachable server ends the load at
        ' this point, before the login dialog.
        conn.Open()

        conn_temp = New ADODB.Connection
        conn_temp.ConnectionString = "DSN=OTemp"
        conn_temp.Open()

        ' FormLogin only closes itself on a good login; Esc and Cancel leave the level unchecked,
        ' so the UserLevel row with Data = 1 is read again here.
        Dim frmLogin As New FormLogin(Me)
        frmLogin.ShowDialog()

        If frmLogin.level IsNot Nothing Then
            Dim cmdLevel As New ADODB.Command
            cmdLevel.ActiveConnection = conn
            cmdLevel.CommandText = "SELECT * FROM UserLevel WHERE Level = ? and data = 1 "
            ' The level is passed as a parameter instead of being joined into the SQL text. Its
            ' declared size is the level's length, with a minimum of 1, so "Admin" gives 5 and an
            ' empty string still gives 1.
            cmdLevel.Parameters.Append(cmdLevel.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, frmLogin.level.Length), frmLogin.level))
            rs = cmdLevel.Execute()
        End If
        ' Cancel has already called Application.Exit, which disposes this form; End stops the
        ' program before the form is shown.
        If frmLogin.level Is Nothing OrElse rs.EOF Then
            End
        End If
        ' By this point rs holds at least one UserLevel row for this level with data = 1, because
        ' End has already run on an empty result.
        userLevel.InputValue(rs)
        userLevel.SetNama(frmLogin.KaryawanID, frmLogin.nama, frmLogin.user)

        ' The viewer is created only after a successful login, so every report item has one ready
        ' from the start.
        frmPrint = New FormPrint(Me)
        Me.Text = "NorroRel - " & userLevel.nama
    End Sub

    Private Sub MenuMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMaster.Click
        Dim f As New FormMaster(Me)
        f.Show()
    End Sub

    Private Sub MenuMasterBarang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMasterBarang.Click
        Dim f As New FormMasterBarang(Me)
        f.Show()
    End Sub

    Private Sub MenuBarang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuBarang.Click
        Dim f As New FormBarang(Me)
        f.Show()
    End Sub

    Private Sub MenuMeja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMeja.Click
        Dim f As New FormMeja(Me)
        f.Show()
    End Sub

    Private Sub MenuPaket_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPaket.Click
        Dim f As New FormPaket(Me)
        f.Show()
    End Sub

    Private Sub MenuResep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuResep.Click
        Dim f As New FormResep(Me)
        f.Show()
    End Sub

    Private Sub MenuTipePembayaran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuTipePembayaran.Click
        Dim f As New FormTipePembayaran(Me)
        f.Show()
    End Sub

    Private Sub MenuPrinterName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPrinterName.Click
        Dim f As New FormPrinterName(Me)
        f.Show()
    End Sub

    Private Sub MenuCashDenomination_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuCashDenomination.Click
        Dim f As New FormCashDenomination(Me)
        f.Show()
    End Sub

    Private Sub MenuPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPO.Click
        Dim f As New FormPO(Me)
        f.Show()
    End Sub

    Private Sub MenuPembelian_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPembelian.Click
        Dim f As New FormPembelian(Me)
        f.Show()
    End Sub

    Private Sub MenuPengeluaran_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPengeluaran.Click
        Dim f As New FormPengeluaran(Me)
        f.Show()
    End Sub

    Private Sub MenuStokOpname_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStokOpname.Click
        Dim f As New FormStokOpname(Me)
        f.Show()
    End Sub

    Private Sub MenuStokRusak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStokRusak.Click
        Dim f As New FormStokRusak(Me)
        f.Show()
    End Sub

    Private Sub MenuSynchron_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSynchron.Click
        Dim f As New FormSynchron(Me)
        f.Show()
    End Sub

    Private Sub MenuSynchronHO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuSynchronHO.Click
        Dim f As New FormSynchronHO(Me)
        f.Show()
    End Sub

    ' The Reports menu: each item asks what its FormPrint report takes (FormReportFilter), then shows
    ' frmPrint with it, as FormStokRusak does; a viewer the user has closed is made anew.
    Private Sub ShowPrint(ByVal report As Action)
        If frmPrint Is Nothing OrElse frmPrint.IsDisposed Then frmPrint = New FormPrint(Me)
        frmPrint.Show()
        frmPrint.Focus()
        ' The lambdas read the frmPrint field when they run, so they reach the instance just
        ' assigned above, even when it has only now been replaced. The report runs after the
        ' viewer is already showing.
        report()
    End Sub

    ''' <summary>
    ''' Each list query returns a single column, which AskList offers as the choices. The item list
    ''' holds only active products (STATUSAKTIF = 1).
    ''' </summary>
    Private Const ListGrup As String = "SELECT GRUP FROM GRUP ORDER BY GRUP"
    Private Const ListBarang As String = "SELECT NAMA FROM MASTERBARANG WHERE STATUSAKTIF = 1 ORDER BY NAMA"
    Private Const ListKaryawan As String = "SELECT NAMA FROM KARYAWAN ORDER BY NAMA"

    Private Sub MenuOmsetPerHari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuOmsetPerHari.Click
        Dim f As New FormReportFilter(MenuOmsetPerHari.Text)
        ' This report has no extra filter, so an empty string is passed as its third argument.
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Print_OmsetPerHari(f.Dari, f.Sampai, ""))
    End Sub

    Private Sub MenuMenuTerlaris_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuMenuTerlaris.Click
        Dim f As New FormReportFilter(MenuMenuTerlaris.Text)
        ' Val turns the chosen text into a number. "20" becomes 20, "0" becomes 0 (all rows, as
        ' the label says), and text that is not a number also becomes 0.
        f.Ask("Top (0 = all)", "10", "20", "50", "0")
        f.AskList("Group", conn, ListGrup)
        ' Nilai(0) holds the Top answer and Nilai(1) the Group answer, in the same order as the
        ' Ask and AskList calls above.
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Print_MenuTerlaris(f.Dari, f.Sampai, CInt(Val(f.Nilai(0))), f.Nilai(1)))
    End Sub

    Private Sub MenuKaryawan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuKaryawan.Click
        Dim f As New FormReportFilter(MenuKaryawan.Text)
        f.AskList("Waiter", conn, ListKaryawan)
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Print_Karyawan(f.Dari, f.Sampai, f.Nilai(0)))
    End Sub

    Private Sub MenuZReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuZReport.Click
        Dim f As New FormReportFilter(MenuZReport.Text)
        f.Ask("Report", "Z", "X", "Y")
        f.AskList("Cashier", conn, ListKaryawan)
        ' The chosen report letter (Z, X or Y) goes in as text, followed by the chosen cashier
        ' name.
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Print_ZReport(f.Dari, f.Sampai, f.Nilai(0), f.Nilai(1)))
    End Sub

    Private Sub MenuKartuStok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuKartuStok.Click
        Dim f As New FormReportFilter(MenuKartuStok.Text)
        f.AskList("Item", conn, ListBarang)
        f.AskList("Group", conn, ListGrup)
        f.AskCheck("With each movement")
        ' The check box chooses the mode: ticked gives "DETAIL", which lists each movement, and
        ' unticked gives "KARTU".
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Create_Kartu_Stok(If(f.Pilihan, "DETAIL", "KARTU"), f.Dari, f.Sampai, f.Nilai(0), f.Nilai(1)))
    End Sub

    Private Sub MenuStokKategori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuStokKategori.Click
        Dim f As New FormReportFilter(MenuStokKategori.Text)
        f.AskList("Group", conn, ListGrup)
        ' This reuses the stock-card report in "STOK" mode. The item is left empty, so only the
        ' group filter applies.
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Create_Kartu_Stok("STOK", f.Dari, f.Sampai, "", f.Nilai(0)))
    End Sub

    Private Sub MenuHasilStokOpname_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuHasilStokOpname.Click
        Dim f As New FormReportFilter(MenuHasilStokOpname.Text)
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Create_Stok_Opname(f.Dari, f.Sampai))
    End Sub

    ' Item Sales and its detail take the same filters.
    Private Function AskItemSales(ByVal judul As String) As FormReportFilter
        Dim f As New FormReportFilter(judul)
        f.AskList("Item", conn, ListBarang)
        f.AskList("Group", conn, ListGrup)
        ' The program choices come from PROGRAMDISCOUNT, sorted by name.
        f.AskList("Program", conn, "SELECT PROGRAM FROM PROGRAMDISCOUNT ORDER BY PROGRAM")
        f.AskCheck("Per group")
        Return f
    End Function

    Private Sub MenuItemSales_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSales.Click
        Dim f As FormReportFilter = AskItemSales(MenuItemSales.Text)
        ' Pilihan ("Per group") is passed first, then the dates, then Nilai(0) to Nilai(2) for
        ' item, group and program, in the order AskItemSales asked for them.
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Create_Item_Sales(f.Pilihan, f.Dari, f.Sampai, f.Nilai(0), f.Nilai(1), f.Nilai(2)))
    End Sub

    Private Sub MenuItemSalesDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItemSalesDetail.Click
        Dim f As FormReportFilter = AskItemSales(MenuItemSalesDetail.Text)
        ' The detail report takes exactly the same arguments as the one above, so the two stay in
        ' step through AskItemSales.
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Create_Item_Sales_Detail(f.Pilihan, f.Dari, f.Sampai, f.Nilai(0), f.Nilai(1), f.Nilai(2)))
    End Sub

    Private Sub MenuChartIncome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuChartIncome.Click
        Dim f As New FormReportFilter(MenuChartIncome.Text)
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Chart_Daily_Income(f.Dari, f.Sampai))
    End Sub

    Private Sub MenuVoucher_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuVoucher.Click
        Dim f As New FormReportFilter(MenuVoucher.Text)
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Voucher(f.Dari, f.Sampai))
    End Sub

    Private Sub MenuPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuPayment.Click
        Dim f As New FormReportFilter(MenuPayment.Text)
        f.AskList("Payment type", conn, "SELECT TIPEPEMBAYARAN FROM TIPEPEMBAYARAN ORDER BY TIPEPEMBAYARAN")
        f.AskCheck("With the items of each bill")
        ' Here Pilihan comes last and decides whether each bill's items are listed under the
        ' payment.
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Payment(f.Dari, f.Sampai, f.Nilai(0), f.Pilihan))
    End Sub

    Private Sub MenuUnsoldItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuUnsoldItems.Click
        Dim f As New FormReportFilter(MenuUnsoldItems.Text)
        ' OneDate sets up the filter for a single date, so only f.Dari is passed to the report
        ' below.
        f.OneDate()
        If f.ShowDialog(Me) = DialogResult.OK Then ShowPrint(Sub() frmPrint.Unsold_Items(f.Dari))
    End Sub
End Class
