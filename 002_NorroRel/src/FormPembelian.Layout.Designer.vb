Partial Class FormPembelian
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPembelian))
        Me.ButtonBuat = New System.Windows.Forms.Button
        Me.ButtonLihat = New System.Windows.Forms.Button
        Me.PanelLihat = New System.Windows.Forms.Panel
        Me.TextNP = New System.Windows.Forms.TextBox
        Me.ButtonPrint = New System.Windows.Forms.Button
        Me.ComboLokasi = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboDariLihat = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButtonLog = New System.Windows.Forms.Button
        Me.ButtonCariPO = New System.Windows.Forms.Button
        Me.DataGridPODetail = New MyDataGrid
        Me.DataGridPOLihat = New MyDataGrid
        Me.ComboTahun = New System.Windows.Forms.ComboBox
        Me.ComboBulan = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.ButtonEdit = New System.Windows.Forms.Button
        Me.ComboDari = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.LabelEdit = New System.Windows.Forms.Label
        Me.ButtonMasuk = New System.Windows.Forms.Button
        Me.ButtonHapus = New System.Windows.Forms.Button
        Me.ButtonUbah = New System.Windows.Forms.Button
        Me.ButtonBatal = New System.Windows.Forms.Button
        Me.PanelBuat = New System.Windows.Forms.Panel
        Me.DateTimeJatuhTempo = New System.Windows.Forms.DateTimePicker
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TextTotal = New System.Windows.Forms.TextBox
        Me.PanelTotal = New System.Windows.Forms.Panel
        Me.ButtonAmbilPO = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.TextNoID = New System.Windows.Forms.TextBox
        Me.PanelAkunting = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextDiscount = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextPPN = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextTambahan = New System.Windows.Forms.TextBox
        Me.TextTotalItem = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextKeterangan = New System.Windows.Forms.TextBox
        Me.TextNoSuratJalan = New System.Windows.Forms.TextBox
        Me.TextFaktur = New System.Windows.Forms.TextBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.DateTimeTanggal = New System.Windows.Forms.DateTimePicker
        Me.ComboGudang = New System.Windows.Forms.ComboBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextNomorPenerimaan = New System.Windows.Forms.TextBox
        Me.PanelJatuhTempo = New System.Windows.Forms.Panel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PanelPrint = New System.Windows.Forms.Panel
        Me.ButtonP = New System.Windows.Forms.Button
        Me.ButtonCetak = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.CRViewer2 = New NorroRel.CReport
        Me.DataGridPO = New NorroRel.MyDataGrid
        Me.PanelLihat.SuspendLayout()
        CType(Me.DataGridPODetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridPOLihat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBuat.SuspendLayout()
        Me.PanelAkunting.SuspendLayout()
        Me.PanelJatuhTempo.SuspendLayout()
        Me.PanelPrint.SuspendLayout()
        CType(Me.DataGridPO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonBuat
        '
        Me.ButtonBuat.BackColor = System.Drawing.Color.White
        Me.ButtonBuat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBuat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBuat.Location = New System.Drawing.Point(8, 24)
        Me.ButtonBuat.Name = "ButtonBuat"
        Me.ButtonBuat.Size = New System.Drawing.Size(144, 32)
        Me.ButtonBuat.TabIndex = 900
        Me.ButtonBuat.Text = "Input (F1)"
        Me.ButtonBuat.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBuat.UseVisualStyleBackColor = False
        '
        'ButtonLihat
        '
        Me.ButtonLihat.BackColor = System.Drawing.Color.Black
        Me.ButtonLihat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLihat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonLihat.ForeColor = System.Drawing.Color.White
        Me.ButtonLihat.Location = New System.Drawing.Point(152, 24)
        Me.ButtonLihat.Name = "ButtonLihat"
        Me.ButtonLihat.Size = New System.Drawing.Size(144, 32)
        Me.ButtonLihat.TabIndex = 901
        Me.ButtonLihat.Text = "View (F2)"
        Me.ButtonLihat.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonLihat.UseVisualStyleBackColor = False
        '
        'PanelLihat
        '
        Me.PanelLihat.BackColor = System.Drawing.Color.Black
        Me.PanelLihat.Controls.Add(Me.TextNP)
        Me.PanelLihat.Controls.Add(Me.ButtonPrint)
        Me.PanelLihat.Controls.Add(Me.ComboLokasi)
        Me.PanelLihat.Controls.Add(Me.Label6)
        Me.PanelLihat.Controls.Add(Me.ComboDariLihat)
        Me.PanelLihat.Controls.Add(Me.Label3)
        Me.PanelLihat.Controls.Add(Me.ButtonLog)
        Me.PanelLihat.Controls.Add(Me.ButtonCariPO)
        Me.PanelLihat.Controls.Add(Me.DataGridPODetail)
        Me.PanelLihat.Controls.Add(Me.DataGridPOLihat)
        Me.PanelLihat.Controls.Add(Me.ComboTahun)
        Me.PanelLihat.Controls.Add(Me.ComboBulan)
        Me.PanelLihat.Controls.Add(Me.Label13)
        Me.PanelLihat.Controls.Add(Me.Label14)
        Me.PanelLihat.Controls.Add(Me.ButtonEdit)
        Me.PanelLihat.Location = New System.Drawing.Point(8, 56)
        Me.PanelLihat.Name = "PanelLihat"
        Me.PanelLihat.Size = New System.Drawing.Size(816, 488)
        Me.PanelLihat.TabIndex = 50
        Me.PanelLihat.Visible = False
        '
        'TextNP
        '
        Me.TextNP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNP.Location = New System.Drawing.Point(696, 32)
        Me.TextNP.Name = "TextNP"
        Me.TextNP.ReadOnly = True
        Me.TextNP.Size = New System.Drawing.Size(112, 21)
        Me.TextNP.TabIndex = 0
        Me.TextNP.TabStop = False
        Me.TextNP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextNP.Visible = False
        '
        'ButtonPrint
        '
        Me.ButtonPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrint.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonPrint.ForeColor = System.Drawing.Color.White
        Me.ButtonPrint.Location = New System.Drawing.Point(720, 376)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(88, 32)
        Me.ButtonPrint.TabIndex = 132
        Me.ButtonPrint.Text = "Print"
        Me.ButtonPrint.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonPrint.UseVisualStyleBackColor = False
        '
        'ComboLokasi
        '
        Me.ComboLokasi.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboLokasi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLokasi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboLokasi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboLokasi.ItemHeight = 15
        Me.ComboLokasi.Location = New System.Drawing.Point(560, 8)
        Me.ComboLokasi.Name = "ComboLokasi"
        Me.ComboLokasi.Size = New System.Drawing.Size(80, 23)
        Me.ComboLokasi.TabIndex = 0
        Me.ComboLokasi.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(496, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 24)
        Me.Label6.TabIndex = 88
        Me.Label6.Text = "Lokasi "
        Me.Label6.Visible = False
        '
        'ComboDariLihat
        '
        Me.ComboDariLihat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboDariLihat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboDariLihat.ItemHeight = 15
        Me.ComboDariLihat.Location = New System.Drawing.Point(560, 32)
        Me.ComboDariLihat.Name = "ComboDariLihat"
        Me.ComboDariLihat.Size = New System.Drawing.Size(80, 23)
        Me.ComboDariLihat.TabIndex = 0
        Me.ComboDariLihat.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(496, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 24)
        Me.Label3.TabIndex = 86
        Me.Label3.Text = "Dari"
        Me.Label3.Visible = False
        '
        'ButtonLog
        '
        Me.ButtonLog.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLog.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonLog.ForeColor = System.Drawing.Color.White
        Me.ButtonLog.Location = New System.Drawing.Point(720, 336)
        Me.ButtonLog.Name = "ButtonLog"
        Me.ButtonLog.Size = New System.Drawing.Size(88, 32)
        Me.ButtonLog.TabIndex = 131
        Me.ButtonLog.Text = "Log"
        Me.ButtonLog.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonLog.UseVisualStyleBackColor = False
        '
        'ButtonCariPO
        '
        Me.ButtonCariPO.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonCariPO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCariPO.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonCariPO.ForeColor = System.Drawing.Color.White
        Me.ButtonCariPO.Location = New System.Drawing.Point(328, 8)
        Me.ButtonCariPO.Name = "ButtonCariPO"
        Me.ButtonCariPO.Size = New System.Drawing.Size(88, 32)
        Me.ButtonCariPO.TabIndex = 103
        Me.ButtonCariPO.Text = "Search"
        Me.ButtonCariPO.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCariPO.UseVisualStyleBackColor = False
        '
        'DataGridPODetail
        '
        Me.DataGridPODetail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPODetail.CaptionBackColor = System.Drawing.Color.DimGray
        Me.DataGridPODetail.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridPODetail.CaptionText = "Purchase Detail"
        Me.DataGridPODetail.DataMember = ""
        Me.DataGridPODetail.FlatMode = True
        Me.DataGridPODetail.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.DataGridPODetail.HeaderFont = New System.Drawing.Font("Arial", 8.25!)
        Me.DataGridPODetail.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPODetail.Location = New System.Drawing.Point(8, 296)
        Me.DataGridPODetail.Name = "DataGridPODetail"
        Me.DataGridPODetail.ReadOnly = True
        Me.DataGridPODetail.Size = New System.Drawing.Size(704, 168)
        Me.DataGridPODetail.TabIndex = 121
        '
        'DataGridPOLihat
        '
        Me.DataGridPOLihat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPOLihat.CaptionBackColor = System.Drawing.Color.DimGray
        Me.DataGridPOLihat.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridPOLihat.CaptionText = "Purchase"
        Me.DataGridPOLihat.DataMember = ""
        Me.DataGridPOLihat.FlatMode = True
        Me.DataGridPOLihat.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.DataGridPOLihat.HeaderFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPOLihat.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPOLihat.Location = New System.Drawing.Point(8, 64)
        Me.DataGridPOLihat.Name = "DataGridPOLihat"
        Me.DataGridPOLihat.ReadOnly = True
        Me.DataGridPOLihat.Size = New System.Drawing.Size(800, 224)
        Me.DataGridPOLihat.TabIndex = 120
        '
        'ComboTahun
        '
        Me.ComboTahun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTahun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboTahun.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTahun.Location = New System.Drawing.Point(72, 32)
        Me.ComboTahun.Name = "ComboTahun"
        Me.ComboTahun.Size = New System.Drawing.Size(248, 23)
        Me.ComboTahun.TabIndex = 102
        '
        'ComboBulan
        '
        Me.ComboBulan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBulan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBulan.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBulan.Location = New System.Drawing.Point(72, 8)
        Me.ComboBulan.Name = "ComboBulan"
        Me.ComboBulan.Size = New System.Drawing.Size(248, 23)
        Me.ComboBulan.TabIndex = 101
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Black
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(8, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(128, 23)
        Me.Label13.TabIndex = 41
        Me.Label13.Text = "Year"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Black
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(8, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(128, 24)
        Me.Label14.TabIndex = 40
        Me.Label14.Text = "Month"
        '
        'ButtonEdit
        '
        Me.ButtonEdit.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonEdit.ForeColor = System.Drawing.Color.White
        Me.ButtonEdit.Location = New System.Drawing.Point(720, 296)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(88, 32)
        Me.ButtonEdit.TabIndex = 130
        Me.ButtonEdit.Text = "Edit"
        Me.ButtonEdit.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonEdit.UseVisualStyleBackColor = False
        '
        'ComboDari
        '
        Me.ComboDari.Enabled = False
        Me.ComboDari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboDari.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboDari.ItemHeight = 14
        Me.ComboDari.Location = New System.Drawing.Point(96, 0)
        Me.ComboDari.Name = "ComboDari"
        Me.ComboDari.Size = New System.Drawing.Size(272, 22)
        Me.ComboDari.TabIndex = 0
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(8, 32)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(112, 24)
        Me.Label32.TabIndex = 83
        Me.Label32.Text = "Date"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 24)
        Me.Label1.TabIndex = 51
        Me.Label1.Text = "Supplier"
        '
        'LabelEdit
        '
        Me.LabelEdit.BackColor = System.Drawing.Color.White
        Me.LabelEdit.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEdit.ForeColor = System.Drawing.Color.DimGray
        Me.LabelEdit.Location = New System.Drawing.Point(512, 112)
        Me.LabelEdit.Name = "LabelEdit"
        Me.LabelEdit.Size = New System.Drawing.Size(296, 40)
        Me.LabelEdit.TabIndex = 70
        Me.LabelEdit.Text = "Edit Mode"
        Me.LabelEdit.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'ButtonMasuk
        '
        Me.ButtonMasuk.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonMasuk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMasuk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonMasuk.ForeColor = System.Drawing.Color.White
        Me.ButtonMasuk.Location = New System.Drawing.Point(560, 432)
        Me.ButtonMasuk.Name = "ButtonMasuk"
        Me.ButtonMasuk.Size = New System.Drawing.Size(120, 32)
        Me.ButtonMasuk.TabIndex = 40
        Me.ButtonMasuk.Text = "Save"
        Me.ButtonMasuk.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonMasuk.UseVisualStyleBackColor = False
        '
        'ButtonHapus
        '
        Me.ButtonHapus.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonHapus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonHapus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonHapus.ForeColor = System.Drawing.Color.White
        Me.ButtonHapus.Location = New System.Drawing.Point(688, 432)
        Me.ButtonHapus.Name = "ButtonHapus"
        Me.ButtonHapus.Size = New System.Drawing.Size(120, 32)
        Me.ButtonHapus.TabIndex = 41
        Me.ButtonHapus.Text = "Clear"
        Me.ButtonHapus.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonHapus.UseVisualStyleBackColor = False
        '
        'ButtonUbah
        '
        Me.ButtonUbah.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonUbah.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonUbah.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonUbah.ForeColor = System.Drawing.Color.White
        Me.ButtonUbah.Location = New System.Drawing.Point(560, 432)
        Me.ButtonUbah.Name = "ButtonUbah"
        Me.ButtonUbah.Size = New System.Drawing.Size(120, 32)
        Me.ButtonUbah.TabIndex = 40
        Me.ButtonUbah.Text = "Update"
        Me.ButtonUbah.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonUbah.UseVisualStyleBackColor = False
        Me.ButtonUbah.Visible = False
        '
        'ButtonBatal
        '
        Me.ButtonBatal.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonBatal.Location = New System.Drawing.Point(688, 432)
        Me.ButtonBatal.Name = "ButtonBatal"
        Me.ButtonBatal.Size = New System.Drawing.Size(120, 32)
        Me.ButtonBatal.TabIndex = 41
        Me.ButtonBatal.Text = "Cancel"
        Me.ButtonBatal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBatal.UseVisualStyleBackColor = False
        Me.ButtonBatal.Visible = False
        '
        'PanelBuat
        '
        Me.PanelBuat.BackColor = System.Drawing.Color.Black
        Me.PanelBuat.Controls.Add(Me.DateTimeJatuhTempo)
        Me.PanelBuat.Controls.Add(Me.Label15)
        Me.PanelBuat.Controls.Add(Me.Label5)
        Me.PanelBuat.Controls.Add(Me.DataGridPO)
        Me.PanelBuat.Controls.Add(Me.TextTotal)
        Me.PanelBuat.Controls.Add(Me.PanelTotal)
        Me.PanelBuat.Controls.Add(Me.ButtonAmbilPO)
        Me.PanelBuat.Controls.Add(Me.Label20)
        Me.PanelBuat.Controls.Add(Me.TextNoID)
        Me.PanelBuat.Controls.Add(Me.PanelAkunting)
        Me.PanelBuat.Controls.Add(Me.TextTotalItem)
        Me.PanelBuat.Controls.Add(Me.Label9)
        Me.PanelBuat.Controls.Add(Me.Label8)
        Me.PanelBuat.Controls.Add(Me.TextKeterangan)
        Me.PanelBuat.Controls.Add(Me.TextNoSuratJalan)
        Me.PanelBuat.Controls.Add(Me.TextFaktur)
        Me.PanelBuat.Controls.Add(Me.Label21)
        Me.PanelBuat.Controls.Add(Me.Label7)
        Me.PanelBuat.Controls.Add(Me.Label2)
        Me.PanelBuat.Controls.Add(Me.DateTimeTanggal)
        Me.PanelBuat.Controls.Add(Me.Label32)
        Me.PanelBuat.Controls.Add(Me.ComboGudang)
        Me.PanelBuat.Controls.Add(Me.Label17)
        Me.PanelBuat.Controls.Add(Me.TextNomorPenerimaan)
        Me.PanelBuat.Controls.Add(Me.PanelJatuhTempo)
        Me.PanelBuat.Controls.Add(Me.LabelEdit)
        Me.PanelBuat.Controls.Add(Me.ButtonMasuk)
        Me.PanelBuat.Controls.Add(Me.ButtonHapus)
        Me.PanelBuat.Controls.Add(Me.ButtonUbah)
        Me.PanelBuat.Controls.Add(Me.ButtonBatal)
        Me.PanelBuat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelBuat.Location = New System.Drawing.Point(8, 56)
        Me.PanelBuat.Name = "PanelBuat"
        Me.PanelBuat.Size = New System.Drawing.Size(816, 488)
        Me.PanelBuat.TabIndex = 0
        '
        'DateTimeJatuhTempo
        '
        Me.DateTimeJatuhTempo.CalendarTitleBackColor = System.Drawing.Color.CornflowerBlue
        Me.DateTimeJatuhTempo.CustomFormat = "dd MMMM yyyy"
        Me.DateTimeJatuhTempo.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DateTimeJatuhTempo.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeJatuhTempo.Location = New System.Drawing.Point(536, 80)
        Me.DateTimeJatuhTempo.Name = "DateTimeJatuhTempo"
        Me.DateTimeJatuhTempo.Size = New System.Drawing.Size(48, 22)
        Me.DateTimeJatuhTempo.TabIndex = 0
        Me.DateTimeJatuhTempo.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(440, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(112, 24)
        Me.Label15.TabIndex = 113
        Me.Label15.Text = "Jatuh Tempo"
        Me.Label15.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Black
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(8, 456)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 21)
        Me.Label5.TabIndex = 93
        Me.Label5.Text = "Total"
        '
        'TextTotal
        '
        Me.TextTotal.BackColor = System.Drawing.Color.Gainsboro
        Me.TextTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTotal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextTotal.Location = New System.Drawing.Point(120, 456)
        Me.TextTotal.Name = "TextTotal"
        Me.TextTotal.ReadOnly = True
        Me.TextTotal.Size = New System.Drawing.Size(136, 22)
        Me.TextTotal.TabIndex = 0
        Me.TextTotal.TabStop = False
        Me.TextTotal.Text = "0"
        Me.TextTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelTotal
        '
        Me.PanelTotal.Location = New System.Drawing.Point(272, 376)
        Me.PanelTotal.Name = "PanelTotal"
        Me.PanelTotal.Size = New System.Drawing.Size(264, 24)
        Me.PanelTotal.TabIndex = 197
        Me.PanelTotal.Visible = False
        '
        'ButtonAmbilPO
        '
        Me.ButtonAmbilPO.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonAmbilPO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAmbilPO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAmbilPO.ForeColor = System.Drawing.Color.White
        Me.ButtonAmbilPO.Location = New System.Drawing.Point(344, 80)
        Me.ButtonAmbilPO.Name = "ButtonAmbilPO"
        Me.ButtonAmbilPO.Size = New System.Drawing.Size(64, 21)
        Me.ButtonAmbilPO.TabIndex = 3
        Me.ButtonAmbilPO.Text = "PO"
        Me.ButtonAmbilPO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonAmbilPO.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(8, 80)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(112, 24)
        Me.Label20.TabIndex = 196
        Me.Label20.Text = "PO Number"
        '
        'TextNoID
        '
        Me.TextNoID.BackColor = System.Drawing.Color.Gainsboro
        Me.TextNoID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNoID.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextNoID.Location = New System.Drawing.Point(120, 80)
        Me.TextNoID.Name = "TextNoID"
        Me.TextNoID.ReadOnly = True
        Me.TextNoID.Size = New System.Drawing.Size(224, 22)
        Me.TextNoID.TabIndex = 0
        Me.TextNoID.TabStop = False
        '
        'PanelAkunting
        '
        Me.PanelAkunting.Controls.Add(Me.Label10)
        Me.PanelAkunting.Controls.Add(Me.TextDiscount)
        Me.PanelAkunting.Controls.Add(Me.Label11)
        Me.PanelAkunting.Controls.Add(Me.Label18)
        Me.PanelAkunting.Controls.Add(Me.TextPPN)
        Me.PanelAkunting.Controls.Add(Me.Label19)
        Me.PanelAkunting.Controls.Add(Me.Label4)
        Me.PanelAkunting.Controls.Add(Me.TextTambahan)
        Me.PanelAkunting.Location = New System.Drawing.Point(280, 432)
        Me.PanelAkunting.Name = "PanelAkunting"
        Me.PanelAkunting.Size = New System.Drawing.Size(256, 16)
        Me.PanelAkunting.TabIndex = 9
        Me.PanelAkunting.Visible = False
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(248, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 16)
        Me.Label10.TabIndex = 99
        Me.Label10.Text = "%"
        '
        'TextDiscount
        '
        Me.TextDiscount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextDiscount.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextDiscount.Location = New System.Drawing.Point(112, 0)
        Me.TextDiscount.Name = "TextDiscount"
        Me.TextDiscount.Size = New System.Drawing.Size(136, 21)
        Me.TextDiscount.TabIndex = 0
        Me.TextDiscount.Text = "0"
        Me.TextDiscount.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 21)
        Me.Label11.TabIndex = 98
        Me.Label11.Text = "Disc"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(248, 48)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(24, 16)
        Me.Label18.TabIndex = 97
        Me.Label18.Text = "%"
        '
        'TextPPN
        '
        Me.TextPPN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPPN.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextPPN.Location = New System.Drawing.Point(112, 48)
        Me.TextPPN.Name = "TextPPN"
        Me.TextPPN.Size = New System.Drawing.Size(136, 21)
        Me.TextPPN.TabIndex = 0
        Me.TextPPN.Text = "0"
        Me.TextPPN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(0, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 21)
        Me.Label19.TabIndex = 96
        Me.Label19.Text = "Tax"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Black
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(0, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 91
        Me.Label4.Text = "Additional"
        '
        'TextTambahan
        '
        Me.TextTambahan.BackColor = System.Drawing.Color.White
        Me.TextTambahan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTambahan.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTambahan.Location = New System.Drawing.Point(112, 24)
        Me.TextTambahan.Name = "TextTambahan"
        Me.TextTambahan.Size = New System.Drawing.Size(136, 21)
        Me.TextTambahan.TabIndex = 0
        Me.TextTambahan.Text = "0"
        Me.TextTambahan.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextTotalItem
        '
        Me.TextTotalItem.BackColor = System.Drawing.Color.Gainsboro
        Me.TextTotalItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTotalItem.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextTotalItem.Location = New System.Drawing.Point(120, 432)
        Me.TextTotalItem.Name = "TextTotalItem"
        Me.TextTotalItem.ReadOnly = True
        Me.TextTotalItem.Size = New System.Drawing.Size(136, 22)
        Me.TextTotalItem.TabIndex = 0
        Me.TextTotalItem.TabStop = False
        Me.TextTotalItem.Text = "0"
        Me.TextTotalItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Black
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(8, 432)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 105
        Me.Label9.Text = "Total Item(s)"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(8, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 16)
        Me.Label8.TabIndex = 102
        Me.Label8.Text = "Notes"
        '
        'TextKeterangan
        '
        Me.TextKeterangan.BackColor = System.Drawing.Color.White
        Me.TextKeterangan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextKeterangan.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextKeterangan.Location = New System.Drawing.Point(120, 104)
        Me.TextKeterangan.Multiline = True
        Me.TextKeterangan.Name = "TextKeterangan"
        Me.TextKeterangan.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextKeterangan.Size = New System.Drawing.Size(288, 48)
        Me.TextKeterangan.TabIndex = 30
        '
        'TextNoSuratJalan
        '
        Me.TextNoSuratJalan.BackColor = System.Drawing.Color.White
        Me.TextNoSuratJalan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNoSuratJalan.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextNoSuratJalan.Location = New System.Drawing.Point(120, 56)
        Me.TextNoSuratJalan.Name = "TextNoSuratJalan"
        Me.TextNoSuratJalan.Size = New System.Drawing.Size(288, 22)
        Me.TextNoSuratJalan.TabIndex = 2
        '
        'TextFaktur
        '
        Me.TextFaktur.BackColor = System.Drawing.Color.White
        Me.TextFaktur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextFaktur.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextFaktur.Location = New System.Drawing.Point(536, 32)
        Me.TextFaktur.Name = "TextFaktur"
        Me.TextFaktur.Size = New System.Drawing.Size(272, 22)
        Me.TextFaktur.TabIndex = 0
        Me.TextFaktur.Visible = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(8, 56)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(112, 21)
        Me.Label21.TabIndex = 100
        Me.Label21.Text = "Permit Number"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(440, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 21)
        Me.Label7.TabIndex = 100
        Me.Label7.Text = "Proof ID"
        Me.Label7.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(112, 24)
        Me.Label2.TabIndex = 95
        Me.Label2.Text = "ID"
        '
        'DateTimeTanggal
        '
        Me.DateTimeTanggal.CalendarTitleBackColor = System.Drawing.Color.CornflowerBlue
        Me.DateTimeTanggal.CustomFormat = "dd MMMM yyyy, HH:mm"
        Me.DateTimeTanggal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DateTimeTanggal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeTanggal.Location = New System.Drawing.Point(120, 32)
        Me.DateTimeTanggal.Name = "DateTimeTanggal"
        Me.DateTimeTanggal.Size = New System.Drawing.Size(288, 22)
        Me.DateTimeTanggal.TabIndex = 1
        '
        'ComboGudang
        '
        Me.ComboGudang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGudang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboGudang.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboGudang.ItemHeight = 14
        Me.ComboGudang.Location = New System.Drawing.Point(536, 56)
        Me.ComboGudang.Name = "ComboGudang"
        Me.ComboGudang.Size = New System.Drawing.Size(48, 22)
        Me.ComboGudang.TabIndex = 0
        Me.ComboGudang.Visible = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(440, 56)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(96, 24)
        Me.Label17.TabIndex = 194
        Me.Label17.Text = "Masuk Gudang"
        Me.Label17.Visible = False
        '
        'TextNomorPenerimaan
        '
        Me.TextNomorPenerimaan.BackColor = System.Drawing.Color.Gainsboro
        Me.TextNomorPenerimaan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNomorPenerimaan.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextNomorPenerimaan.Location = New System.Drawing.Point(120, 8)
        Me.TextNomorPenerimaan.Name = "TextNomorPenerimaan"
        Me.TextNomorPenerimaan.ReadOnly = True
        Me.TextNomorPenerimaan.Size = New System.Drawing.Size(288, 22)
        Me.TextNomorPenerimaan.TabIndex = 0
        Me.TextNomorPenerimaan.TabStop = False
        '
        'PanelJatuhTempo
        '
        Me.PanelJatuhTempo.Controls.Add(Me.ComboDari)
        Me.PanelJatuhTempo.Controls.Add(Me.Label1)
        Me.PanelJatuhTempo.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PanelJatuhTempo.Location = New System.Drawing.Point(440, 8)
        Me.PanelJatuhTempo.Name = "PanelJatuhTempo"
        Me.PanelJatuhTempo.Size = New System.Drawing.Size(368, 32)
        Me.PanelJatuhTempo.TabIndex = 7
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "File Penjualan|*.pjl"
        '
        'PanelPrint
        '
        Me.PanelPrint.BackColor = System.Drawing.Color.Black
        Me.PanelPrint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPrint.Controls.Add(Me.ButtonP)
        Me.PanelPrint.Controls.Add(Me.CRViewer2)
        Me.PanelPrint.Location = New System.Drawing.Point(8, 56)
        Me.PanelPrint.Name = "PanelPrint"
        Me.PanelPrint.Size = New System.Drawing.Size(816, 488)
        Me.PanelPrint.TabIndex = 193
        Me.PanelPrint.Visible = False
        '
        'ButtonP
        '
        Me.ButtonP.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, CType(((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic) _
                        Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle))
        Me.ButtonP.Location = New System.Drawing.Point(72, 11)
        Me.ButtonP.Name = "ButtonP"
        Me.ButtonP.Size = New System.Drawing.Size(24, 24)
        Me.ButtonP.TabIndex = 154
        Me.ButtonP.Text = "P"
        Me.ButtonP.UseVisualStyleBackColor = False
        '
        'ButtonCetak
        '
        Me.ButtonCetak.BackColor = System.Drawing.Color.Black
        Me.ButtonCetak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCetak.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonCetak.ForeColor = System.Drawing.Color.White
        Me.ButtonCetak.Location = New System.Drawing.Point(296, 24)
        Me.ButtonCetak.Name = "ButtonCetak"
        Me.ButtonCetak.Size = New System.Drawing.Size(128, 32)
        Me.ButtonCetak.TabIndex = 902
        Me.ButtonCetak.Text = "Print (F3)"
        Me.ButtonCetak.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCetak.UseVisualStyleBackColor = False
        Me.ButtonCetak.Visible = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(632, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(184, 24)
        Me.Label39.TabIndex = 1048
        Me.Label39.Text = "Receiving"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(552, 8)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(272, 40)
        Me.Label47.TabIndex = 1047
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CRViewer2
        '
        Me.CRViewer2.ActiveViewIndex = -1
        Me.CRViewer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CRViewer2.DisplayBackgroundEdge = False
        Me.CRViewer2.DisplayGroupTree = False
        Me.CRViewer2.Location = New System.Drawing.Point(8, 8)
        Me.CRViewer2.Name = "CRViewer2"
        Me.CRViewer2.SelectionFormula = ""
        Me.CRViewer2.ShowCloseButton = False
        Me.CRViewer2.ShowGroupTreeButton = False
        Me.CRViewer2.Size = New System.Drawing.Size(800, 456)
        Me.CRViewer2.TabIndex = 156
        Me.CRViewer2.ViewTimeSelectionFormula = ""
        '
        'DataGridPO
        '
        Me.DataGridPO.AllowSorting = False
        Me.DataGridPO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPO.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPO.CaptionVisible = False
        Me.DataGridPO.DataMember = ""
        Me.DataGridPO.FlatMode = True
        Me.DataGridPO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPO.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPO.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPO.Location = New System.Drawing.Point(8, 160)
        Me.DataGridPO.Name = "DataGridPO"
        Me.DataGridPO.Size = New System.Drawing.Size(800, 264)
        Me.DataGridPO.TabIndex = 20
        '
        'FormPembelian
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(832, 553)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.ButtonCetak)
        Me.Controls.Add(Me.ButtonLihat)
        Me.Controls.Add(Me.ButtonBuat)
        Me.Controls.Add(Me.PanelBuat)
        Me.Controls.Add(Me.PanelLihat)
        Me.Controls.Add(Me.PanelPrint)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormPembelian"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Receiving"
        Me.PanelLihat.ResumeLayout(False)
        Me.PanelLihat.PerformLayout()
        CType(Me.DataGridPODetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridPOLihat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBuat.ResumeLayout(False)
        Me.PanelBuat.PerformLayout()
        Me.PanelAkunting.ResumeLayout(False)
        Me.PanelAkunting.PerformLayout()
        Me.PanelJatuhTempo.ResumeLayout(False)
        Me.PanelPrint.ResumeLayout(False)
        CType(Me.DataGridPO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
