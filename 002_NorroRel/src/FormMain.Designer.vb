Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuFileMaster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMaster As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMasterBarang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuBarang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMeja As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPaket As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuResep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuTipePembayaran As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPrinterName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCashDenomination As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileStok As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPembelian As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPengeluaran As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStokOpname As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStokRusak As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileSynchron As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSynchron As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuSynchronHO As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuOmsetPerHari As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuMenuTerlaris As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuKaryawan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuZReport As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuKartuStok As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStokKategori As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHasilStokOpname As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSales As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItemSalesDetail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuChartIncome As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuVoucher As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuPayment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuUnsoldItems As System.Windows.Forms.ToolStripMenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MenuFileMaster = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMaster = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMasterBarang = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuBarang = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMeja = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuPaket = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuResep = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuTipePembayaran = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuPrinterName = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuCashDenomination = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFileStok = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuPO = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuPembelian = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuPengeluaran = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStokOpname = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStokRusak = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFileSynchron = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSynchron = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuSynchronHO = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuFileReport = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuOmsetPerHari = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuMenuTerlaris = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuKaryawan = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuZReport = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuKartuStok = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStokKategori = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuHasilStokOpname = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemSales = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItemSalesDetail = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuChartIncome = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuVoucher = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuPayment = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuUnsoldItems = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFileMaster, Me.MenuFileStok, Me.MenuFileReport, Me.MenuFileSynchron})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(792, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuFileMaster
        '
        Me.MenuFileMaster.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuMaster, Me.MenuMasterBarang, Me.MenuBarang, Me.MenuMeja, Me.MenuPaket, Me.MenuResep, Me.MenuTipePembayaran, Me.MenuPrinterName, Me.MenuCashDenomination})
        Me.MenuFileMaster.Name = "MenuFileMaster"
        Me.MenuFileMaster.Text = "Master"
        '
        'MenuMaster
        '
        Me.MenuMaster.Name = "MenuMaster"
        Me.MenuMaster.Text = "Settings"
        '
        'MenuMasterBarang
        '
        Me.MenuMasterBarang.Name = "MenuMasterBarang"
        Me.MenuMasterBarang.Text = "Item Master"
        '
        'MenuBarang
        '
        Me.MenuBarang.Name = "MenuBarang"
        Me.MenuBarang.Text = "Inventory"
        '
        'MenuMeja
        '
        Me.MenuMeja.Name = "MenuMeja"
        Me.MenuMeja.Text = "Table Layout"
        '
        'MenuPaket
        '
        Me.MenuPaket.Name = "MenuPaket"
        Me.MenuPaket.Text = "Menu Bundle"
        '
        'MenuResep
        '
        Me.MenuResep.Name = "MenuResep"
        Me.MenuResep.Text = "Recipe"
        '
        'MenuTipePembayaran
        '
        Me.MenuTipePembayaran.Name = "MenuTipePembayaran"
        Me.MenuTipePembayaran.Text = "Payment Type"
        '
        'MenuPrinterName
        '
        Me.MenuPrinterName.Name = "MenuPrinterName"
        Me.MenuPrinterName.Text = "Printer"
        '
        'MenuCashDenomination
        '
        Me.MenuCashDenomination.Name = "MenuCashDenomination"
        Me.MenuCashDenomination.Text = "Cash Denomination"
        '
        'MenuFileStok
        '
        Me.MenuFileStok.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuPO, Me.MenuPembelian, Me.MenuPengeluaran, Me.MenuStokOpname, Me.MenuStokRusak})
        Me.MenuFileStok.Name = "MenuFileStok"
        Me.MenuFileStok.Text = "Stock"
        '
        'MenuPO
        '
        Me.MenuPO.Name = "MenuPO"
        Me.MenuPO.Text = "PO"
        '
        'MenuPembelian
        '
        Me.MenuPembelian.Name = "MenuPembelian"
        Me.MenuPembelian.Text = "Receiving"
        '
        'MenuPengeluaran
        '
        Me.MenuPengeluaran.Name = "MenuPengeluaran"
        Me.MenuPengeluaran.Text = "Transfer Item"
        '
        'MenuStokOpname
        '
        Me.MenuStokOpname.Name = "MenuStokOpname"
        Me.MenuStokOpname.Text = "Stock Opname"
        '
        'MenuStokRusak
        '
        Me.MenuStokRusak.Name = "MenuStokRusak"
        Me.MenuStokRusak.Text = "Pengurangan Stok"
        '
        'MenuFileReport
        '
        Me.MenuFileReport.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuOmsetPerHari, Me.MenuMenuTerlaris, Me.MenuKaryawan, Me.MenuZReport, Me.MenuKartuStok, Me.MenuStokKategori, Me.MenuHasilStokOpname, Me.MenuItemSales, Me.MenuItemSalesDetail, Me.MenuChartIncome, Me.MenuVoucher, Me.MenuPayment, Me.MenuUnsoldItems})
        Me.MenuFileReport.Name = "MenuFileReport"
        Me.MenuFileReport.Text = "Report"
        '
        'MenuOmsetPerHari
        '
        Me.MenuOmsetPerHari.Name = "MenuOmsetPerHari"
        Me.MenuOmsetPerHari.Text = "Daily Turnover"
        '
        'MenuMenuTerlaris
        '
        Me.MenuMenuTerlaris.Name = "MenuMenuTerlaris"
        Me.MenuMenuTerlaris.Text = "Best-Selling Menu"
        '
        'MenuKaryawan
        '
        Me.MenuKaryawan.Name = "MenuKaryawan"
        Me.MenuKaryawan.Text = "Bills per Waiter"
        '
        'MenuZReport
        '
        Me.MenuZReport.Name = "MenuZReport"
        Me.MenuZReport.Text = "X / Y / Z Report"
        '
        'MenuKartuStok
        '
        Me.MenuKartuStok.Name = "MenuKartuStok"
        Me.MenuKartuStok.Text = "Stock Card"
        '
        'MenuStokKategori
        '
        Me.MenuStokKategori.Name = "MenuStokKategori"
        Me.MenuStokKategori.Text = "Stock by Category"
        '
        'MenuHasilStokOpname
        '
        Me.MenuHasilStokOpname.Name = "MenuHasilStokOpname"
        Me.MenuHasilStokOpname.Text = "Stock Count Results"
        '
        'MenuItemSales
        '
        Me.MenuItemSales.Name = "MenuItemSales"
        Me.MenuItemSales.Text = "Item Sales"
        '
        'MenuItemSalesDetail
        '
        Me.MenuItemSalesDetail.Name = "MenuItemSalesDetail"
        Me.MenuItemSalesDetail.Text = "Item Sales Detail"
        '
        'MenuChartIncome
        '
        Me.MenuChartIncome.Name = "MenuChartIncome"
        Me.MenuChartIncome.Text = "Daily Income Chart"
        '
        'MenuVoucher
        '
        Me.MenuVoucher.Name = "MenuVoucher"
        Me.MenuVoucher.Text = "Vouchers"
        '
        'MenuPayment
        '
        Me.MenuPayment.Name = "MenuPayment"
        Me.MenuPayment.Text = "Payments"
        '
        'MenuUnsoldItems
        '
        Me.MenuUnsoldItems.Name = "MenuUnsoldItems"
        Me.MenuUnsoldItems.Text = "Unsold Items"
        '
        'MenuFileSynchron
        '
        Me.MenuFileSynchron.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuSynchron, Me.MenuSynchronHO})
        Me.MenuFileSynchron.Name = "MenuFileSynchron"
        Me.MenuFileSynchron.Text = "Synchron"
        '
        'MenuSynchron
        '
        Me.MenuSynchron.Name = "MenuSynchron"
        Me.MenuSynchron.Text = "Synchron Data"
        '
        'MenuSynchronHO
        '
        Me.MenuSynchronHO.Name = "MenuSynchronHO"
        Me.MenuSynchronHO.Text = "Synchron HO"
        '
        'FormMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "NorroRel"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
