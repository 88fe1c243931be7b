Partial Class FormStokRusak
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

    Friend WithEvents ComboKategori As System.Windows.Forms.ComboBox
    Friend WithEvents ComboKategoriLihat As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents ButtonLihatTab As System.Windows.Forms.Button
    Friend WithEvents ButtonInputTab As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents DateSampai As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateDari As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextStokRusakID As System.Windows.Forms.TextBox
    Friend WithEvents DataGridDetail As MyDataGrid
    Friend WithEvents ButtonLog As System.Windows.Forms.Button
    Friend WithEvents ButtonEdit As System.Windows.Forms.Button
    Friend WithEvents ButtonPrint As System.Windows.Forms.Button
    Friend WithEvents ButtonFilter As System.Windows.Forms.Button
    Friend WithEvents DataGridLihat As MyDataGrid
    Friend WithEvents ComboLokasi As System.Windows.Forms.ComboBox
    Friend WithEvents PanelLihat As System.Windows.Forms.Panel
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents PanelInfo As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextTotalItem As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LabelEditMode As System.Windows.Forms.Label
    Friend WithEvents TextNoStokRusak As System.Windows.Forms.TextBox
    Friend WithEvents DateTimeTanggal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents DataGridStokRusak As MyDataGrid
    Friend WithEvents ButtonHapus As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonMasuk As System.Windows.Forms.Button
    Friend WithEvents ButtonUpdate As System.Windows.Forms.Button
    Friend WithEvents PanelInput As System.Windows.Forms.Panel
    Friend WithEvents ComboGudang As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonCetak As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormStokRusak))
        Me.ButtonLihatTab = New System.Windows.Forms.Button
        Me.ButtonInputTab = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.DateSampai = New System.Windows.Forms.DateTimePicker
        Me.DateDari = New System.Windows.Forms.DateTimePicker
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextStokRusakID = New System.Windows.Forms.TextBox
        Me.DataGridDetail = New MyDataGrid
        Me.ButtonLog = New System.Windows.Forms.Button
        Me.ButtonEdit = New System.Windows.Forms.Button
        Me.ButtonPrint = New System.Windows.Forms.Button
        Me.ButtonFilter = New System.Windows.Forms.Button
        Me.DataGridLihat = New MyDataGrid
        Me.ComboLokasi = New System.Windows.Forms.ComboBox
        Me.PanelLihat = New System.Windows.Forms.Panel
        Me.ComboKategoriLihat = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.ButtonCetak = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.ComboGudang = New System.Windows.Forms.ComboBox
        Me.PanelInfo = New System.Windows.Forms.Panel
        Me.Label32 = New System.Windows.Forms.Label
        Me.TextTotalItem = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.LabelEditMode = New System.Windows.Forms.Label
        Me.TextNoStokRusak = New System.Windows.Forms.TextBox
        Me.DateTimeTanggal = New System.Windows.Forms.DateTimePicker
        Me.Label14 = New System.Windows.Forms.Label
        Me.ButtonHapus = New System.Windows.Forms.Button
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonMasuk = New System.Windows.Forms.Button
        Me.ButtonUpdate = New System.Windows.Forms.Button
        Me.PanelInput = New System.Windows.Forms.Panel
        Me.ComboKategori = New System.Windows.Forms.ComboBox
        Me.DataGridStokRusak = New NorroRel.MyDataGrid
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        CType(Me.DataGridDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridLihat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLihat.SuspendLayout()
        Me.PanelInfo.SuspendLayout()
        Me.PanelInput.SuspendLayout()
        CType(Me.DataGridStokRusak, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonLihatTab
        '
        Me.ButtonLihatTab.BackColor = System.Drawing.Color.RoyalBlue
        Me.ButtonLihatTab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLihatTab.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonLihatTab.ForeColor = System.Drawing.Color.White
        Me.ButtonLihatTab.Location = New System.Drawing.Point(144, 16)
        Me.ButtonLihatTab.Name = "ButtonLihatTab"
        Me.ButtonLihatTab.Size = New System.Drawing.Size(136, 24)
        Me.ButtonLihatTab.TabIndex = 101
        Me.ButtonLihatTab.Text = "Lihat (F2)"
        Me.ButtonLihatTab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonLihatTab.UseVisualStyleBackColor = False
        '
        'ButtonInputTab
        '
        Me.ButtonInputTab.BackColor = System.Drawing.Color.White
        Me.ButtonInputTab.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonInputTab.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonInputTab.ForeColor = System.Drawing.Color.Black
        Me.ButtonInputTab.Location = New System.Drawing.Point(8, 16)
        Me.ButtonInputTab.Name = "ButtonInputTab"
        Me.ButtonInputTab.Size = New System.Drawing.Size(136, 24)
        Me.ButtonInputTab.TabIndex = 100
        Me.ButtonInputTab.Text = "Input (F1)"
        Me.ButtonInputTab.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonInputTab.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 24)
        Me.Label8.TabIndex = 90
        Me.Label8.Text = "Lokasi "
        '
        'DateSampai
        '
        Me.DateSampai.CalendarTitleBackColor = System.Drawing.Color.CornflowerBlue
        Me.DateSampai.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateSampai.Location = New System.Drawing.Point(88, 80)
        Me.DateSampai.Name = "DateSampai"
        Me.DateSampai.Size = New System.Drawing.Size(272, 21)
        Me.DateSampai.TabIndex = 53
        '
        'DateDari
        '
        Me.DateDari.CalendarTitleBackColor = System.Drawing.Color.CornflowerBlue
        Me.DateDari.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateDari.Location = New System.Drawing.Point(88, 56)
        Me.DateDari.Name = "DateDari"
        Me.DateDari.Size = New System.Drawing.Size(272, 21)
        Me.DateDari.TabIndex = 52
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(8, 80)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(128, 24)
        Me.Label21.TabIndex = 76
        Me.Label21.Text = "Sampai"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(8, 56)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(128, 24)
        Me.Label22.TabIndex = 75
        Me.Label22.Text = "Dari"
        '
        'TextStokRusakID
        '
        Me.TextStokRusakID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextStokRusakID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextStokRusakID.Location = New System.Drawing.Point(528, 80)
        Me.TextStokRusakID.Name = "TextStokRusakID"
        Me.TextStokRusakID.ReadOnly = True
        Me.TextStokRusakID.Size = New System.Drawing.Size(136, 21)
        Me.TextStokRusakID.TabIndex = 70
        Me.TextStokRusakID.TabStop = False
        Me.TextStokRusakID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextStokRusakID.Visible = False
        '
        'DataGridDetail
        '
        Me.DataGridDetail.AlternatingBackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridDetail.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridDetail.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridDetail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridDetail.CaptionBackColor = System.Drawing.Color.Black
        Me.DataGridDetail.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridDetail.CaptionText = "Stok Rusak Detail Items"
        Me.DataGridDetail.DataMember = ""
        Me.DataGridDetail.FlatMode = True
        Me.DataGridDetail.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.DataGridDetail.ForeColor = System.Drawing.Color.Black
        Me.DataGridDetail.GridLineColor = System.Drawing.Color.Silver
        Me.DataGridDetail.HeaderBackColor = System.Drawing.Color.Black
        Me.DataGridDetail.HeaderFont = New System.Drawing.Font("Arial", 8.25!)
        Me.DataGridDetail.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridDetail.LinkColor = System.Drawing.Color.DarkSlateBlue
        Me.DataGridDetail.Location = New System.Drawing.Point(8, 248)
        Me.DataGridDetail.Name = "DataGridDetail"
        Me.DataGridDetail.ParentRowsBackColor = System.Drawing.Color.LightGray
        Me.DataGridDetail.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataGridDetail.ReadOnly = True
        Me.DataGridDetail.RowHeadersVisible = False
        Me.DataGridDetail.SelectionBackColor = System.Drawing.Color.Firebrick
        Me.DataGridDetail.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridDetail.Size = New System.Drawing.Size(656, 144)
        Me.DataGridDetail.TabIndex = 63
        '
        'ButtonLog
        '
        Me.ButtonLog.BackColor = System.Drawing.Color.SlateGray
        Me.ButtonLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLog.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonLog.ForeColor = System.Drawing.Color.White
        Me.ButtonLog.Location = New System.Drawing.Point(672, 184)
        Me.ButtonLog.Name = "ButtonLog"
        Me.ButtonLog.Size = New System.Drawing.Size(64, 32)
        Me.ButtonLog.TabIndex = 62
        Me.ButtonLog.Text = "Log"
        Me.ButtonLog.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonLog.UseVisualStyleBackColor = False
        '
        'ButtonEdit
        '
        Me.ButtonEdit.BackColor = System.Drawing.Color.SlateGray
        Me.ButtonEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonEdit.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonEdit.ForeColor = System.Drawing.Color.White
        Me.ButtonEdit.Location = New System.Drawing.Point(672, 104)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(64, 32)
        Me.ButtonEdit.TabIndex = 60
        Me.ButtonEdit.Text = "Edit"
        Me.ButtonEdit.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonEdit.UseVisualStyleBackColor = False
        '
        'ButtonPrint
        '
        Me.ButtonPrint.BackColor = System.Drawing.Color.SlateGray
        Me.ButtonPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrint.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonPrint.ForeColor = System.Drawing.Color.White
        Me.ButtonPrint.Location = New System.Drawing.Point(368, 48)
        Me.ButtonPrint.Name = "ButtonPrint"
        Me.ButtonPrint.Size = New System.Drawing.Size(88, 32)
        Me.ButtonPrint.TabIndex = 55
        Me.ButtonPrint.Text = "Laporan"
        Me.ButtonPrint.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonPrint.UseVisualStyleBackColor = False
        '
        'ButtonFilter
        '
        Me.ButtonFilter.BackColor = System.Drawing.Color.SlateGray
        Me.ButtonFilter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFilter.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonFilter.ForeColor = System.Drawing.Color.White
        Me.ButtonFilter.Location = New System.Drawing.Point(368, 8)
        Me.ButtonFilter.Name = "ButtonFilter"
        Me.ButtonFilter.Size = New System.Drawing.Size(88, 32)
        Me.ButtonFilter.TabIndex = 54
        Me.ButtonFilter.Text = "Cari"
        Me.ButtonFilter.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonFilter.UseVisualStyleBackColor = False
        '
        'DataGridLihat
        '
        Me.DataGridLihat.AlternatingBackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridLihat.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridLihat.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridLihat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridLihat.CaptionBackColor = System.Drawing.Color.DarkKhaki
        Me.DataGridLihat.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridLihat.CaptionVisible = False
        Me.DataGridLihat.DataMember = ""
        Me.DataGridLihat.FlatMode = True
        Me.DataGridLihat.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.DataGridLihat.ForeColor = System.Drawing.Color.Black
        Me.DataGridLihat.GridLineColor = System.Drawing.Color.Silver
        Me.DataGridLihat.HeaderBackColor = System.Drawing.Color.Black
        Me.DataGridLihat.HeaderFont = New System.Drawing.Font("Arial", 8.25!)
        Me.DataGridLihat.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridLihat.LinkColor = System.Drawing.Color.DarkSlateBlue
        Me.DataGridLihat.Location = New System.Drawing.Point(8, 104)
        Me.DataGridLihat.Name = "DataGridLihat"
        Me.DataGridLihat.ParentRowsBackColor = System.Drawing.Color.LightGray
        Me.DataGridLihat.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataGridLihat.ReadOnly = True
        Me.DataGridLihat.RowHeadersVisible = False
        Me.DataGridLihat.SelectionBackColor = System.Drawing.Color.Firebrick
        Me.DataGridLihat.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridLihat.Size = New System.Drawing.Size(656, 136)
        Me.DataGridLihat.TabIndex = 58
        '
        'ComboLokasi
        '
        Me.ComboLokasi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLokasi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboLokasi.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboLokasi.ItemHeight = 15
        Me.ComboLokasi.Location = New System.Drawing.Point(88, 8)
        Me.ComboLokasi.Name = "ComboLokasi"
        Me.ComboLokasi.Size = New System.Drawing.Size(272, 23)
        Me.ComboLokasi.TabIndex = 50
        '
        'PanelLihat
        '
        Me.PanelLihat.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelLihat.Controls.Add(Me.ComboKategoriLihat)
        Me.PanelLihat.Controls.Add(Me.Label1)
        Me.PanelLihat.Controls.Add(Me.ButtonCetak)
        Me.PanelLihat.Controls.Add(Me.Label8)
        Me.PanelLihat.Controls.Add(Me.DateSampai)
        Me.PanelLihat.Controls.Add(Me.DateDari)
        Me.PanelLihat.Controls.Add(Me.Label21)
        Me.PanelLihat.Controls.Add(Me.Label22)
        Me.PanelLihat.Controls.Add(Me.TextStokRusakID)
        Me.PanelLihat.Controls.Add(Me.DataGridDetail)
        Me.PanelLihat.Controls.Add(Me.ButtonLog)
        Me.PanelLihat.Controls.Add(Me.ButtonEdit)
        Me.PanelLihat.Controls.Add(Me.ButtonPrint)
        Me.PanelLihat.Controls.Add(Me.ButtonFilter)
        Me.PanelLihat.Controls.Add(Me.DataGridLihat)
        Me.PanelLihat.Controls.Add(Me.ComboLokasi)
        Me.PanelLihat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLihat.Location = New System.Drawing.Point(8, 40)
        Me.PanelLihat.Name = "PanelLihat"
        Me.PanelLihat.Size = New System.Drawing.Size(744, 400)
        Me.PanelLihat.TabIndex = 50
        Me.PanelLihat.Visible = False
        '
        'ComboKategoriLihat
        '
        Me.ComboKategoriLihat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboKategoriLihat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboKategoriLihat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboKategoriLihat.ItemHeight = 15
        Me.ComboKategoriLihat.Location = New System.Drawing.Point(88, 32)
        Me.ComboKategoriLihat.Name = "ComboKategoriLihat"
        Me.ComboKategoriLihat.Size = New System.Drawing.Size(272, 23)
        Me.ComboKategoriLihat.TabIndex = 51
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 24)
        Me.Label1.TabIndex = 180
        Me.Label1.Text = "Kategori"
        '
        'ButtonCetak
        '
        Me.ButtonCetak.BackColor = System.Drawing.Color.SlateGray
        Me.ButtonCetak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCetak.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonCetak.ForeColor = System.Drawing.Color.White
        Me.ButtonCetak.Location = New System.Drawing.Point(672, 144)
        Me.ButtonCetak.Name = "ButtonCetak"
        Me.ButtonCetak.Size = New System.Drawing.Size(64, 32)
        Me.ButtonCetak.TabIndex = 91
        Me.ButtonCetak.Text = "Cetak"
        Me.ButtonCetak.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCetak.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(8, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 24)
        Me.Label10.TabIndex = 190
        Me.Label10.Text = "Lokasi"
        '
        'ComboGudang
        '
        Me.ComboGudang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGudang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboGudang.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboGudang.ItemHeight = 15
        Me.ComboGudang.Location = New System.Drawing.Point(96, 32)
        Me.ComboGudang.Name = "ComboGudang"
        Me.ComboGudang.Size = New System.Drawing.Size(272, 23)
        Me.ComboGudang.TabIndex = 1
        '
        'PanelInfo
        '
        Me.PanelInfo.BackColor = System.Drawing.Color.White
        Me.PanelInfo.Controls.Add(Me.Label32)
        Me.PanelInfo.Controls.Add(Me.TextTotalItem)
        Me.PanelInfo.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelInfo.Location = New System.Drawing.Point(8, 352)
        Me.PanelInfo.Name = "PanelInfo"
        Me.PanelInfo.Size = New System.Drawing.Size(248, 40)
        Me.PanelInfo.TabIndex = 7
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(8, 8)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(72, 24)
        Me.Label32.TabIndex = 203
        Me.Label32.Text = "Item"
        '
        'TextTotalItem
        '
        Me.TextTotalItem.BackColor = System.Drawing.Color.LightGray
        Me.TextTotalItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTotalItem.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextTotalItem.Location = New System.Drawing.Point(80, 8)
        Me.TextTotalItem.Name = "TextTotalItem"
        Me.TextTotalItem.ReadOnly = True
        Me.TextTotalItem.Size = New System.Drawing.Size(160, 21)
        Me.TextTotalItem.TabIndex = 8
        Me.TextTotalItem.TabStop = False
        Me.TextTotalItem.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(8, 56)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 24)
        Me.Label17.TabIndex = 178
        Me.Label17.Text = "Kategori"
        '
        'LabelEditMode
        '
        Me.LabelEditMode.BackColor = System.Drawing.Color.RoyalBlue
        Me.LabelEditMode.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold)
        Me.LabelEditMode.ForeColor = System.Drawing.Color.White
        Me.LabelEditMode.Location = New System.Drawing.Point(488, 48)
        Me.LabelEditMode.Name = "LabelEditMode"
        Me.LabelEditMode.Size = New System.Drawing.Size(248, 32)
        Me.LabelEditMode.TabIndex = 176
        Me.LabelEditMode.Text = "Edit Mode"
        Me.LabelEditMode.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelEditMode.Visible = False
        '
        'TextNoStokRusak
        '
        Me.TextNoStokRusak.BackColor = System.Drawing.Color.LightGray
        Me.TextNoStokRusak.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNoStokRusak.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextNoStokRusak.Location = New System.Drawing.Point(488, 8)
        Me.TextNoStokRusak.Name = "TextNoStokRusak"
        Me.TextNoStokRusak.ReadOnly = True
        Me.TextNoStokRusak.Size = New System.Drawing.Size(248, 21)
        Me.TextNoStokRusak.TabIndex = 175
        Me.TextNoStokRusak.TabStop = False
        Me.TextNoStokRusak.Visible = False
        '
        'DateTimeTanggal
        '
        Me.DateTimeTanggal.CalendarForeColor = System.Drawing.Color.Black
        Me.DateTimeTanggal.CalendarMonthBackground = System.Drawing.Color.White
        Me.DateTimeTanggal.CalendarTitleBackColor = System.Drawing.Color.CornflowerBlue
        Me.DateTimeTanggal.CustomFormat = "dd MMMM yyyy, HH:mm"
        Me.DateTimeTanggal.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.DateTimeTanggal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimeTanggal.Location = New System.Drawing.Point(96, 8)
        Me.DateTimeTanggal.Name = "DateTimeTanggal"
        Me.DateTimeTanggal.Size = New System.Drawing.Size(272, 21)
        Me.DateTimeTanggal.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(8, 8)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 24)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Tanggal "
        '
        'ButtonHapus
        '
        Me.ButtonHapus.BackColor = System.Drawing.Color.SlateGray
        Me.ButtonHapus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonHapus.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonHapus.ForeColor = System.Drawing.Color.White
        Me.ButtonHapus.Location = New System.Drawing.Point(616, 360)
        Me.ButtonHapus.Name = "ButtonHapus"
        Me.ButtonHapus.Size = New System.Drawing.Size(120, 32)
        Me.ButtonHapus.TabIndex = 12
        Me.ButtonHapus.Text = "Ulang"
        Me.ButtonHapus.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonHapus.UseVisualStyleBackColor = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.SlateGray
        Me.ButtonCancel.Enabled = False
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonCancel.ForeColor = System.Drawing.Color.White
        Me.ButtonCancel.Location = New System.Drawing.Point(616, 360)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(120, 32)
        Me.ButtonCancel.TabIndex = 14
        Me.ButtonCancel.Text = "Batal"
        Me.ButtonCancel.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCancel.UseVisualStyleBackColor = False
        Me.ButtonCancel.Visible = False
        '
        'ButtonMasuk
        '
        Me.ButtonMasuk.BackColor = System.Drawing.Color.SlateGray
        Me.ButtonMasuk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMasuk.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonMasuk.ForeColor = System.Drawing.Color.White
        Me.ButtonMasuk.Location = New System.Drawing.Point(488, 360)
        Me.ButtonMasuk.Name = "ButtonMasuk"
        Me.ButtonMasuk.Size = New System.Drawing.Size(120, 32)
        Me.ButtonMasuk.TabIndex = 11
        Me.ButtonMasuk.Text = "Simpan"
        Me.ButtonMasuk.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonMasuk.UseVisualStyleBackColor = False
        '
        'ButtonUpdate
        '
        Me.ButtonUpdate.BackColor = System.Drawing.Color.SlateGray
        Me.ButtonUpdate.Enabled = False
        Me.ButtonUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonUpdate.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold)
        Me.ButtonUpdate.ForeColor = System.Drawing.Color.White
        Me.ButtonUpdate.Location = New System.Drawing.Point(488, 360)
        Me.ButtonUpdate.Name = "ButtonUpdate"
        Me.ButtonUpdate.Size = New System.Drawing.Size(120, 32)
        Me.ButtonUpdate.TabIndex = 13
        Me.ButtonUpdate.Text = "Ubah"
        Me.ButtonUpdate.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonUpdate.UseVisualStyleBackColor = False
        Me.ButtonUpdate.Visible = False
        '
        'PanelInput
        '
        Me.PanelInput.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelInput.Controls.Add(Me.ComboKategori)
        Me.PanelInput.Controls.Add(Me.Label10)
        Me.PanelInput.Controls.Add(Me.ComboGudang)
        Me.PanelInput.Controls.Add(Me.PanelInfo)
        Me.PanelInput.Controls.Add(Me.Label17)
        Me.PanelInput.Controls.Add(Me.LabelEditMode)
        Me.PanelInput.Controls.Add(Me.TextNoStokRusak)
        Me.PanelInput.Controls.Add(Me.DateTimeTanggal)
        Me.PanelInput.Controls.Add(Me.Label14)
        Me.PanelInput.Controls.Add(Me.DataGridStokRusak)
        Me.PanelInput.Controls.Add(Me.ButtonHapus)
        Me.PanelInput.Controls.Add(Me.ButtonCancel)
        Me.PanelInput.Controls.Add(Me.ButtonMasuk)
        Me.PanelInput.Controls.Add(Me.ButtonUpdate)
        Me.PanelInput.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelInput.Location = New System.Drawing.Point(8, 40)
        Me.PanelInput.Name = "PanelInput"
        Me.PanelInput.Size = New System.Drawing.Size(744, 400)
        Me.PanelInput.TabIndex = 0
        '
        'ComboKategori
        '
        Me.ComboKategori.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboKategori.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboKategori.ItemHeight = 15
        Me.ComboKategori.Location = New System.Drawing.Point(96, 56)
        Me.ComboKategori.Name = "ComboKategori"
        Me.ComboKategori.Size = New System.Drawing.Size(272, 23)
        Me.ComboKategori.TabIndex = 2
        '
        'DataGridStokRusak
        '
        Me.DataGridStokRusak.AllowSorting = False
        Me.DataGridStokRusak.AlternatingBackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridStokRusak.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridStokRusak.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridStokRusak.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridStokRusak.CaptionBackColor = System.Drawing.Color.DarkKhaki
        Me.DataGridStokRusak.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridStokRusak.CaptionVisible = False
        Me.DataGridStokRusak.DataMember = ""
        Me.DataGridStokRusak.FlatMode = True
        Me.DataGridStokRusak.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.DataGridStokRusak.ForeColor = System.Drawing.Color.Black
        Me.DataGridStokRusak.GridLineColor = System.Drawing.Color.Silver
        Me.DataGridStokRusak.HeaderBackColor = System.Drawing.Color.Black
        Me.DataGridStokRusak.HeaderFont = New System.Drawing.Font("Arial", 8.25!)
        Me.DataGridStokRusak.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridStokRusak.LinkColor = System.Drawing.Color.DarkSlateBlue
        Me.DataGridStokRusak.Location = New System.Drawing.Point(8, 88)
        Me.DataGridStokRusak.Name = "DataGridStokRusak"
        Me.DataGridStokRusak.ParentRowsBackColor = System.Drawing.Color.LightGray
        Me.DataGridStokRusak.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataGridStokRusak.SelectionBackColor = System.Drawing.Color.Firebrick
        Me.DataGridStokRusak.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridStokRusak.Size = New System.Drawing.Size(728, 264)
        Me.DataGridStokRusak.TabIndex = 3
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(608, 8)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(136, 24)
        Me.Label39.TabIndex = 1048
        Me.Label39.Text = "Stok Rusak"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(528, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(224, 40)
        Me.Label47.TabIndex = 1047
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FormStokRusak
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(761, 450)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.ButtonLihatTab)
        Me.Controls.Add(Me.ButtonInputTab)
        Me.Controls.Add(Me.PanelInput)
        Me.Controls.Add(Me.PanelLihat)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormStokRusak"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pengurangan Stok"
        CType(Me.DataGridDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridLihat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLihat.ResumeLayout(False)
        Me.PanelLihat.PerformLayout()
        Me.PanelInfo.ResumeLayout(False)
        Me.PanelInfo.PerformLayout()
        Me.PanelInput.ResumeLayout(False)
        Me.PanelInput.PerformLayout()
        CType(Me.DataGridStokRusak, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
