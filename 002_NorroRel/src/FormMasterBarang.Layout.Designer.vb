Partial Class FormMasterBarang
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMasterBarang))
        Me.ButtonBarang = New System.Windows.Forms.Button
        Me.PanelStok = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CBRecipe = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.CBOp = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.CBInv = New System.Windows.Forms.ComboBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.CBPacket = New System.Windows.Forms.ComboBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.CBOut = New System.Windows.Forms.ComboBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.CBSales = New System.Windows.Forms.ComboBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.CBActive = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.CBOutOfOrderCari = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextIndukIDCari = New System.Windows.Forms.TextBox
        Me.ComboItemCari = New System.Windows.Forms.ComboBox
        Me.CBJualCari = New System.Windows.Forms.CheckBox
        Me.CBResepCari = New System.Windows.Forms.CheckBox
        Me.CBOpenCari = New System.Windows.Forms.CheckBox
        Me.CBInventoryCari = New System.Windows.Forms.CheckBox
        Me.CBAktifCari = New System.Windows.Forms.CheckBox
        Me.CBPaketCari = New System.Windows.Forms.CheckBox
        Me.ComboGrup = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextNama = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.DataGridStok = New NorroRel.MyDataGrid
        Me.PanelItem = New System.Windows.Forms.Panel
        Me.TextCapitalAwal = New System.Windows.Forms.TextBox
        Me.TextCapital = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.PanelInventory = New System.Windows.Forms.Panel
        Me.CBCheck = New System.Windows.Forms.CheckBox
        Me.PanelOpenItem = New System.Windows.Forms.Panel
        Me.TextJumlah = New System.Windows.Forms.TextBox
        Me.TextMBID = New System.Windows.Forms.TextBox
        Me.TextItem = New System.Windows.Forms.TextBox
        Me.TextItemAsal = New System.Windows.Forms.TextBox
        Me.ComboItem = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.DataGridConversiBarang = New NorroRel.MyDataGrid
        Me.Label25 = New System.Windows.Forms.Label
        Me.CBOutOfOrder = New System.Windows.Forms.CheckBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextColor = New System.Windows.Forms.TextBox
        Me.CBJual = New System.Windows.Forms.CheckBox
        Me.TextWarnaAsal = New System.Windows.Forms.TextBox
        Me.TextToleranceSupplierAsal = New System.Windows.Forms.TextBox
        Me.TextTransaksiPointAsal = New System.Windows.Forms.TextBox
        Me.TextPriceAsal = New System.Windows.Forms.TextBox
        Me.TextToleranceSupplier = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.ButtonWarna = New System.Windows.Forms.Button
        Me.TextWarna = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextTransaksiPoint = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextMaxStokAsal = New System.Windows.Forms.TextBox
        Me.TextMaxStok = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextMinStokAsal = New System.Windows.Forms.TextBox
        Me.TextMinStok = New System.Windows.Forms.TextBox
        Me.TextBarCodeAsal = New System.Windows.Forms.TextBox
        Me.TextBarCode = New System.Windows.Forms.TextBox
        Me.TextSetNamaLainAsal = New System.Windows.Forms.TextBox
        Me.TextSetNamaLain = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextPrice = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBResep = New System.Windows.Forms.CheckBox
        Me.CBOpen = New System.Windows.Forms.CheckBox
        Me.CBInventory = New System.Windows.Forms.CheckBox
        Me.CBAktif = New System.Windows.Forms.CheckBox
        Me.CBPaket = New System.Windows.Forms.CheckBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextSubGrupAsal = New System.Windows.Forms.TextBox
        Me.ComboSetSubGrup = New System.Windows.Forms.ComboBox
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.TextUnitAsal = New System.Windows.Forms.TextBox
        Me.TextGrupAsal = New System.Windows.Forms.TextBox
        Me.ComboUnit = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.TextNamaAsal = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboSetGrup = New System.Windows.Forms.ComboBox
        Me.TextSetNama = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButtonRandom = New System.Windows.Forms.Button
        Me.ButtonTambah = New System.Windows.Forms.Button
        Me.ButtonSet = New System.Windows.Forms.Button
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ButtonGrup = New System.Windows.Forms.Button
        Me.PanelGrup = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.TextGrupOut = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.DataGridGrup = New NorroRel.MyDataGrid
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TextPrinterName = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.ComboPrinterName = New System.Windows.Forms.ComboBox
        Me.ButtonRandomGrup = New System.Windows.Forms.Button
        Me.TextColorIn = New System.Windows.Forms.TextBox
        Me.Text2 = New System.Windows.Forms.TextBox
        Me.Text1 = New System.Windows.Forms.TextBox
        Me.ButtonWarnaIn = New System.Windows.Forms.Button
        Me.TextWarnaIn = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.ButtonBatalGrup = New System.Windows.Forms.Button
        Me.TextGrupIn = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.ButtonSetGrup = New System.Windows.Forms.Button
        Me.ButtonTambahGrup = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.PanelStok.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridStok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelItem.SuspendLayout()
        Me.PanelInventory.SuspendLayout()
        Me.PanelOpenItem.SuspendLayout()
        CType(Me.DataGridConversiBarang, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelGrup.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridGrup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonBarang
        '
        Me.ButtonBarang.BackColor = System.Drawing.Color.Black
        Me.ButtonBarang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBarang.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBarang.ForeColor = System.Drawing.Color.White
        Me.ButtonBarang.Location = New System.Drawing.Point(8, 0)
        Me.ButtonBarang.Name = "ButtonBarang"
        Me.ButtonBarang.Size = New System.Drawing.Size(152, 32)
        Me.ButtonBarang.TabIndex = 1
        Me.ButtonBarang.Text = "Item (F1)"
        Me.ButtonBarang.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBarang.UseVisualStyleBackColor = False
        '
        'PanelStok
        '
        Me.PanelStok.BackColor = System.Drawing.Color.White
        Me.PanelStok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStok.Controls.Add(Me.GroupBox2)
        Me.PanelStok.Controls.Add(Me.DataGridStok)
        Me.PanelStok.Controls.Add(Me.PanelItem)
        Me.PanelStok.ForeColor = System.Drawing.Color.Black
        Me.PanelStok.Location = New System.Drawing.Point(8, 32)
        Me.PanelStok.Name = "PanelStok"
        Me.PanelStok.Size = New System.Drawing.Size(800, 688)
        Me.PanelStok.TabIndex = 413
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBRecipe)
        Me.GroupBox2.Controls.Add(Me.Label35)
        Me.GroupBox2.Controls.Add(Me.CBOp)
        Me.GroupBox2.Controls.Add(Me.Label32)
        Me.GroupBox2.Controls.Add(Me.CBInv)
        Me.GroupBox2.Controls.Add(Me.Label33)
        Me.GroupBox2.Controls.Add(Me.CBPacket)
        Me.GroupBox2.Controls.Add(Me.Label34)
        Me.GroupBox2.Controls.Add(Me.CBOut)
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.CBSales)
        Me.GroupBox2.Controls.Add(Me.Label23)
        Me.GroupBox2.Controls.Add(Me.CBActive)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.CBOutOfOrderCari)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.TextIndukIDCari)
        Me.GroupBox2.Controls.Add(Me.ComboItemCari)
        Me.GroupBox2.Controls.Add(Me.CBJualCari)
        Me.GroupBox2.Controls.Add(Me.CBResepCari)
        Me.GroupBox2.Controls.Add(Me.CBOpenCari)
        Me.GroupBox2.Controls.Add(Me.CBInventoryCari)
        Me.GroupBox2.Controls.Add(Me.CBAktifCari)
        Me.GroupBox2.Controls.Add(Me.CBPaketCari)
        Me.GroupBox2.Controls.Add(Me.ComboGrup)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TextNama)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox2.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(792, 88)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        '
        'CBRecipe
        '
        Me.CBRecipe.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBRecipe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBRecipe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBRecipe.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBRecipe.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBRecipe.Location = New System.Drawing.Point(720, 16)
        Me.CBRecipe.Name = "CBRecipe"
        Me.CBRecipe.Size = New System.Drawing.Size(64, 22)
        Me.CBRecipe.TabIndex = 478
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label35.ForeColor = System.Drawing.Color.DimGray
        Me.Label35.Location = New System.Drawing.Point(640, 16)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(80, 16)
        Me.Label35.TabIndex = 479
        Me.Label35.Text = "Recipe"
        '
        'CBOp
        '
        Me.CBOp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBOp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBOp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBOp.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBOp.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBOp.Location = New System.Drawing.Point(568, 64)
        Me.CBOp.Name = "CBOp"
        Me.CBOp.Size = New System.Drawing.Size(64, 22)
        Me.CBOp.TabIndex = 476
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label32.ForeColor = System.Drawing.Color.DimGray
        Me.Label32.Location = New System.Drawing.Point(488, 64)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(80, 16)
        Me.Label32.TabIndex = 475
        Me.Label32.Text = "Open Item"
        '
        'CBInv
        '
        Me.CBInv.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBInv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBInv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBInv.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBInv.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBInv.Location = New System.Drawing.Point(568, 40)
        Me.CBInv.Name = "CBInv"
        Me.CBInv.Size = New System.Drawing.Size(64, 22)
        Me.CBInv.TabIndex = 474
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label33.ForeColor = System.Drawing.Color.DimGray
        Me.Label33.Location = New System.Drawing.Point(488, 40)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 16)
        Me.Label33.TabIndex = 473
        Me.Label33.Text = "Inventory"
        '
        'CBPacket
        '
        Me.CBPacket.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBPacket.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBPacket.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBPacket.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBPacket.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBPacket.Location = New System.Drawing.Point(568, 16)
        Me.CBPacket.Name = "CBPacket"
        Me.CBPacket.Size = New System.Drawing.Size(64, 22)
        Me.CBPacket.TabIndex = 471
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label34.ForeColor = System.Drawing.Color.DimGray
        Me.Label34.Location = New System.Drawing.Point(488, 16)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 16)
        Me.Label34.TabIndex = 472
        Me.Label34.Text = "Packet"
        '
        'CBOut
        '
        Me.CBOut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBOut.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBOut.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBOut.Location = New System.Drawing.Point(416, 64)
        Me.CBOut.Name = "CBOut"
        Me.CBOut.Size = New System.Drawing.Size(64, 22)
        Me.CBOut.TabIndex = 470
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label29.ForeColor = System.Drawing.Color.DimGray
        Me.Label29.Location = New System.Drawing.Point(336, 64)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(80, 16)
        Me.Label29.TabIndex = 469
        Me.Label29.Text = "Out of Order"
        '
        'CBSales
        '
        Me.CBSales.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBSales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBSales.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBSales.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBSales.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBSales.Location = New System.Drawing.Point(416, 40)
        Me.CBSales.Name = "CBSales"
        Me.CBSales.Size = New System.Drawing.Size(64, 22)
        Me.CBSales.TabIndex = 468
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label23.ForeColor = System.Drawing.Color.DimGray
        Me.Label23.Location = New System.Drawing.Point(336, 40)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 16)
        Me.Label23.TabIndex = 467
        Me.Label23.Text = "Sales"
        '
        'CBActive
        '
        Me.CBActive.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBActive.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBActive.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBActive.Location = New System.Drawing.Point(416, 16)
        Me.CBActive.Name = "CBActive"
        Me.CBActive.Size = New System.Drawing.Size(64, 22)
        Me.CBActive.TabIndex = 465
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(336, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 16)
        Me.Label22.TabIndex = 466
        Me.Label22.Text = "Active"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Black
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(16, 152)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(115, 2)
        Me.Label17.TabIndex = 464
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Black
        Me.Label28.Enabled = False
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(16, 126)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(115, 2)
        Me.Label28.TabIndex = 463
        Me.Label28.Visible = False
        '
        'CBOutOfOrderCari
        '
        Me.CBOutOfOrderCari.AutoSize = True
        Me.CBOutOfOrderCari.Enabled = False
        Me.CBOutOfOrderCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBOutOfOrderCari.Location = New System.Drawing.Point(16, 128)
        Me.CBOutOfOrderCari.Name = "CBOutOfOrderCari"
        Me.CBOutOfOrderCari.Size = New System.Drawing.Size(96, 18)
        Me.CBOutOfOrderCari.TabIndex = 462
        Me.CBOutOfOrderCari.TabStop = False
        Me.CBOutOfOrderCari.Text = "Out Of Order"
        Me.CBOutOfOrderCari.UseVisualStyleBackColor = True
        Me.CBOutOfOrderCari.Visible = False
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Black
        Me.Label26.Enabled = False
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(16, 105)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(115, 2)
        Me.Label26.TabIndex = 460
        Me.Label26.Visible = False
        '
        'TextIndukIDCari
        '
        Me.TextIndukIDCari.BackColor = System.Drawing.Color.White
        Me.TextIndukIDCari.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextIndukIDCari.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextIndukIDCari.Location = New System.Drawing.Point(720, 46)
        Me.TextIndukIDCari.Name = "TextIndukIDCari"
        Me.TextIndukIDCari.Size = New System.Drawing.Size(5, 22)
        Me.TextIndukIDCari.TabIndex = 459
        Me.TextIndukIDCari.Visible = False
        '
        'ComboItemCari
        '
        Me.ComboItemCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboItemCari.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboItemCari.Location = New System.Drawing.Point(632, 64)
        Me.ComboItemCari.Name = "ComboItemCari"
        Me.ComboItemCari.Size = New System.Drawing.Size(151, 22)
        Me.ComboItemCari.TabIndex = 7
        Me.ComboItemCari.Visible = False
        '
        'CBJualCari
        '
        Me.CBJualCari.AutoSize = True
        Me.CBJualCari.Enabled = False
        Me.CBJualCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBJualCari.Location = New System.Drawing.Point(16, 108)
        Me.CBJualCari.Name = "CBJualCari"
        Me.CBJualCari.Size = New System.Drawing.Size(45, 18)
        Me.CBJualCari.TabIndex = 176
        Me.CBJualCari.TabStop = False
        Me.CBJualCari.Text = "Sale"
        Me.CBJualCari.UseVisualStyleBackColor = True
        Me.CBJualCari.Visible = False
        '
        'CBResepCari
        '
        Me.CBResepCari.AutoSize = True
        Me.CBResepCari.Enabled = False
        Me.CBResepCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBResepCari.Location = New System.Drawing.Point(256, 88)
        Me.CBResepCari.Name = "CBResepCari"
        Me.CBResepCari.Size = New System.Drawing.Size(59, 18)
        Me.CBResepCari.TabIndex = 8
        Me.CBResepCari.TabStop = False
        Me.CBResepCari.Text = "Recipe"
        Me.CBResepCari.UseVisualStyleBackColor = True
        Me.CBResepCari.Visible = False
        '
        'CBOpenCari
        '
        Me.CBOpenCari.AutoSize = True
        Me.CBOpenCari.Enabled = False
        Me.CBOpenCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBOpenCari.Location = New System.Drawing.Point(160, 128)
        Me.CBOpenCari.Name = "CBOpenCari"
        Me.CBOpenCari.Size = New System.Drawing.Size(83, 18)
        Me.CBOpenCari.TabIndex = 6
        Me.CBOpenCari.TabStop = False
        Me.CBOpenCari.Text = "Open Item"
        Me.CBOpenCari.UseVisualStyleBackColor = True
        Me.CBOpenCari.Visible = False
        '
        'CBInventoryCari
        '
        Me.CBInventoryCari.AutoSize = True
        Me.CBInventoryCari.Enabled = False
        Me.CBInventoryCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBInventoryCari.Location = New System.Drawing.Point(160, 108)
        Me.CBInventoryCari.Name = "CBInventoryCari"
        Me.CBInventoryCari.Size = New System.Drawing.Size(76, 18)
        Me.CBInventoryCari.TabIndex = 5
        Me.CBInventoryCari.TabStop = False
        Me.CBInventoryCari.Text = "Inventory"
        Me.CBInventoryCari.UseVisualStyleBackColor = True
        Me.CBInventoryCari.Visible = False
        '
        'CBAktifCari
        '
        Me.CBAktifCari.AutoSize = True
        Me.CBAktifCari.Checked = True
        Me.CBAktifCari.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBAktifCari.Enabled = False
        Me.CBAktifCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBAktifCari.Location = New System.Drawing.Point(16, 88)
        Me.CBAktifCari.Name = "CBAktifCari"
        Me.CBAktifCari.Size = New System.Drawing.Size(57, 18)
        Me.CBAktifCari.TabIndex = 4
        Me.CBAktifCari.TabStop = False
        Me.CBAktifCari.Text = "Active"
        Me.CBAktifCari.UseVisualStyleBackColor = True
        Me.CBAktifCari.Visible = False
        '
        'CBPaketCari
        '
        Me.CBPaketCari.AutoSize = True
        Me.CBPaketCari.Enabled = False
        Me.CBPaketCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBPaketCari.Location = New System.Drawing.Point(160, 88)
        Me.CBPaketCari.Name = "CBPaketCari"
        Me.CBPaketCari.Size = New System.Drawing.Size(60, 18)
        Me.CBPaketCari.TabIndex = 3
        Me.CBPaketCari.TabStop = False
        Me.CBPaketCari.Text = "Packet"
        Me.CBPaketCari.UseVisualStyleBackColor = True
        Me.CBPaketCari.Visible = False
        '
        'ComboGrup
        '
        Me.ComboGrup.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboGrup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboGrup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboGrup.Location = New System.Drawing.Point(104, 40)
        Me.ComboGrup.Name = "ComboGrup"
        Me.ComboGrup.Size = New System.Drawing.Size(208, 22)
        Me.ComboGrup.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 170
        Me.Label4.Text = "Group"
        '
        'TextNama
        '
        Me.TextNama.BackColor = System.Drawing.Color.White
        Me.TextNama.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNama.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextNama.Location = New System.Drawing.Point(104, 16)
        Me.TextNama.Name = "TextNama"
        Me.TextNama.Size = New System.Drawing.Size(216, 22)
        Me.TextNama.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.DimGray
        Me.Label8.Location = New System.Drawing.Point(8, 16)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(96, 16)
        Me.Label8.TabIndex = 154
        Me.Label8.Text = "Name"
        '
        'DataGridStok
        '
        Me.DataGridStok.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridStok.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridStok.CaptionBackColor = System.Drawing.Color.Orange
        Me.DataGridStok.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridStok.CaptionText = "Saldo Barang & Harga"
        Me.DataGridStok.CaptionVisible = False
        Me.DataGridStok.DataMember = ""
        Me.DataGridStok.FlatMode = True
        Me.DataGridStok.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGridStok.ForeColor = System.Drawing.Color.Black
        Me.DataGridStok.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridStok.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridStok.Location = New System.Drawing.Point(8, 88)
        Me.DataGridStok.Name = "DataGridStok"
        Me.DataGridStok.ReadOnly = True
        Me.DataGridStok.Size = New System.Drawing.Size(785, 296)
        Me.DataGridStok.TabIndex = 10
        '
        'PanelItem
        '
        Me.PanelItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelItem.Controls.Add(Me.TextCapitalAwal)
        Me.PanelItem.Controls.Add(Me.TextCapital)
        Me.PanelItem.Controls.Add(Me.Label36)
        Me.PanelItem.Controls.Add(Me.PanelInventory)
        Me.PanelItem.Controls.Add(Me.PanelOpenItem)
        Me.PanelItem.Controls.Add(Me.DataGridConversiBarang)
        Me.PanelItem.Controls.Add(Me.Label25)
        Me.PanelItem.Controls.Add(Me.CBOutOfOrder)
        Me.PanelItem.Controls.Add(Me.Label24)
        Me.PanelItem.Controls.Add(Me.Label11)
        Me.PanelItem.Controls.Add(Me.TextColor)
        Me.PanelItem.Controls.Add(Me.CBJual)
        Me.PanelItem.Controls.Add(Me.TextWarnaAsal)
        Me.PanelItem.Controls.Add(Me.TextToleranceSupplierAsal)
        Me.PanelItem.Controls.Add(Me.TextTransaksiPointAsal)
        Me.PanelItem.Controls.Add(Me.TextPriceAsal)
        Me.PanelItem.Controls.Add(Me.TextToleranceSupplier)
        Me.PanelItem.Controls.Add(Me.Label16)
        Me.PanelItem.Controls.Add(Me.ButtonWarna)
        Me.PanelItem.Controls.Add(Me.TextWarna)
        Me.PanelItem.Controls.Add(Me.Label15)
        Me.PanelItem.Controls.Add(Me.TextTransaksiPoint)
        Me.PanelItem.Controls.Add(Me.Label14)
        Me.PanelItem.Controls.Add(Me.TextMaxStokAsal)
        Me.PanelItem.Controls.Add(Me.TextMaxStok)
        Me.PanelItem.Controls.Add(Me.Label13)
        Me.PanelItem.Controls.Add(Me.TextMinStokAsal)
        Me.PanelItem.Controls.Add(Me.TextMinStok)
        Me.PanelItem.Controls.Add(Me.TextBarCodeAsal)
        Me.PanelItem.Controls.Add(Me.TextBarCode)
        Me.PanelItem.Controls.Add(Me.TextSetNamaLainAsal)
        Me.PanelItem.Controls.Add(Me.TextSetNamaLain)
        Me.PanelItem.Controls.Add(Me.Label2)
        Me.PanelItem.Controls.Add(Me.TextPrice)
        Me.PanelItem.Controls.Add(Me.Label1)
        Me.PanelItem.Controls.Add(Me.CBResep)
        Me.PanelItem.Controls.Add(Me.CBOpen)
        Me.PanelItem.Controls.Add(Me.CBInventory)
        Me.PanelItem.Controls.Add(Me.CBAktif)
        Me.PanelItem.Controls.Add(Me.CBPaket)
        Me.PanelItem.Controls.Add(Me.Label10)
        Me.PanelItem.Controls.Add(Me.TextSubGrupAsal)
        Me.PanelItem.Controls.Add(Me.ComboSetSubGrup)
        Me.PanelItem.Controls.Add(Me.ButtonCancel)
        Me.PanelItem.Controls.Add(Me.TextUnitAsal)
        Me.PanelItem.Controls.Add(Me.TextGrupAsal)
        Me.PanelItem.Controls.Add(Me.ComboUnit)
        Me.PanelItem.Controls.Add(Me.Label27)
        Me.PanelItem.Controls.Add(Me.TextNamaAsal)
        Me.PanelItem.Controls.Add(Me.Label7)
        Me.PanelItem.Controls.Add(Me.ComboSetGrup)
        Me.PanelItem.Controls.Add(Me.TextSetNama)
        Me.PanelItem.Controls.Add(Me.Label6)
        Me.PanelItem.Controls.Add(Me.Label9)
        Me.PanelItem.Controls.Add(Me.Label12)
        Me.PanelItem.Controls.Add(Me.Label3)
        Me.PanelItem.Controls.Add(Me.ButtonRandom)
        Me.PanelItem.Controls.Add(Me.ButtonTambah)
        Me.PanelItem.Controls.Add(Me.ButtonSet)
        Me.PanelItem.Location = New System.Drawing.Point(6, 384)
        Me.PanelItem.Name = "PanelItem"
        Me.PanelItem.Size = New System.Drawing.Size(787, 296)
        Me.PanelItem.TabIndex = 9
        '
        'TextCapitalAwal
        '
        Me.TextCapitalAwal.BackColor = System.Drawing.Color.White
        Me.TextCapitalAwal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextCapitalAwal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextCapitalAwal.Location = New System.Drawing.Point(424, 240)
        Me.TextCapitalAwal.Name = "TextCapitalAwal"
        Me.TextCapitalAwal.Size = New System.Drawing.Size(8, 22)
        Me.TextCapitalAwal.TabIndex = 470
        Me.TextCapitalAwal.Visible = False
        '
        'TextCapital
        '
        Me.TextCapital.BackColor = System.Drawing.Color.White
        Me.TextCapital.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextCapital.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextCapital.Location = New System.Drawing.Point(128, 240)
        Me.TextCapital.Name = "TextCapital"
        Me.TextCapital.Size = New System.Drawing.Size(176, 22)
        Me.TextCapital.TabIndex = 20
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(8, 240)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(80, 16)
        Me.Label36.TabIndex = 469
        Me.Label36.Text = "Capital"
        '
        'PanelInventory
        '
        Me.PanelInventory.BackColor = System.Drawing.Color.LightGray
        Me.PanelInventory.Controls.Add(Me.CBCheck)
        Me.PanelInventory.Location = New System.Drawing.Point(520, 120)
        Me.PanelInventory.Name = "PanelInventory"
        Me.PanelInventory.Size = New System.Drawing.Size(120, 18)
        Me.PanelInventory.TabIndex = 467
        Me.PanelInventory.Visible = False
        '
        'CBCheck
        '
        Me.CBCheck.AutoSize = True
        Me.CBCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCheck.Location = New System.Drawing.Point(24, 0)
        Me.CBCheck.Name = "CBCheck"
        Me.CBCheck.Size = New System.Drawing.Size(78, 18)
        Me.CBCheck.TabIndex = 30
        Me.CBCheck.TabStop = False
        Me.CBCheck.Text = "Cek Z-Day"
        Me.CBCheck.UseVisualStyleBackColor = True
        '
        'PanelOpenItem
        '
        Me.PanelOpenItem.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelOpenItem.Controls.Add(Me.TextJumlah)
        Me.PanelOpenItem.Controls.Add(Me.TextMBID)
        Me.PanelOpenItem.Controls.Add(Me.TextItem)
        Me.PanelOpenItem.Controls.Add(Me.TextItemAsal)
        Me.PanelOpenItem.Controls.Add(Me.ComboItem)
        Me.PanelOpenItem.Controls.Add(Me.Label5)
        Me.PanelOpenItem.Controls.Add(Me.Label19)
        Me.PanelOpenItem.Location = New System.Drawing.Point(456, 160)
        Me.PanelOpenItem.Name = "PanelOpenItem"
        Me.PanelOpenItem.Size = New System.Drawing.Size(328, 32)
        Me.PanelOpenItem.TabIndex = 466
        '
        'TextJumlah
        '
        Me.TextJumlah.BackColor = System.Drawing.Color.White
        Me.TextJumlah.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextJumlah.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextJumlah.Location = New System.Drawing.Point(88, 32)
        Me.TextJumlah.Name = "TextJumlah"
        Me.TextJumlah.Size = New System.Drawing.Size(224, 22)
        Me.TextJumlah.TabIndex = 32
        Me.TextJumlah.Text = "1"
        Me.TextJumlah.Visible = False
        '
        'TextMBID
        '
        Me.TextMBID.BackColor = System.Drawing.Color.White
        Me.TextMBID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextMBID.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextMBID.Location = New System.Drawing.Point(312, 2)
        Me.TextMBID.Name = "TextMBID"
        Me.TextMBID.Size = New System.Drawing.Size(6, 22)
        Me.TextMBID.TabIndex = 469
        Me.TextMBID.Visible = False
        '
        'TextItem
        '
        Me.TextItem.BackColor = System.Drawing.Color.White
        Me.TextItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextItem.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextItem.Location = New System.Drawing.Point(319, 2)
        Me.TextItem.Name = "TextItem"
        Me.TextItem.Size = New System.Drawing.Size(6, 22)
        Me.TextItem.TabIndex = 468
        Me.TextItem.Visible = False
        '
        'TextItemAsal
        '
        Me.TextItemAsal.BackColor = System.Drawing.Color.White
        Me.TextItemAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextItemAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextItemAsal.Location = New System.Drawing.Point(326, 2)
        Me.TextItemAsal.Name = "TextItemAsal"
        Me.TextItemAsal.Size = New System.Drawing.Size(6, 22)
        Me.TextItemAsal.TabIndex = 467
        Me.TextItemAsal.Visible = False
        '
        'ComboItem
        '
        Me.ComboItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboItem.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboItem.Location = New System.Drawing.Point(88, 3)
        Me.ComboItem.Name = "ComboItem"
        Me.ComboItem.Size = New System.Drawing.Size(224, 22)
        Me.ComboItem.TabIndex = 31
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 471
        Me.Label5.Text = "Main"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(8, 37)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 16)
        Me.Label19.TabIndex = 472
        Me.Label19.Text = "Amount"
        Me.Label19.Visible = False
        '
        'DataGridConversiBarang
        '
        Me.DataGridConversiBarang.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridConversiBarang.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridConversiBarang.CaptionBackColor = System.Drawing.Color.Orange
        Me.DataGridConversiBarang.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridConversiBarang.CaptionText = "Saldo Barang & Harga"
        Me.DataGridConversiBarang.CaptionVisible = False
        Me.DataGridConversiBarang.DataMember = ""
        Me.DataGridConversiBarang.FlatMode = True
        Me.DataGridConversiBarang.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGridConversiBarang.ForeColor = System.Drawing.Color.Black
        Me.DataGridConversiBarang.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridConversiBarang.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridConversiBarang.Location = New System.Drawing.Point(448, 192)
        Me.DataGridConversiBarang.Name = "DataGridConversiBarang"
        Me.DataGridConversiBarang.Size = New System.Drawing.Size(335, 80)
        Me.DataGridConversiBarang.TabIndex = 463
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Black
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(448, 92)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(115, 2)
        Me.Label25.TabIndex = 462
        '
        'CBOutOfOrder
        '
        Me.CBOutOfOrder.AutoSize = True
        Me.CBOutOfOrder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBOutOfOrder.Location = New System.Drawing.Point(448, 72)
        Me.CBOutOfOrder.Name = "CBOutOfOrder"
        Me.CBOutOfOrder.Size = New System.Drawing.Size(96, 18)
        Me.CBOutOfOrder.TabIndex = 27
        Me.CBOutOfOrder.TabStop = False
        Me.CBOutOfOrder.Text = "Out Of Order"
        Me.CBOutOfOrder.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Black
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(448, 68)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(115, 2)
        Me.Label24.TabIndex = 460
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Black
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(448, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(115, 2)
        Me.Label11.TabIndex = 459
        '
        'TextColor
        '
        Me.TextColor.BackColor = System.Drawing.Color.DimGray
        Me.TextColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextColor.Enabled = False
        Me.TextColor.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextColor.Location = New System.Drawing.Point(80, 264)
        Me.TextColor.Name = "TextColor"
        Me.TextColor.Size = New System.Drawing.Size(40, 22)
        Me.TextColor.TabIndex = 458
        '
        'CBJual
        '
        Me.CBJual.AutoSize = True
        Me.CBJual.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBJual.Location = New System.Drawing.Point(448, 48)
        Me.CBJual.Name = "CBJual"
        Me.CBJual.Size = New System.Drawing.Size(45, 18)
        Me.CBJual.TabIndex = 26
        Me.CBJual.TabStop = False
        Me.CBJual.Text = "Sale"
        Me.CBJual.UseVisualStyleBackColor = True
        '
        'TextWarnaAsal
        '
        Me.TextWarnaAsal.BackColor = System.Drawing.Color.White
        Me.TextWarnaAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextWarnaAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextWarnaAsal.Location = New System.Drawing.Point(424, 264)
        Me.TextWarnaAsal.Name = "TextWarnaAsal"
        Me.TextWarnaAsal.Size = New System.Drawing.Size(8, 22)
        Me.TextWarnaAsal.TabIndex = 452
        Me.TextWarnaAsal.Visible = False
        '
        'TextToleranceSupplierAsal
        '
        Me.TextToleranceSupplierAsal.BackColor = System.Drawing.Color.White
        Me.TextToleranceSupplierAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextToleranceSupplierAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextToleranceSupplierAsal.Location = New System.Drawing.Point(775, 320)
        Me.TextToleranceSupplierAsal.Name = "TextToleranceSupplierAsal"
        Me.TextToleranceSupplierAsal.Size = New System.Drawing.Size(8, 22)
        Me.TextToleranceSupplierAsal.TabIndex = 451
        Me.TextToleranceSupplierAsal.Visible = False
        '
        'TextTransaksiPointAsal
        '
        Me.TextTransaksiPointAsal.BackColor = System.Drawing.Color.White
        Me.TextTransaksiPointAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTransaksiPointAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextTransaksiPointAsal.Location = New System.Drawing.Point(775, 324)
        Me.TextTransaksiPointAsal.Name = "TextTransaksiPointAsal"
        Me.TextTransaksiPointAsal.Size = New System.Drawing.Size(8, 22)
        Me.TextTransaksiPointAsal.TabIndex = 450
        Me.TextTransaksiPointAsal.Visible = False
        '
        'TextPriceAsal
        '
        Me.TextPriceAsal.BackColor = System.Drawing.Color.White
        Me.TextPriceAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPriceAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextPriceAsal.Location = New System.Drawing.Point(424, 216)
        Me.TextPriceAsal.Name = "TextPriceAsal"
        Me.TextPriceAsal.Size = New System.Drawing.Size(8, 22)
        Me.TextPriceAsal.TabIndex = 449
        Me.TextPriceAsal.Visible = False
        '
        'TextToleranceSupplier
        '
        Me.TextToleranceSupplier.BackColor = System.Drawing.Color.White
        Me.TextToleranceSupplier.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextToleranceSupplier.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextToleranceSupplier.Location = New System.Drawing.Point(656, 321)
        Me.TextToleranceSupplier.Name = "TextToleranceSupplier"
        Me.TextToleranceSupplier.Size = New System.Drawing.Size(119, 22)
        Me.TextToleranceSupplier.TabIndex = 21
        Me.TextToleranceSupplier.Visible = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(528, 323)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 18)
        Me.Label16.TabIndex = 447
        Me.Label16.Text = "Tolerance Supplier"
        Me.Label16.Visible = False
        '
        'ButtonWarna
        '
        Me.ButtonWarna.BackColor = System.Drawing.Color.Black
        Me.ButtonWarna.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonWarna.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonWarna.ForeColor = System.Drawing.Color.White
        Me.ButtonWarna.Location = New System.Drawing.Point(304, 239)
        Me.ButtonWarna.Name = "ButtonWarna"
        Me.ButtonWarna.Size = New System.Drawing.Size(123, 24)
        Me.ButtonWarna.TabIndex = 23
        Me.ButtonWarna.Text = "Color"
        Me.ButtonWarna.UseVisualStyleBackColor = False
        '
        'TextWarna
        '
        Me.TextWarna.BackColor = System.Drawing.Color.White
        Me.TextWarna.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextWarna.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextWarna.Location = New System.Drawing.Point(128, 264)
        Me.TextWarna.Name = "TextWarna"
        Me.TextWarna.Size = New System.Drawing.Size(176, 22)
        Me.TextWarna.TabIndex = 21
        Me.TextWarna.Text = "105;105;105"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(8, 264)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 16)
        Me.Label15.TabIndex = 444
        Me.Label15.Text = "Color"
        '
        'TextTransaksiPoint
        '
        Me.TextTransaksiPoint.BackColor = System.Drawing.Color.White
        Me.TextTransaksiPoint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTransaksiPoint.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextTransaksiPoint.Location = New System.Drawing.Point(656, 323)
        Me.TextTransaksiPoint.Name = "TextTransaksiPoint"
        Me.TextTransaksiPoint.Size = New System.Drawing.Size(119, 22)
        Me.TextTransaksiPoint.TabIndex = 20
        Me.TextTransaksiPoint.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(528, 325)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(122, 18)
        Me.Label14.TabIndex = 442
        Me.Label14.Text = "Re Transaction Point"
        Me.Label14.Visible = False
        '
        'TextMaxStokAsal
        '
        Me.TextMaxStokAsal.BackColor = System.Drawing.Color.White
        Me.TextMaxStokAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextMaxStokAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextMaxStokAsal.Location = New System.Drawing.Point(424, 192)
        Me.TextMaxStokAsal.Name = "TextMaxStokAsal"
        Me.TextMaxStokAsal.Size = New System.Drawing.Size(8, 22)
        Me.TextMaxStokAsal.TabIndex = 440
        Me.TextMaxStokAsal.Visible = False
        '
        'TextMaxStok
        '
        Me.TextMaxStok.BackColor = System.Drawing.Color.White
        Me.TextMaxStok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextMaxStok.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextMaxStok.Location = New System.Drawing.Point(128, 192)
        Me.TextMaxStok.Name = "TextMaxStok"
        Me.TextMaxStok.Size = New System.Drawing.Size(295, 22)
        Me.TextMaxStok.TabIndex = 18
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(8, 192)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(66, 22)
        Me.Label13.TabIndex = 439
        Me.Label13.Text = "Max Stock"
        '
        'TextMinStokAsal
        '
        Me.TextMinStokAsal.BackColor = System.Drawing.Color.White
        Me.TextMinStokAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextMinStokAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextMinStokAsal.Location = New System.Drawing.Point(424, 168)
        Me.TextMinStokAsal.Name = "TextMinStokAsal"
        Me.TextMinStokAsal.Size = New System.Drawing.Size(8, 22)
        Me.TextMinStokAsal.TabIndex = 437
        Me.TextMinStokAsal.Visible = False
        '
        'TextMinStok
        '
        Me.TextMinStok.BackColor = System.Drawing.Color.White
        Me.TextMinStok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextMinStok.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextMinStok.Location = New System.Drawing.Point(128, 168)
        Me.TextMinStok.Name = "TextMinStok"
        Me.TextMinStok.Size = New System.Drawing.Size(295, 22)
        Me.TextMinStok.TabIndex = 17
        '
        'TextBarCodeAsal
        '
        Me.TextBarCodeAsal.BackColor = System.Drawing.Color.White
        Me.TextBarCodeAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBarCodeAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextBarCodeAsal.Location = New System.Drawing.Point(424, 120)
        Me.TextBarCodeAsal.Name = "TextBarCodeAsal"
        Me.TextBarCodeAsal.Size = New System.Drawing.Size(8, 22)
        Me.TextBarCodeAsal.TabIndex = 434
        Me.TextBarCodeAsal.Visible = False
        '
        'TextBarCode
        '
        Me.TextBarCode.BackColor = System.Drawing.Color.White
        Me.TextBarCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBarCode.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextBarCode.Location = New System.Drawing.Point(128, 120)
        Me.TextBarCode.Name = "TextBarCode"
        Me.TextBarCode.Size = New System.Drawing.Size(295, 22)
        Me.TextBarCode.TabIndex = 15
        '
        'TextSetNamaLainAsal
        '
        Me.TextSetNamaLainAsal.BackColor = System.Drawing.Color.White
        Me.TextSetNamaLainAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextSetNamaLainAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextSetNamaLainAsal.Location = New System.Drawing.Point(424, 48)
        Me.TextSetNamaLainAsal.Name = "TextSetNamaLainAsal"
        Me.TextSetNamaLainAsal.Size = New System.Drawing.Size(8, 22)
        Me.TextSetNamaLainAsal.TabIndex = 431
        Me.TextSetNamaLainAsal.Visible = False
        '
        'TextSetNamaLain
        '
        Me.TextSetNamaLain.BackColor = System.Drawing.Color.White
        Me.TextSetNamaLain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextSetNamaLain.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextSetNamaLain.Location = New System.Drawing.Point(128, 48)
        Me.TextSetNamaLain.Name = "TextSetNamaLain"
        Me.TextSetNamaLain.Size = New System.Drawing.Size(295, 22)
        Me.TextSetNamaLain.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 430
        Me.Label2.Text = "Alias"
        '
        'TextPrice
        '
        Me.TextPrice.BackColor = System.Drawing.Color.White
        Me.TextPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPrice.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextPrice.Location = New System.Drawing.Point(128, 216)
        Me.TextPrice.Name = "TextPrice"
        Me.TextPrice.Size = New System.Drawing.Size(296, 22)
        Me.TextPrice.TabIndex = 19
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 216)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 428
        Me.Label1.Text = "Selling Price"
        '
        'CBResep
        '
        Me.CBResep.AutoSize = True
        Me.CBResep.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBResep.Location = New System.Drawing.Point(448, 168)
        Me.CBResep.Name = "CBResep"
        Me.CBResep.Size = New System.Drawing.Size(59, 18)
        Me.CBResep.TabIndex = 34
        Me.CBResep.TabStop = False
        Me.CBResep.Text = "Recipe"
        Me.CBResep.UseVisualStyleBackColor = True
        '
        'CBOpen
        '
        Me.CBOpen.AutoSize = True
        Me.CBOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBOpen.Location = New System.Drawing.Point(448, 144)
        Me.CBOpen.Name = "CBOpen"
        Me.CBOpen.Size = New System.Drawing.Size(83, 18)
        Me.CBOpen.TabIndex = 30
        Me.CBOpen.TabStop = False
        Me.CBOpen.Text = "Open Item"
        Me.CBOpen.UseVisualStyleBackColor = True
        '
        'CBInventory
        '
        Me.CBInventory.AutoSize = True
        Me.CBInventory.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBInventory.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBInventory.Location = New System.Drawing.Point(448, 120)
        Me.CBInventory.Name = "CBInventory"
        Me.CBInventory.Size = New System.Drawing.Size(76, 18)
        Me.CBInventory.TabIndex = 29
        Me.CBInventory.TabStop = False
        Me.CBInventory.Text = "Inventory"
        Me.CBInventory.UseVisualStyleBackColor = False
        '
        'CBAktif
        '
        Me.CBAktif.AutoSize = True
        Me.CBAktif.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBAktif.Location = New System.Drawing.Point(448, 24)
        Me.CBAktif.Name = "CBAktif"
        Me.CBAktif.Size = New System.Drawing.Size(57, 18)
        Me.CBAktif.TabIndex = 25
        Me.CBAktif.TabStop = False
        Me.CBAktif.Text = "Active"
        Me.CBAktif.UseVisualStyleBackColor = True
        '
        'CBPaket
        '
        Me.CBPaket.AutoSize = True
        Me.CBPaket.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBPaket.Location = New System.Drawing.Point(448, 96)
        Me.CBPaket.Name = "CBPaket"
        Me.CBPaket.Size = New System.Drawing.Size(60, 18)
        Me.CBPaket.TabIndex = 28
        Me.CBPaket.TabStop = False
        Me.CBPaket.Text = "Packet"
        Me.CBPaket.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(8, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 16)
        Me.Label10.TabIndex = 419
        Me.Label10.Text = "Department"
        '
        'TextSubGrupAsal
        '
        Me.TextSubGrupAsal.BackColor = System.Drawing.Color.White
        Me.TextSubGrupAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextSubGrupAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextSubGrupAsal.Location = New System.Drawing.Point(424, 96)
        Me.TextSubGrupAsal.Name = "TextSubGrupAsal"
        Me.TextSubGrupAsal.Size = New System.Drawing.Size(8, 22)
        Me.TextSubGrupAsal.TabIndex = 418
        Me.TextSubGrupAsal.Visible = False
        '
        'ComboSetSubGrup
        '
        Me.ComboSetSubGrup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboSetSubGrup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboSetSubGrup.Location = New System.Drawing.Point(128, 96)
        Me.ComboSetSubGrup.Name = "ComboSetSubGrup"
        Me.ComboSetSubGrup.Size = New System.Drawing.Size(295, 22)
        Me.ComboSetSubGrup.TabIndex = 14
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.Black
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonCancel.ForeColor = System.Drawing.Color.White
        Me.ButtonCancel.Location = New System.Drawing.Point(648, 92)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(128, 24)
        Me.ButtonCancel.TabIndex = 37
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'TextUnitAsal
        '
        Me.TextUnitAsal.BackColor = System.Drawing.Color.White
        Me.TextUnitAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextUnitAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextUnitAsal.Location = New System.Drawing.Point(424, 144)
        Me.TextUnitAsal.Name = "TextUnitAsal"
        Me.TextUnitAsal.Size = New System.Drawing.Size(8, 22)
        Me.TextUnitAsal.TabIndex = 200
        Me.TextUnitAsal.Visible = False
        '
        'TextGrupAsal
        '
        Me.TextGrupAsal.BackColor = System.Drawing.Color.White
        Me.TextGrupAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextGrupAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextGrupAsal.Location = New System.Drawing.Point(424, 72)
        Me.TextGrupAsal.Name = "TextGrupAsal"
        Me.TextGrupAsal.Size = New System.Drawing.Size(8, 22)
        Me.TextGrupAsal.TabIndex = 416
        Me.TextGrupAsal.Visible = False
        '
        'ComboUnit
        '
        Me.ComboUnit.BackColor = System.Drawing.Color.White
        Me.ComboUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboUnit.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboUnit.Location = New System.Drawing.Point(128, 144)
        Me.ComboUnit.Name = "ComboUnit"
        Me.ComboUnit.Size = New System.Drawing.Size(295, 22)
        Me.ComboUnit.TabIndex = 16
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(8, 144)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 16)
        Me.Label27.TabIndex = 179
        Me.Label27.Text = "Unit"
        '
        'TextNamaAsal
        '
        Me.TextNamaAsal.BackColor = System.Drawing.Color.White
        Me.TextNamaAsal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNamaAsal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextNamaAsal.Location = New System.Drawing.Point(424, 24)
        Me.TextNamaAsal.Name = "TextNamaAsal"
        Me.TextNamaAsal.Size = New System.Drawing.Size(8, 22)
        Me.TextNamaAsal.TabIndex = 193
        Me.TextNamaAsal.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(8, 72)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(72, 16)
        Me.Label7.TabIndex = 182
        Me.Label7.Text = "Group"
        '
        'ComboSetGrup
        '
        Me.ComboSetGrup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboSetGrup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboSetGrup.Location = New System.Drawing.Point(128, 72)
        Me.ComboSetGrup.Name = "ComboSetGrup"
        Me.ComboSetGrup.Size = New System.Drawing.Size(295, 22)
        Me.ComboSetGrup.TabIndex = 13
        '
        'TextSetNama
        '
        Me.TextSetNama.BackColor = System.Drawing.Color.White
        Me.TextSetNama.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextSetNama.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextSetNama.Location = New System.Drawing.Point(128, 24)
        Me.TextSetNama.Name = "TextSetNama"
        Me.TextSetNama.Size = New System.Drawing.Size(295, 22)
        Me.TextSetNama.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 161
        Me.Label6.Text = "Name"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Gray
        Me.Label9.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(-2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(787, 16)
        Me.Label9.TabIndex = 146
        Me.Label9.Text = "Item Detail"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(8, 168)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 22)
        Me.Label12.TabIndex = 436
        Me.Label12.Text = "Min Stock"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(8, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 433
        Me.Label3.Text = "Item Code"
        '
        'ButtonRandom
        '
        Me.ButtonRandom.BackColor = System.Drawing.Color.Black
        Me.ButtonRandom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRandom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonRandom.ForeColor = System.Drawing.Color.White
        Me.ButtonRandom.Location = New System.Drawing.Point(304, 263)
        Me.ButtonRandom.Name = "ButtonRandom"
        Me.ButtonRandom.Size = New System.Drawing.Size(123, 24)
        Me.ButtonRandom.TabIndex = 24
        Me.ButtonRandom.Text = "Random"
        Me.ButtonRandom.UseVisualStyleBackColor = False
        '
        'ButtonTambah
        '
        Me.ButtonTambah.BackColor = System.Drawing.Color.Black
        Me.ButtonTambah.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTambah.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonTambah.ForeColor = System.Drawing.Color.White
        Me.ButtonTambah.Location = New System.Drawing.Point(648, 22)
        Me.ButtonTambah.Name = "ButtonTambah"
        Me.ButtonTambah.Size = New System.Drawing.Size(128, 64)
        Me.ButtonTambah.TabIndex = 35
        Me.ButtonTambah.Text = "Add"
        Me.ButtonTambah.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonTambah.UseVisualStyleBackColor = False
        '
        'ButtonSet
        '
        Me.ButtonSet.BackColor = System.Drawing.Color.Black
        Me.ButtonSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonSet.ForeColor = System.Drawing.Color.White
        Me.ButtonSet.Location = New System.Drawing.Point(648, 22)
        Me.ButtonSet.Name = "ButtonSet"
        Me.ButtonSet.Size = New System.Drawing.Size(128, 64)
        Me.ButtonSet.TabIndex = 36
        Me.ButtonSet.Text = "Set"
        Me.ButtonSet.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonSet.UseVisualStyleBackColor = False
        Me.ButtonSet.Visible = False
        '
        'ButtonGrup
        '
        Me.ButtonGrup.BackColor = System.Drawing.Color.White
        Me.ButtonGrup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGrup.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonGrup.ForeColor = System.Drawing.Color.Silver
        Me.ButtonGrup.Location = New System.Drawing.Point(159, 0)
        Me.ButtonGrup.Name = "ButtonGrup"
        Me.ButtonGrup.Size = New System.Drawing.Size(160, 32)
        Me.ButtonGrup.TabIndex = 3
        Me.ButtonGrup.Text = "Group (F2)"
        Me.ButtonGrup.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonGrup.UseVisualStyleBackColor = False
        '
        'PanelGrup
        '
        Me.PanelGrup.BackColor = System.Drawing.Color.White
        Me.PanelGrup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelGrup.Controls.Add(Me.GroupBox1)
        Me.PanelGrup.Controls.Add(Me.DataGridGrup)
        Me.PanelGrup.Controls.Add(Me.Panel2)
        Me.PanelGrup.ForeColor = System.Drawing.Color.Black
        Me.PanelGrup.Location = New System.Drawing.Point(8, 32)
        Me.PanelGrup.Name = "PanelGrup"
        Me.PanelGrup.Size = New System.Drawing.Size(800, 688)
        Me.PanelGrup.TabIndex = 492
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TextGrupOut)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox1.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(624, 72)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'TextGrupOut
        '
        Me.TextGrupOut.BackColor = System.Drawing.Color.White
        Me.TextGrupOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextGrupOut.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextGrupOut.Location = New System.Drawing.Point(104, 16)
        Me.TextGrupOut.Name = "TextGrupOut"
        Me.TextGrupOut.Size = New System.Drawing.Size(216, 22)
        Me.TextGrupOut.TabIndex = 1
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label18.ForeColor = System.Drawing.Color.DimGray
        Me.Label18.Location = New System.Drawing.Point(8, 16)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(96, 16)
        Me.Label18.TabIndex = 154
        Me.Label18.Text = "Group"
        '
        'DataGridGrup
        '
        Me.DataGridGrup.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridGrup.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridGrup.CaptionBackColor = System.Drawing.Color.Orange
        Me.DataGridGrup.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridGrup.CaptionText = "Saldo Barang & Harga"
        Me.DataGridGrup.CaptionVisible = False
        Me.DataGridGrup.DataMember = ""
        Me.DataGridGrup.FlatMode = True
        Me.DataGridGrup.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGridGrup.ForeColor = System.Drawing.Color.Black
        Me.DataGridGrup.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridGrup.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridGrup.Location = New System.Drawing.Point(8, 72)
        Me.DataGridGrup.Name = "DataGridGrup"
        Me.DataGridGrup.ReadOnly = True
        Me.DataGridGrup.Size = New System.Drawing.Size(782, 464)
        Me.DataGridGrup.TabIndex = 40
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.TextPrinterName)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.ComboPrinterName)
        Me.Panel2.Controls.Add(Me.ButtonRandomGrup)
        Me.Panel2.Controls.Add(Me.TextColorIn)
        Me.Panel2.Controls.Add(Me.Text2)
        Me.Panel2.Controls.Add(Me.Text1)
        Me.Panel2.Controls.Add(Me.ButtonWarnaIn)
        Me.Panel2.Controls.Add(Me.TextWarnaIn)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.ButtonBatalGrup)
        Me.Panel2.Controls.Add(Me.TextGrupIn)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.ButtonSetGrup)
        Me.Panel2.Controls.Add(Me.ButtonTambahGrup)
        Me.Panel2.Location = New System.Drawing.Point(8, 544)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(782, 136)
        Me.Panel2.TabIndex = 9
        '
        'TextPrinterName
        '
        Me.TextPrinterName.BackColor = System.Drawing.Color.White
        Me.TextPrinterName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPrinterName.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextPrinterName.Location = New System.Drawing.Point(424, 104)
        Me.TextPrinterName.Name = "TextPrinterName"
        Me.TextPrinterName.Size = New System.Drawing.Size(8, 22)
        Me.TextPrinterName.TabIndex = 468
        Me.TextPrinterName.Visible = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(8, 104)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 16)
        Me.Label21.TabIndex = 467
        Me.Label21.Text = "Printer Name"
        '
        'ComboPrinterName
        '
        Me.ComboPrinterName.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPrinterName.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboPrinterName.Location = New System.Drawing.Point(96, 104)
        Me.ComboPrinterName.Name = "ComboPrinterName"
        Me.ComboPrinterName.Size = New System.Drawing.Size(330, 22)
        Me.ComboPrinterName.TabIndex = 6
        '
        'ButtonRandomGrup
        '
        Me.ButtonRandomGrup.BackColor = System.Drawing.Color.Black
        Me.ButtonRandomGrup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRandomGrup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonRandomGrup.ForeColor = System.Drawing.Color.White
        Me.ButtonRandomGrup.Location = New System.Drawing.Point(304, 72)
        Me.ButtonRandomGrup.Name = "ButtonRandomGrup"
        Me.ButtonRandomGrup.Size = New System.Drawing.Size(123, 24)
        Me.ButtonRandomGrup.TabIndex = 5
        Me.ButtonRandomGrup.Text = "Random"
        Me.ButtonRandomGrup.UseVisualStyleBackColor = False
        '
        'TextColorIn
        '
        Me.TextColorIn.BackColor = System.Drawing.Color.DarkOrange
        Me.TextColorIn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextColorIn.Enabled = False
        Me.TextColorIn.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextColorIn.Location = New System.Drawing.Point(52, 48)
        Me.TextColorIn.Name = "TextColorIn"
        Me.TextColorIn.Size = New System.Drawing.Size(36, 22)
        Me.TextColorIn.TabIndex = 459
        '
        'Text2
        '
        Me.Text2.BackColor = System.Drawing.Color.White
        Me.Text2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Text2.Location = New System.Drawing.Point(424, 45)
        Me.Text2.Name = "Text2"
        Me.Text2.Size = New System.Drawing.Size(8, 22)
        Me.Text2.TabIndex = 447
        Me.Text2.Visible = False
        '
        'Text1
        '
        Me.Text1.BackColor = System.Drawing.Color.White
        Me.Text1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Text1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Text1.Location = New System.Drawing.Point(424, 24)
        Me.Text1.Name = "Text1"
        Me.Text1.Size = New System.Drawing.Size(8, 22)
        Me.Text1.TabIndex = 446
        Me.Text1.Visible = False
        '
        'ButtonWarnaIn
        '
        Me.ButtonWarnaIn.BackColor = System.Drawing.Color.Black
        Me.ButtonWarnaIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonWarnaIn.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonWarnaIn.ForeColor = System.Drawing.Color.White
        Me.ButtonWarnaIn.Location = New System.Drawing.Point(304, 48)
        Me.ButtonWarnaIn.Name = "ButtonWarnaIn"
        Me.ButtonWarnaIn.Size = New System.Drawing.Size(123, 24)
        Me.ButtonWarnaIn.TabIndex = 4
        Me.ButtonWarnaIn.Text = "Color"
        Me.ButtonWarnaIn.UseVisualStyleBackColor = False
        '
        'TextWarnaIn
        '
        Me.TextWarnaIn.BackColor = System.Drawing.Color.White
        Me.TextWarnaIn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextWarnaIn.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextWarnaIn.Location = New System.Drawing.Point(96, 48)
        Me.TextWarnaIn.Name = "TextWarnaIn"
        Me.TextWarnaIn.Size = New System.Drawing.Size(209, 22)
        Me.TextWarnaIn.TabIndex = 3
        Me.TextWarnaIn.Text = "255;140;0"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(8, 48)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 16)
        Me.Label20.TabIndex = 444
        Me.Label20.Text = "Color"
        '
        'ButtonBatalGrup
        '
        Me.ButtonBatalGrup.BackColor = System.Drawing.Color.Black
        Me.ButtonBatalGrup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatalGrup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBatalGrup.ForeColor = System.Drawing.Color.White
        Me.ButtonBatalGrup.Location = New System.Drawing.Point(624, 96)
        Me.ButtonBatalGrup.Name = "ButtonBatalGrup"
        Me.ButtonBatalGrup.Size = New System.Drawing.Size(152, 24)
        Me.ButtonBatalGrup.TabIndex = 10
        Me.ButtonBatalGrup.Text = "Cancel"
        Me.ButtonBatalGrup.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBatalGrup.UseVisualStyleBackColor = False
        '
        'TextGrupIn
        '
        Me.TextGrupIn.BackColor = System.Drawing.Color.White
        Me.TextGrupIn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextGrupIn.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextGrupIn.Location = New System.Drawing.Point(96, 24)
        Me.TextGrupIn.Name = "TextGrupIn"
        Me.TextGrupIn.Size = New System.Drawing.Size(330, 22)
        Me.TextGrupIn.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(8, 24)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 16)
        Me.Label30.TabIndex = 161
        Me.Label30.Text = "Group"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Gray
        Me.Label31.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(0, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(782, 16)
        Me.Label31.TabIndex = 146
        Me.Label31.Text = "Group Detail"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonSetGrup
        '
        Me.ButtonSetGrup.BackColor = System.Drawing.Color.Black
        Me.ButtonSetGrup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSetGrup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonSetGrup.ForeColor = System.Drawing.Color.White
        Me.ButtonSetGrup.Location = New System.Drawing.Point(624, 24)
        Me.ButtonSetGrup.Name = "ButtonSetGrup"
        Me.ButtonSetGrup.Size = New System.Drawing.Size(152, 64)
        Me.ButtonSetGrup.TabIndex = 9
        Me.ButtonSetGrup.Text = "Set"
        Me.ButtonSetGrup.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonSetGrup.UseVisualStyleBackColor = False
        Me.ButtonSetGrup.Visible = False
        '
        'ButtonTambahGrup
        '
        Me.ButtonTambahGrup.BackColor = System.Drawing.Color.Black
        Me.ButtonTambahGrup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTambahGrup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonTambahGrup.ForeColor = System.Drawing.Color.White
        Me.ButtonTambahGrup.Location = New System.Drawing.Point(623, 24)
        Me.ButtonTambahGrup.Name = "ButtonTambahGrup"
        Me.ButtonTambahGrup.Size = New System.Drawing.Size(152, 64)
        Me.ButtonTambahGrup.TabIndex = 8
        Me.ButtonTambahGrup.Text = "Add"
        Me.ButtonTambahGrup.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonTambahGrup.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(663, 760)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(136, 24)
        Me.Label39.TabIndex = 1048
        Me.Label39.Text = "Master Barang"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(583, 752)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(224, 40)
        Me.Label47.TabIndex = 1047
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FormMasterBarang
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(814, 720)
        Me.Controls.Add(Me.ButtonGrup)
        Me.Controls.Add(Me.ButtonBarang)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.PanelStok)
        Me.Controls.Add(Me.PanelGrup)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormMasterBarang"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Master"
        Me.PanelStok.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridStok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelItem.ResumeLayout(False)
        Me.PanelItem.PerformLayout()
        Me.PanelInventory.ResumeLayout(False)
        Me.PanelInventory.PerformLayout()
        Me.PanelOpenItem.ResumeLayout(False)
        Me.PanelOpenItem.PerformLayout()
        CType(Me.DataGridConversiBarang, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelGrup.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridGrup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
