Partial Class FormStokOpname
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextKodeJadwal As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ButtonJadwal As System.Windows.Forms.Button
    Friend WithEvents PanelJadwal As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboLokasiJadwal As System.Windows.Forms.ComboBox
    Friend WithEvents TextSelesai As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ButtonPrintJadwal As System.Windows.Forms.Button
    Friend WithEvents ButtonFilterJadwal As System.Windows.Forms.Button
    Friend WithEvents ButtonUlangJadwal As System.Windows.Forms.Button
    Friend WithEvents ButtonMasukJadwal As System.Windows.Forms.Button
    Friend WithEvents DataGridJadwal As NorroRel.MyDataGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DateTimeJadwal As System.Windows.Forms.DateTimePicker
    Friend WithEvents TextIDJadwal As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboUrut As System.Windows.Forms.ComboBox
    Friend WithEvents LabelJumlah As System.Windows.Forms.Label
    Friend WithEvents DataGridPO As NorroRel.MyDataGrid
    Friend WithEvents ButtonHapus As System.Windows.Forms.Button
    Friend WithEvents ButtonMasuk As System.Windows.Forms.Button
    Friend WithEvents ButtonBuat As System.Windows.Forms.Button
    Friend WithEvents PanelLihat As System.Windows.Forms.Panel
    Friend WithEvents TextPOID As System.Windows.Forms.TextBox
    Friend WithEvents DataGridPODetail As MyDataGrid
    Friend WithEvents ButtonLog As System.Windows.Forms.Button
    Friend WithEvents ButtonCariPO As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents panelbuat As System.Windows.Forms.Panel
    Friend WithEvents DateSampai As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateDari As System.Windows.Forms.DateTimePicker
    Friend WithEvents datagridpolihat As NorroRel.MyDataGrid
    Friend WithEvents ButtonLihat As System.Windows.Forms.Button
    Friend WithEvents ButtonFilter As System.Windows.Forms.Button
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ComboLokasi As System.Windows.Forms.ComboBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents TextKode As System.Windows.Forms.TextBox
    Friend WithEvents ButtonCetakHasil As System.Windows.Forms.Button
    Friend WithEvents ButtonCetak As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextKodeCari As System.Windows.Forms.TextBox
    Friend WithEvents DateTimeTanggal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboGudang As System.Windows.Forms.ComboBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormStokOpname))
        Me.ButtonBuat = New System.Windows.Forms.Button
        Me.ButtonTemp = New System.Windows.Forms.Button
        Me.ButtonLihat = New System.Windows.Forms.Button
        Me.ButtonMenuCetak = New System.Windows.Forms.Button
        Me.ButtonJadwal = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextNoJadwal = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.DateTimeTanggal = New System.Windows.Forms.DateTimePicker
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboGudang = New System.Windows.Forms.ComboBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.ComboKategori = New System.Windows.Forms.ComboBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.TextKode = New System.Windows.Forms.TextBox
        Me.ButtonFilter = New System.Windows.Forms.Button
        Me.LabelEditMode = New System.Windows.Forms.Label
        Me.DataGridPO = New NorroRel.MyDataGrid
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TextTotalItem = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ButtonPrint = New System.Windows.Forms.Button
        Me.ButtonMasuk = New System.Windows.Forms.Button
        Me.ButtonHapus = New System.Windows.Forms.Button
        Me.ButtonUpdate = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.panelbuat = New System.Windows.Forms.Panel
        Me.DataGridTempLihat = New NorroRel.MyDataGrid
        Me.DataGridTempDetail = New MyDataGrid
        Me.TextTempID = New System.Windows.Forms.TextBox
        Me.ButtonEdit = New System.Windows.Forms.Button
        Me.ButtonCetakTemp = New System.Windows.Forms.Button
        Me.ButtonHapusTemp = New System.Windows.Forms.Button
        Me.ButtonSave = New System.Windows.Forms.Button
        Me.PanelTemp = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.DateDari = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.DateSampai = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextKodeCari = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboLokasi = New System.Windows.Forms.ComboBox
        Me.ButtonCariPO = New System.Windows.Forms.Button
        Me.ButtonCetakHasil = New System.Windows.Forms.Button
        Me.TextPOID = New System.Windows.Forms.TextBox
        Me.datagridpolihat = New NorroRel.MyDataGrid
        Me.DataGridPODetail = New MyDataGrid
        Me.TextKodeLihat = New System.Windows.Forms.TextBox
        Me.TextBarang = New System.Windows.Forms.TextBox
        Me.ButtonLog = New System.Windows.Forms.Button
        Me.ButtonCetak = New System.Windows.Forms.Button
        Me.ButtonBatal = New System.Windows.Forms.Button
        Me.ButtonDeleteSemua = New System.Windows.Forms.Button
        Me.ButtonReset = New System.Windows.Forms.Button
        Me.PanelLihat = New System.Windows.Forms.Panel
        Me.CrystalReportViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.PanelCetak = New System.Windows.Forms.Panel
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboLokasiJadwal = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextSelesai = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextKodeJadwal = New System.Windows.Forms.TextBox
        Me.ComboUrut = New System.Windows.Forms.ComboBox
        Me.ButtonFilterJadwal = New System.Windows.Forms.Button
        Me.ButtonUlangJadwal = New System.Windows.Forms.Button
        Me.DataGridJadwal = New NorroRel.MyDataGrid
        Me.LabelJumlah = New System.Windows.Forms.Label
        Me.DateTimeJadwal = New System.Windows.Forms.DateTimePicker
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextIDJadwal = New System.Windows.Forms.TextBox
        Me.ButtonPrintJadwal = New System.Windows.Forms.Button
        Me.ButtonDelete = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ButtonMasukJadwal = New System.Windows.Forms.Button
        Me.PanelJadwal = New System.Windows.Forms.Panel
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.panelbuat.SuspendLayout()
        Me.PanelTemp.SuspendLayout()
        Me.PanelLihat.SuspendLayout()
        Me.PanelCetak.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelJadwal.SuspendLayout()
        CType(Me.DataGridPO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridTempLihat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridTempDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.datagridpolihat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridPODetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridJadwal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonBuat
        '
        Me.ButtonBuat.BackColor = System.Drawing.Color.White
        Me.ButtonBuat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBuat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBuat.ForeColor = System.Drawing.Color.Silver
        Me.ButtonBuat.Location = New System.Drawing.Point(8, 24)
        Me.ButtonBuat.Name = "ButtonBuat"
        Me.ButtonBuat.Size = New System.Drawing.Size(116, 32)
        Me.ButtonBuat.TabIndex = 100
        Me.ButtonBuat.Text = "Input (F1)"
        Me.ButtonBuat.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBuat.UseVisualStyleBackColor = False
        '
        'ButtonTemp
        '
        Me.ButtonTemp.BackColor = System.Drawing.Color.Black
        Me.ButtonTemp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonTemp.ForeColor = System.Drawing.Color.White
        Me.ButtonTemp.Location = New System.Drawing.Point(124, 24)
        Me.ButtonTemp.Name = "ButtonTemp"
        Me.ButtonTemp.Size = New System.Drawing.Size(116, 32)
        Me.ButtonTemp.TabIndex = 101
        Me.ButtonTemp.Text = "Temp"
        Me.ButtonTemp.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonTemp.UseVisualStyleBackColor = False
        '
        'ButtonLihat
        '
        Me.ButtonLihat.BackColor = System.Drawing.Color.Black
        Me.ButtonLihat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLihat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonLihat.ForeColor = System.Drawing.Color.White
        Me.ButtonLihat.Location = New System.Drawing.Point(240, 24)
        Me.ButtonLihat.Name = "ButtonLihat"
        Me.ButtonLihat.Size = New System.Drawing.Size(116, 32)
        Me.ButtonLihat.TabIndex = 102
        Me.ButtonLihat.Text = "Lihat (F2)"
        Me.ButtonLihat.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonLihat.UseVisualStyleBackColor = False
        '
        'ButtonMenuCetak
        '
        Me.ButtonMenuCetak.BackColor = System.Drawing.Color.Black
        Me.ButtonMenuCetak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMenuCetak.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonMenuCetak.ForeColor = System.Drawing.Color.White
        Me.ButtonMenuCetak.Location = New System.Drawing.Point(356, 24)
        Me.ButtonMenuCetak.Name = "ButtonMenuCetak"
        Me.ButtonMenuCetak.Size = New System.Drawing.Size(116, 32)
        Me.ButtonMenuCetak.TabIndex = 103
        Me.ButtonMenuCetak.Text = "Cetak (F5)"
        Me.ButtonMenuCetak.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonMenuCetak.UseVisualStyleBackColor = False
        '
        'ButtonJadwal
        '
        Me.ButtonJadwal.BackColor = System.Drawing.Color.Black
        Me.ButtonJadwal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonJadwal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonJadwal.ForeColor = System.Drawing.Color.White
        Me.ButtonJadwal.Location = New System.Drawing.Point(472, 24)
        Me.ButtonJadwal.Name = "ButtonJadwal"
        Me.ButtonJadwal.Size = New System.Drawing.Size(116, 32)
        Me.ButtonJadwal.TabIndex = 104
        Me.ButtonJadwal.Text = "Jadwal"
        Me.ButtonJadwal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonJadwal.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(8, 8)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 21)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "No. Jadwal"
        '
        'TextNoJadwal
        '
        Me.TextNoJadwal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNoJadwal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextNoJadwal.Location = New System.Drawing.Point(112, 8)
        Me.TextNoJadwal.Name = "TextNoJadwal"
        Me.TextNoJadwal.Size = New System.Drawing.Size(264, 22)
        Me.TextNoJadwal.TabIndex = 0
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(8, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(104, 21)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Tanggal"
        '
        'DateTimeTanggal
        '
        Me.DateTimeTanggal.CalendarTitleBackColor = System.Drawing.Color.CornflowerBlue
        Me.DateTimeTanggal.CustomFormat = "dd MMMM yyyy, HH:mm"
        Me.DateTimeTanggal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DateTimeTanggal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeTanggal.Location = New System.Drawing.Point(112, 32)
        Me.DateTimeTanggal.Name = "DateTimeTanggal"
        Me.DateTimeTanggal.Size = New System.Drawing.Size(264, 22)
        Me.DateTimeTanggal.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(8, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(104, 21)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Gudang"
        '
        'ComboGudang
        '
        Me.ComboGudang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGudang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboGudang.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboGudang.ItemHeight = 14
        Me.ComboGudang.Location = New System.Drawing.Point(112, 56)
        Me.ComboGudang.Name = "ComboGudang"
        Me.ComboGudang.Size = New System.Drawing.Size(264, 22)
        Me.ComboGudang.TabIndex = 2
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(392, 8)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 21)
        Me.Label13.TabIndex = 23
        Me.Label13.Text = "Kategori"
        '
        'ComboKategori
        '
        Me.ComboKategori.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboKategori.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboKategori.ItemHeight = 14
        Me.ComboKategori.Location = New System.Drawing.Point(488, 8)
        Me.ComboKategori.Name = "ComboKategori"
        Me.ComboKategori.Size = New System.Drawing.Size(216, 22)
        Me.ComboKategori.TabIndex = 3
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(392, 32)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(96, 21)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "Kode"
        '
        'TextKode
        '
        Me.TextKode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextKode.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextKode.Location = New System.Drawing.Point(488, 32)
        Me.TextKode.Name = "TextKode"
        Me.TextKode.Size = New System.Drawing.Size(216, 22)
        Me.TextKode.TabIndex = 4
        '
        'ButtonFilter
        '
        Me.ButtonFilter.BackColor = System.Drawing.Color.Black
        Me.ButtonFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFilter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonFilter.ForeColor = System.Drawing.Color.White
        Me.ButtonFilter.Location = New System.Drawing.Point(712, 8)
        Me.ButtonFilter.Name = "ButtonFilter"
        Me.ButtonFilter.Size = New System.Drawing.Size(104, 46)
        Me.ButtonFilter.TabIndex = 5
        Me.ButtonFilter.Text = "Filter"
        Me.ButtonFilter.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonFilter.UseVisualStyleBackColor = False
        '
        'LabelEditMode
        '
        Me.LabelEditMode.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.LabelEditMode.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LabelEditMode.ForeColor = System.Drawing.Color.White
        Me.LabelEditMode.Location = New System.Drawing.Point(488, 58)
        Me.LabelEditMode.Name = "LabelEditMode"
        Me.LabelEditMode.Size = New System.Drawing.Size(328, 26)
        Me.LabelEditMode.TabIndex = 25
        Me.LabelEditMode.Text = "Edit Mode"
        Me.LabelEditMode.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelEditMode.Visible = False
        '
        'DataGridPO
        '
        Me.DataGridPO.AllowSorting = False
        Me.DataGridPO.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridPO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPO.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridPO.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPO.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridPO.CaptionVisible = False
        Me.DataGridPO.DataMember = ""
        Me.DataGridPO.FlatMode = True
        Me.DataGridPO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPO.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPO.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPO.Location = New System.Drawing.Point(8, 88)
        Me.DataGridPO.Name = "DataGridPO"
        Me.DataGridPO.Size = New System.Drawing.Size(808, 256)
        Me.DataGridPO.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.TextTotalItem)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Panel2.Location = New System.Drawing.Point(8, 352)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 40)
        Me.Panel2.TabIndex = 26
        '
        'TextTotalItem
        '
        Me.TextTotalItem.BackColor = System.Drawing.Color.Silver
        Me.TextTotalItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTotalItem.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextTotalItem.Location = New System.Drawing.Point(96, 8)
        Me.TextTotalItem.Name = "TextTotalItem"
        Me.TextTotalItem.Size = New System.Drawing.Size(136, 22)
        Me.TextTotalItem.TabIndex = 0
        Me.TextTotalItem.ReadOnly = True
        Me.TextTotalItem.TabStop = False
        Me.TextTotalItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(8, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 16)
        Me.Label15.TabIndex = 1
        Me.Label15.Text = "Total Item"
        '
        'ButtonPrint
        '
        Me.ButtonPrint.BackColor = System.Drawing.Color.Black
        Me.ButtonPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrint.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonPrint.ForeColor = System.Drawing.Color.White
        Me.ButtonPrint.Location = New System.Drawing.Point(584, 348)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(112, 32)
        Me.ButtonPrint.TabIndex = 9
        Me.ButtonPrint.Text = "Cetak"
        Me.ButtonPrint.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonPrint.UseVisualStyleBackColor = False
        '
        'ButtonMasuk
        '
        Me.ButtonMasuk.BackColor = System.Drawing.Color.Black
        Me.ButtonMasuk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMasuk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonMasuk.ForeColor = System.Drawing.Color.White
        Me.ButtonMasuk.Location = New System.Drawing.Point(704, 348)
        Me.ButtonMasuk.Name = "ButtonMasuk"
        Me.ButtonMasuk.Size = New System.Drawing.Size(112, 32)
        Me.ButtonMasuk.TabIndex = 7
        Me.ButtonMasuk.Text = "Simpan"
        Me.ButtonMasuk.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonMasuk.UseVisualStyleBackColor = False
        '
        'ButtonHapus
        '
        Me.ButtonHapus.BackColor = System.Drawing.Color.Black
        Me.ButtonHapus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonHapus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonHapus.ForeColor = System.Drawing.Color.White
        Me.ButtonHapus.Location = New System.Drawing.Point(704, 384)
        Me.ButtonHapus.Name = "ButtonHapus"
        Me.ButtonHapus.Size = New System.Drawing.Size(112, 32)
        Me.ButtonHapus.TabIndex = 8
        Me.ButtonHapus.Text = "Ulang"
        Me.ButtonHapus.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonHapus.UseVisualStyleBackColor = False
        '
        'ButtonUpdate
        '
        Me.ButtonUpdate.BackColor = System.Drawing.Color.Black
        Me.ButtonUpdate.Enabled = False
        Me.ButtonUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonUpdate.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonUpdate.ForeColor = System.Drawing.Color.White
        Me.ButtonUpdate.Location = New System.Drawing.Point(704, 348)
        Me.ButtonUpdate.Name = "ButtonUpdate"
        Me.ButtonUpdate.Size = New System.Drawing.Size(112, 32)
        Me.ButtonUpdate.TabIndex = 10
        Me.ButtonUpdate.Text = "Ubah"
        Me.ButtonUpdate.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonUpdate.UseVisualStyleBackColor = False
        Me.ButtonUpdate.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.Black
        Me.ButtonCancel.Enabled = False
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonCancel.ForeColor = System.Drawing.Color.White
        Me.ButtonCancel.Location = New System.Drawing.Point(704, 384)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCancel.TabIndex = 11
        Me.ButtonCancel.Text = "Batal"
        Me.ButtonCancel.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCancel.UseVisualStyleBackColor = False
        Me.ButtonCancel.Visible = False
        '
        'panelbuat
        '
        Me.panelbuat.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.panelbuat.Controls.Add(Me.Panel2)
        Me.panelbuat.Controls.Add(Me.LabelEditMode)
        Me.panelbuat.Controls.Add(Me.Label11)
        Me.panelbuat.Controls.Add(Me.TextNoJadwal)
        Me.panelbuat.Controls.Add(Me.Label10)
        Me.panelbuat.Controls.Add(Me.DateTimeTanggal)
        Me.panelbuat.Controls.Add(Me.Label9)
        Me.panelbuat.Controls.Add(Me.ComboGudang)
        Me.panelbuat.Controls.Add(Me.Label13)
        Me.panelbuat.Controls.Add(Me.ComboKategori)
        Me.panelbuat.Controls.Add(Me.Label28)
        Me.panelbuat.Controls.Add(Me.TextKode)
        Me.panelbuat.Controls.Add(Me.ButtonFilter)
        Me.panelbuat.Controls.Add(Me.DataGridPO)
        Me.panelbuat.Controls.Add(Me.ButtonPrint)
        Me.panelbuat.Controls.Add(Me.ButtonMasuk)
        Me.panelbuat.Controls.Add(Me.ButtonHapus)
        Me.panelbuat.Controls.Add(Me.ButtonUpdate)
        Me.panelbuat.Controls.Add(Me.ButtonCancel)
        Me.panelbuat.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.panelbuat.Location = New System.Drawing.Point(8, 56)
        Me.panelbuat.Name = "panelbuat"
        Me.panelbuat.Size = New System.Drawing.Size(824, 424)
        Me.panelbuat.TabIndex = 0
        '
        'DataGridTempLihat
        '
        Me.DataGridTempLihat.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTempLihat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridTempLihat.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridTempLihat.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridTempLihat.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridTempLihat.CaptionText = "Stok Opname Temp"
        Me.DataGridTempLihat.DataMember = ""
        Me.DataGridTempLihat.FlatMode = True
        Me.DataGridTempLihat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridTempLihat.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridTempLihat.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTempLihat.Location = New System.Drawing.Point(8, 8)
        Me.DataGridTempLihat.Name = "DataGridTempLihat"
        Me.DataGridTempLihat.Size = New System.Drawing.Size(712, 176)
        Me.DataGridTempLihat.TabIndex = 0
        Me.DataGridTempLihat.ReadOnly = True
        '
        'DataGridTempDetail
        '
        Me.DataGridTempDetail.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTempDetail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridTempDetail.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridTempDetail.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridTempDetail.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridTempDetail.CaptionText = "Stok Opname Temp Detail"
        Me.DataGridTempDetail.DataMember = ""
        Me.DataGridTempDetail.FlatMode = True
        Me.DataGridTempDetail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridTempDetail.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridTempDetail.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTempDetail.Location = New System.Drawing.Point(8, 192)
        Me.DataGridTempDetail.Name = "DataGridTempDetail"
        Me.DataGridTempDetail.Size = New System.Drawing.Size(712, 224)
        Me.DataGridTempDetail.TabIndex = 1
        Me.DataGridTempDetail.ReadOnly = True
        '
        'TextTempID
        '
        Me.TextTempID.BackColor = System.Drawing.Color.Gainsboro
        Me.TextTempID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTempID.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextTempID.Location = New System.Drawing.Point(728, 8)
        Me.TextTempID.Name = "TextTempID"
        Me.TextTempID.Size = New System.Drawing.Size(88, 22)
        Me.TextTempID.TabIndex = 2
        Me.TextTempID.ReadOnly = True
        Me.TextTempID.TabStop = False
        Me.TextTempID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ButtonEdit
        '
        Me.ButtonEdit.BackColor = System.Drawing.Color.Black
        Me.ButtonEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonEdit.ForeColor = System.Drawing.Color.White
        Me.ButtonEdit.Location = New System.Drawing.Point(728, 40)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(88, 32)
        Me.ButtonEdit.TabIndex = 3
        Me.ButtonEdit.Text = "Edit"
        Me.ButtonEdit.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonEdit.UseVisualStyleBackColor = False
        '
        'ButtonCetakTemp
        '
        Me.ButtonCetakTemp.BackColor = System.Drawing.Color.Black
        Me.ButtonCetakTemp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCetakTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonCetakTemp.ForeColor = System.Drawing.Color.White
        Me.ButtonCetakTemp.Location = New System.Drawing.Point(728, 76)
        Me.ButtonCetakTemp.Name = "ButtonCetakTemp"
        Me.ButtonCetakTemp.Size = New System.Drawing.Size(88, 32)
        Me.ButtonCetakTemp.TabIndex = 4
        Me.ButtonCetakTemp.Text = "Cetak"
        Me.ButtonCetakTemp.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCetakTemp.UseVisualStyleBackColor = False
        '
        'ButtonHapusTemp
        '
        Me.ButtonHapusTemp.BackColor = System.Drawing.Color.Black
        Me.ButtonHapusTemp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonHapusTemp.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonHapusTemp.ForeColor = System.Drawing.Color.White
        Me.ButtonHapusTemp.Location = New System.Drawing.Point(728, 112)
        Me.ButtonHapusTemp.Name = "ButtonHapusTemp"
        Me.ButtonHapusTemp.Size = New System.Drawing.Size(88, 32)
        Me.ButtonHapusTemp.TabIndex = 5
        Me.ButtonHapusTemp.Text = "Hapus"
        Me.ButtonHapusTemp.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonHapusTemp.UseVisualStyleBackColor = False
        '
        'ButtonSave
        '
        Me.ButtonSave.BackColor = System.Drawing.Color.Black
        Me.ButtonSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSave.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonSave.ForeColor = System.Drawing.Color.White
        Me.ButtonSave.Location = New System.Drawing.Point(728, 192)
        Me.ButtonSave.Name = "ButtonSave"
        Me.ButtonSave.Size = New System.Drawing.Size(88, 32)
        Me.ButtonSave.TabIndex = 6
        Me.ButtonSave.Text = "Simpan"
        Me.ButtonSave.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonSave.UseVisualStyleBackColor = False
        '
        'PanelTemp
        '
        Me.PanelTemp.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelTemp.Controls.Add(Me.DataGridTempLihat)
        Me.PanelTemp.Controls.Add(Me.DataGridTempDetail)
        Me.PanelTemp.Controls.Add(Me.TextTempID)
        Me.PanelTemp.Controls.Add(Me.ButtonEdit)
        Me.PanelTemp.Controls.Add(Me.ButtonCetakTemp)
        Me.PanelTemp.Controls.Add(Me.ButtonHapusTemp)
        Me.PanelTemp.Controls.Add(Me.ButtonSave)
        Me.PanelTemp.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PanelTemp.Location = New System.Drawing.Point(8, 56)
        Me.PanelTemp.Name = "PanelTemp"
        Me.PanelTemp.Size = New System.Drawing.Size(824, 424)
        Me.PanelTemp.TabIndex = 1
        Me.PanelTemp.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 21)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Dari"
        '
        'DateDari
        '
        Me.DateDari.CalendarTitleBackColor = System.Drawing.Color.CornflowerBlue
        Me.DateDari.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DateDari.Location = New System.Drawing.Point(112, 8)
        Me.DateDari.Name = "DateDari"
        Me.DateDari.Size = New System.Drawing.Size(264, 22)
        Me.DateDari.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(8, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 21)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "Sampai"
        '
        'DateSampai
        '
        Me.DateSampai.CalendarTitleBackColor = System.Drawing.Color.CornflowerBlue
        Me.DateSampai.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DateSampai.Location = New System.Drawing.Point(112, 32)
        Me.DateSampai.Name = "DateSampai"
        Me.DateSampai.Size = New System.Drawing.Size(264, 22)
        Me.DateSampai.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 21)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Kode"
        '
        'TextKodeCari
        '
        Me.TextKodeCari.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextKodeCari.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextKodeCari.Location = New System.Drawing.Point(112, 56)
        Me.TextKodeCari.Name = "TextKodeCari"
        Me.TextKodeCari.Size = New System.Drawing.Size(264, 22)
        Me.TextKodeCari.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(392, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 21)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Lokasi"
        '
        'ComboLokasi
        '
        Me.ComboLokasi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLokasi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboLokasi.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboLokasi.ItemHeight = 14
        Me.ComboLokasi.Location = New System.Drawing.Point(488, 8)
        Me.ComboLokasi.Name = "ComboLokasi"
        Me.ComboLokasi.Size = New System.Drawing.Size(216, 22)
        Me.ComboLokasi.TabIndex = 3
        '
        'ButtonCariPO
        '
        Me.ButtonCariPO.BackColor = System.Drawing.Color.Black
        Me.ButtonCariPO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCariPO.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonCariPO.ForeColor = System.Drawing.Color.White
        Me.ButtonCariPO.Location = New System.Drawing.Point(392, 40)
        Me.ButtonCariPO.Name = "ButtonCariPO"
        Me.ButtonCariPO.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCariPO.TabIndex = 4
        Me.ButtonCariPO.Text = "Cari"
        Me.ButtonCariPO.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCariPO.UseVisualStyleBackColor = False
        '
        'ButtonCetakHasil
        '
        Me.ButtonCetakHasil.BackColor = System.Drawing.Color.Black
        Me.ButtonCetakHasil.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCetakHasil.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonCetakHasil.ForeColor = System.Drawing.Color.White
        Me.ButtonCetakHasil.Location = New System.Drawing.Point(512, 40)
        Me.ButtonCetakHasil.Name = "ButtonCetakHasil"
        Me.ButtonCetakHasil.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCetakHasil.TabIndex = 5
        Me.ButtonCetakHasil.Text = "Cetak Hasil"
        Me.ButtonCetakHasil.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCetakHasil.UseVisualStyleBackColor = False
        '
        'TextPOID
        '
        Me.TextPOID.BackColor = System.Drawing.Color.Gainsboro
        Me.TextPOID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPOID.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextPOID.Location = New System.Drawing.Point(728, 8)
        Me.TextPOID.Name = "TextPOID"
        Me.TextPOID.Size = New System.Drawing.Size(88, 22)
        Me.TextPOID.TabIndex = 6
        Me.TextPOID.ReadOnly = True
        Me.TextPOID.TabStop = False
        Me.TextPOID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'datagridpolihat
        '
        Me.datagridpolihat.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.datagridpolihat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.datagridpolihat.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.datagridpolihat.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datagridpolihat.CaptionForeColor = System.Drawing.Color.Black
        Me.datagridpolihat.CaptionText = "Stok Opname"
        Me.datagridpolihat.DataMember = ""
        Me.datagridpolihat.FlatMode = True
        Me.datagridpolihat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datagridpolihat.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.datagridpolihat.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.datagridpolihat.Location = New System.Drawing.Point(8, 88)
        Me.datagridpolihat.Name = "datagridpolihat"
        Me.datagridpolihat.Size = New System.Drawing.Size(712, 160)
        Me.datagridpolihat.TabIndex = 7
        Me.datagridpolihat.ReadOnly = True
        '
        'DataGridPODetail
        '
        Me.DataGridPODetail.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridPODetail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPODetail.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridPODetail.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPODetail.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridPODetail.CaptionText = "Stok Opname Detail"
        Me.DataGridPODetail.DataMember = ""
        Me.DataGridPODetail.FlatMode = True
        Me.DataGridPODetail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPODetail.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPODetail.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPODetail.Location = New System.Drawing.Point(8, 256)
        Me.DataGridPODetail.Name = "DataGridPODetail"
        Me.DataGridPODetail.Size = New System.Drawing.Size(712, 128)
        Me.DataGridPODetail.TabIndex = 8
        Me.DataGridPODetail.ReadOnly = True
        '
        'TextKodeLihat
        '
        Me.TextKodeLihat.BackColor = System.Drawing.Color.Gainsboro
        Me.TextKodeLihat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextKodeLihat.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextKodeLihat.Location = New System.Drawing.Point(8, 392)
        Me.TextKodeLihat.Name = "TextKodeLihat"
        Me.TextKodeLihat.Size = New System.Drawing.Size(136, 22)
        Me.TextKodeLihat.TabIndex = 9
        Me.TextKodeLihat.ReadOnly = True
        Me.TextKodeLihat.TabStop = False
        '
        'TextBarang
        '
        Me.TextBarang.BackColor = System.Drawing.Color.Gainsboro
        Me.TextBarang.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBarang.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextBarang.Location = New System.Drawing.Point(152, 392)
        Me.TextBarang.Name = "TextBarang"
        Me.TextBarang.Size = New System.Drawing.Size(368, 22)
        Me.TextBarang.TabIndex = 10
        Me.TextBarang.ReadOnly = True
        Me.TextBarang.TabStop = False
        '
        'ButtonLog
        '
        Me.ButtonLog.BackColor = System.Drawing.Color.Black
        Me.ButtonLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLog.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonLog.ForeColor = System.Drawing.Color.White
        Me.ButtonLog.Location = New System.Drawing.Point(728, 88)
        Me.ButtonLog.Name = "ButtonLog"
        Me.ButtonLog.Size = New System.Drawing.Size(88, 32)
        Me.ButtonLog.TabIndex = 11
        Me.ButtonLog.Text = "Log"
        Me.ButtonLog.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonLog.UseVisualStyleBackColor = False
        '
        'ButtonCetak
        '
        Me.ButtonCetak.BackColor = System.Drawing.Color.Black
        Me.ButtonCetak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCetak.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonCetak.ForeColor = System.Drawing.Color.White
        Me.ButtonCetak.Location = New System.Drawing.Point(728, 124)
        Me.ButtonCetak.Name = "ButtonCetak"
        Me.ButtonCetak.Size = New System.Drawing.Size(88, 32)
        Me.ButtonCetak.TabIndex = 12
        Me.ButtonCetak.Text = "Cetak"
        Me.ButtonCetak.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCetak.UseVisualStyleBackColor = False
        '
        'ButtonBatal
        '
        Me.ButtonBatal.BackColor = System.Drawing.Color.Black
        Me.ButtonBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonBatal.Location = New System.Drawing.Point(728, 160)
        Me.ButtonBatal.Name = "ButtonBatal"
        Me.ButtonBatal.Size = New System.Drawing.Size(88, 32)
        Me.ButtonBatal.TabIndex = 13
        Me.ButtonBatal.Text = "Ke Temp"
        Me.ButtonBatal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBatal.UseVisualStyleBackColor = False
        '
        'ButtonDeleteSemua
        '
        Me.ButtonDeleteSemua.BackColor = System.Drawing.Color.Black
        Me.ButtonDeleteSemua.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDeleteSemua.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonDeleteSemua.ForeColor = System.Drawing.Color.White
        Me.ButtonDeleteSemua.Location = New System.Drawing.Point(728, 196)
        Me.ButtonDeleteSemua.Name = "ButtonDeleteSemua"
        Me.ButtonDeleteSemua.Size = New System.Drawing.Size(88, 32)
        Me.ButtonDeleteSemua.TabIndex = 14
        Me.ButtonDeleteSemua.Text = "Hapus"
        Me.ButtonDeleteSemua.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonDeleteSemua.UseVisualStyleBackColor = False
        '
        'ButtonReset
        '
        Me.ButtonReset.BackColor = System.Drawing.Color.Black
        Me.ButtonReset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonReset.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonReset.ForeColor = System.Drawing.Color.White
        Me.ButtonReset.Location = New System.Drawing.Point(728, 256)
        Me.ButtonReset.Name = "ButtonReset"
        Me.ButtonReset.Size = New System.Drawing.Size(88, 32)
        Me.ButtonReset.TabIndex = 15
        Me.ButtonReset.Text = "Reset"
        Me.ButtonReset.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonReset.UseVisualStyleBackColor = False
        '
        'PanelLihat
        '
        Me.PanelLihat.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelLihat.Controls.Add(Me.Label4)
        Me.PanelLihat.Controls.Add(Me.DateDari)
        Me.PanelLihat.Controls.Add(Me.Label5)
        Me.PanelLihat.Controls.Add(Me.DateSampai)
        Me.PanelLihat.Controls.Add(Me.Label1)
        Me.PanelLihat.Controls.Add(Me.TextKodeCari)
        Me.PanelLihat.Controls.Add(Me.Label3)
        Me.PanelLihat.Controls.Add(Me.ComboLokasi)
        Me.PanelLihat.Controls.Add(Me.ButtonCariPO)
        Me.PanelLihat.Controls.Add(Me.ButtonCetakHasil)
        Me.PanelLihat.Controls.Add(Me.TextPOID)
        Me.PanelLihat.Controls.Add(Me.datagridpolihat)
        Me.PanelLihat.Controls.Add(Me.DataGridPODetail)
        Me.PanelLihat.Controls.Add(Me.TextKodeLihat)
        Me.PanelLihat.Controls.Add(Me.TextBarang)
        Me.PanelLihat.Controls.Add(Me.ButtonLog)
        Me.PanelLihat.Controls.Add(Me.ButtonCetak)
        Me.PanelLihat.Controls.Add(Me.ButtonBatal)
        Me.PanelLihat.Controls.Add(Me.ButtonDeleteSemua)
        Me.PanelLihat.Controls.Add(Me.ButtonReset)
        Me.PanelLihat.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PanelLihat.Location = New System.Drawing.Point(8, 56)
        Me.PanelLihat.Name = "PanelLihat"
        Me.PanelLihat.Size = New System.Drawing.Size(824, 424)
        Me.PanelLihat.TabIndex = 2
        Me.PanelLihat.Visible = False
        '
        'CrystalReportViewer
        '
        Me.CrystalReportViewer.ActiveViewIndex = -1
        Me.CrystalReportViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer.DisplayBackgroundEdge = False
        Me.CrystalReportViewer.DisplayGroupTree = False
        Me.CrystalReportViewer.Location = New System.Drawing.Point(8, 8)
        Me.CrystalReportViewer.Name = "CrystalReportViewer"
        Me.CrystalReportViewer.SelectionFormula = ""
        Me.CrystalReportViewer.ShowCloseButton = False
        Me.CrystalReportViewer.ShowGroupTreeButton = False
        Me.CrystalReportViewer.Size = New System.Drawing.Size(808, 408)
        Me.CrystalReportViewer.TabIndex = 0
        Me.CrystalReportViewer.ViewTimeSelectionFormula = ""
        '
        'PanelCetak
        '
        Me.PanelCetak.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelCetak.Controls.Add(Me.CrystalReportViewer)
        Me.PanelCetak.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PanelCetak.Location = New System.Drawing.Point(8, 56)
        Me.PanelCetak.Name = "PanelCetak"
        Me.PanelCetak.Size = New System.Drawing.Size(824, 424)
        Me.PanelCetak.TabIndex = 3
        Me.PanelCetak.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(8, 8)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 21)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Lokasi"
        '
        'ComboLokasiJadwal
        '
        Me.ComboLokasiJadwal.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLokasiJadwal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboLokasiJadwal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboLokasiJadwal.ItemHeight = 14
        Me.ComboLokasiJadwal.Location = New System.Drawing.Point(112, 8)
        Me.ComboLokasiJadwal.Name = "ComboLokasiJadwal"
        Me.ComboLokasiJadwal.Size = New System.Drawing.Size(264, 22)
        Me.ComboLokasiJadwal.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(8, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 21)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Selesai (hari)"
        '
        'TextSelesai
        '
        Me.TextSelesai.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextSelesai.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextSelesai.Location = New System.Drawing.Point(112, 32)
        Me.TextSelesai.Name = "TextSelesai"
        Me.TextSelesai.Size = New System.Drawing.Size(264, 22)
        Me.TextSelesai.TabIndex = 1
        Me.TextSelesai.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(8, 56)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(104, 21)
        Me.Label12.TabIndex = 22
        Me.Label12.Text = "Kode"
        '
        'TextKodeJadwal
        '
        Me.TextKodeJadwal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextKodeJadwal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextKodeJadwal.Location = New System.Drawing.Point(112, 56)
        Me.TextKodeJadwal.Name = "TextKodeJadwal"
        Me.TextKodeJadwal.Size = New System.Drawing.Size(264, 22)
        Me.TextKodeJadwal.TabIndex = 2
        '
        'ComboUrut
        '
        Me.ComboUrut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboUrut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboUrut.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboUrut.ItemHeight = 14
        Me.ComboUrut.Items.AddRange(New Object() {"Kode", "Penjualan"})
        Me.ComboUrut.Location = New System.Drawing.Point(392, 8)
        Me.ComboUrut.Name = "ComboUrut"
        Me.ComboUrut.Size = New System.Drawing.Size(232, 22)
        Me.ComboUrut.TabIndex = 3
        '
        'ButtonFilterJadwal
        '
        Me.ButtonFilterJadwal.BackColor = System.Drawing.Color.Black
        Me.ButtonFilterJadwal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFilterJadwal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonFilterJadwal.ForeColor = System.Drawing.Color.White
        Me.ButtonFilterJadwal.Location = New System.Drawing.Point(392, 40)
        Me.ButtonFilterJadwal.Name = "ButtonFilterJadwal"
        Me.ButtonFilterJadwal.Size = New System.Drawing.Size(112, 32)
        Me.ButtonFilterJadwal.TabIndex = 4
        Me.ButtonFilterJadwal.Text = "Cari"
        Me.ButtonFilterJadwal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonFilterJadwal.UseVisualStyleBackColor = False
        '
        'ButtonUlangJadwal
        '
        Me.ButtonUlangJadwal.BackColor = System.Drawing.Color.Black
        Me.ButtonUlangJadwal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonUlangJadwal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonUlangJadwal.ForeColor = System.Drawing.Color.White
        Me.ButtonUlangJadwal.Location = New System.Drawing.Point(512, 40)
        Me.ButtonUlangJadwal.Name = "ButtonUlangJadwal"
        Me.ButtonUlangJadwal.Size = New System.Drawing.Size(112, 32)
        Me.ButtonUlangJadwal.TabIndex = 5
        Me.ButtonUlangJadwal.Text = "Ulang"
        Me.ButtonUlangJadwal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonUlangJadwal.UseVisualStyleBackColor = False
        '
        'DataGridJadwal
        '
        Me.DataGridJadwal.AllowSorting = False
        Me.DataGridJadwal.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridJadwal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridJadwal.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridJadwal.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridJadwal.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridJadwal.CaptionText = "Jadwal Stok Opname"
        Me.DataGridJadwal.DataMember = ""
        Me.DataGridJadwal.FlatMode = True
        Me.DataGridJadwal.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridJadwal.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridJadwal.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridJadwal.Location = New System.Drawing.Point(8, 88)
        Me.DataGridJadwal.Name = "DataGridJadwal"
        Me.DataGridJadwal.Size = New System.Drawing.Size(584, 296)
        Me.DataGridJadwal.TabIndex = 6
        Me.DataGridJadwal.ReadOnly = True
        '
        'LabelJumlah
        '
        Me.LabelJumlah.BackColor = System.Drawing.Color.Transparent
        Me.LabelJumlah.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LabelJumlah.ForeColor = System.Drawing.Color.White
        Me.LabelJumlah.Location = New System.Drawing.Point(8, 392)
        Me.LabelJumlah.Name = "LabelJumlah"
        Me.LabelJumlah.Size = New System.Drawing.Size(584, 24)
        Me.LabelJumlah.TabIndex = 23
        '
        'DateTimeJadwal
        '
        Me.DateTimeJadwal.CalendarTitleBackColor = System.Drawing.Color.CornflowerBlue
        Me.DateTimeJadwal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DateTimeJadwal.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateTimeJadwal.Location = New System.Drawing.Point(8, 8)
        Me.DateTimeJadwal.Name = "DateTimeJadwal"
        Me.DateTimeJadwal.Size = New System.Drawing.Size(200, 22)
        Me.DateTimeJadwal.TabIndex = 0
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(8, 36)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(200, 20)
        Me.Label8.TabIndex = 3
        Me.Label8.Text = "ID Jadwal"
        '
        'TextIDJadwal
        '
        Me.TextIDJadwal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextIDJadwal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextIDJadwal.Location = New System.Drawing.Point(8, 56)
        Me.TextIDJadwal.Name = "TextIDJadwal"
        Me.TextIDJadwal.Size = New System.Drawing.Size(200, 22)
        Me.TextIDJadwal.TabIndex = 1
        '
        'ButtonPrintJadwal
        '
        Me.ButtonPrintJadwal.BackColor = System.Drawing.Color.Black
        Me.ButtonPrintJadwal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrintJadwal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonPrintJadwal.ForeColor = System.Drawing.Color.White
        Me.ButtonPrintJadwal.Location = New System.Drawing.Point(8, 88)
        Me.ButtonPrintJadwal.Name = "ButtonPrintJadwal"
        Me.ButtonPrintJadwal.Size = New System.Drawing.Size(96, 32)
        Me.ButtonPrintJadwal.TabIndex = 2
        Me.ButtonPrintJadwal.Text = "Cetak"
        Me.ButtonPrintJadwal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonPrintJadwal.UseVisualStyleBackColor = False
        '
        'ButtonDelete
        '
        Me.ButtonDelete.BackColor = System.Drawing.Color.Black
        Me.ButtonDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDelete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonDelete.ForeColor = System.Drawing.Color.White
        Me.ButtonDelete.Location = New System.Drawing.Point(112, 88)
        Me.ButtonDelete.Name = "ButtonDelete"
        Me.ButtonDelete.Size = New System.Drawing.Size(96, 32)
        Me.ButtonDelete.TabIndex = 4
        Me.ButtonDelete.Text = "Hapus"
        Me.ButtonDelete.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonDelete.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Panel1.Controls.Add(Me.DateTimeJadwal)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.TextIDJadwal)
        Me.Panel1.Controls.Add(Me.ButtonPrintJadwal)
        Me.Panel1.Controls.Add(Me.ButtonDelete)
        Me.Panel1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Panel1.Location = New System.Drawing.Point(600, 88)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(216, 128)
        Me.Panel1.TabIndex = 7
        '
        'ButtonMasukJadwal
        '
        Me.ButtonMasukJadwal.BackColor = System.Drawing.Color.Black
        Me.ButtonMasukJadwal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMasukJadwal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonMasukJadwal.ForeColor = System.Drawing.Color.White
        Me.ButtonMasukJadwal.Location = New System.Drawing.Point(704, 384)
        Me.ButtonMasukJadwal.Name = "ButtonMasukJadwal"
        Me.ButtonMasukJadwal.Size = New System.Drawing.Size(112, 32)
        Me.ButtonMasukJadwal.TabIndex = 8
        Me.ButtonMasukJadwal.Text = "Simpan"
        Me.ButtonMasukJadwal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonMasukJadwal.UseVisualStyleBackColor = False
        '
        'PanelJadwal
        '
        Me.PanelJadwal.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelJadwal.Controls.Add(Me.Label6)
        Me.PanelJadwal.Controls.Add(Me.ComboLokasiJadwal)
        Me.PanelJadwal.Controls.Add(Me.Label7)
        Me.PanelJadwal.Controls.Add(Me.TextSelesai)
        Me.PanelJadwal.Controls.Add(Me.Label12)
        Me.PanelJadwal.Controls.Add(Me.TextKodeJadwal)
        Me.PanelJadwal.Controls.Add(Me.ComboUrut)
        Me.PanelJadwal.Controls.Add(Me.ButtonFilterJadwal)
        Me.PanelJadwal.Controls.Add(Me.ButtonUlangJadwal)
        Me.PanelJadwal.Controls.Add(Me.DataGridJadwal)
        Me.PanelJadwal.Controls.Add(Me.LabelJumlah)
        Me.PanelJadwal.Controls.Add(Me.Panel1)
        Me.PanelJadwal.Controls.Add(Me.ButtonMasukJadwal)
        Me.PanelJadwal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PanelJadwal.Location = New System.Drawing.Point(8, 56)
        Me.PanelJadwal.Name = "PanelJadwal"
        Me.PanelJadwal.Size = New System.Drawing.Size(824, 424)
        Me.PanelJadwal.TabIndex = 4
        Me.PanelJadwal.Visible = False
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(593, 8)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(240, 40)
        Me.Label47.TabIndex = 1047
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(689, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(144, 24)
        Me.Label39.TabIndex = 1048
        Me.Label39.Text = "Stok Opname"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FormStokOpname
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(838, 490)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.ButtonJadwal)
        Me.Controls.Add(Me.ButtonMenuCetak)
        Me.Controls.Add(Me.ButtonLihat)
        Me.Controls.Add(Me.ButtonTemp)
        Me.Controls.Add(Me.ButtonBuat)
        Me.Controls.Add(Me.panelbuat)
        Me.Controls.Add(Me.PanelTemp)
        Me.Controls.Add(Me.PanelLihat)
        Me.Controls.Add(Me.PanelCetak)
        Me.Controls.Add(Me.PanelJadwal)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormStokOpname"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stok Opname"
        CType(Me.DataGridPO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridTempLihat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridTempDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.datagridpolihat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridPODetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridJadwal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.panelbuat.ResumeLayout(False)
        Me.panelbuat.PerformLayout()
        Me.PanelTemp.ResumeLayout(False)
        Me.PanelTemp.PerformLayout()
        Me.PanelLihat.ResumeLayout(False)
        Me.PanelLihat.PerformLayout()
        Me.PanelCetak.ResumeLayout(False)
        Me.PanelCetak.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.PanelJadwal.ResumeLayout(False)
        Me.PanelJadwal.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
