<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCariBarang
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCariBarang))
        Me.DataGrid1 = New MyDataGrid
        Me.TextBarang = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.PanelBaru = New System.Windows.Forms.Panel
        Me.ComboGrup = New System.Windows.Forms.ComboBox
        Me.ComboUnit = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ButtonSimpan = New System.Windows.Forms.Button
        Me.ComboTipe = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextMerk = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.TextNama = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextKode = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelLihat = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.CBOutOfOrderCari = New System.Windows.Forms.CheckBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TextIndukIDCari = New System.Windows.Forms.TextBox
        Me.CBJualCari = New System.Windows.Forms.CheckBox
        Me.CBResepCari = New System.Windows.Forms.CheckBox
        Me.CBOpenCari = New System.Windows.Forms.CheckBox
        Me.CBInventoryCari = New System.Windows.Forms.CheckBox
        Me.CBAktifCari = New System.Windows.Forms.CheckBox
        Me.CBPaketCari = New System.Windows.Forms.CheckBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.LabelJudul = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.CBRecipe = New System.Windows.Forms.ComboBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.CBOp = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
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
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBaru.SuspendLayout()
        Me.PanelLihat.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGrid1
        '
        Me.DataGrid1.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGrid1.CaptionBackColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGrid1.CaptionText = "Barang"
        Me.DataGrid1.CaptionVisible = False
        Me.DataGrid1.DataMember = ""
        Me.DataGrid1.FlatMode = True
        Me.DataGrid1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGrid1.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGrid1.Location = New System.Drawing.Point(0, 72)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.EnterIsTab = False
        Me.DataGrid1.Size = New System.Drawing.Size(776, 264)
        Me.DataGrid1.TabIndex = 1
        '
        'TextBarang
        '
        Me.TextBarang.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBarang.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextBarang.Location = New System.Drawing.Point(8, 24)
        Me.TextBarang.Name = "TextBarang"
        Me.TextBarang.Size = New System.Drawing.Size(312, 22)
        Me.TextBarang.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.Label12.Location = New System.Drawing.Point(8, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 16)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Name / Description"
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextBox1.Location = New System.Drawing.Point(376, 352)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(240, 22)
        Me.TextBox1.TabIndex = 414
        Me.TextBox1.Visible = False
        '
        'PanelBaru
        '
        Me.PanelBaru.Controls.Add(Me.ComboGrup)
        Me.PanelBaru.Controls.Add(Me.ComboUnit)
        Me.PanelBaru.Controls.Add(Me.Label4)
        Me.PanelBaru.Controls.Add(Me.ButtonSimpan)
        Me.PanelBaru.Controls.Add(Me.ComboTipe)
        Me.PanelBaru.Controls.Add(Me.Label18)
        Me.PanelBaru.Controls.Add(Me.Label3)
        Me.PanelBaru.Controls.Add(Me.TextMerk)
        Me.PanelBaru.Controls.Add(Me.Label32)
        Me.PanelBaru.Controls.Add(Me.TextNama)
        Me.PanelBaru.Controls.Add(Me.Label2)
        Me.PanelBaru.Controls.Add(Me.TextKode)
        Me.PanelBaru.Controls.Add(Me.Label1)
        Me.PanelBaru.Location = New System.Drawing.Point(8, 8)
        Me.PanelBaru.Name = "PanelBaru"
        Me.PanelBaru.Size = New System.Drawing.Size(520, 224)
        Me.PanelBaru.TabIndex = 10
        Me.PanelBaru.Visible = False
        '
        'ComboGrup
        '
        Me.ComboGrup.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboGrup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboGrup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboGrup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboGrup.Location = New System.Drawing.Point(80, 112)
        Me.ComboGrup.Name = "ComboGrup"
        Me.ComboGrup.Size = New System.Drawing.Size(336, 22)
        Me.ComboGrup.TabIndex = 15
        '
        'ComboUnit
        '
        Me.ComboUnit.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboUnit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboUnit.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboUnit.Location = New System.Drawing.Point(80, 136)
        Me.ComboUnit.Name = "ComboUnit"
        Me.ComboUnit.Size = New System.Drawing.Size(336, 22)
        Me.ComboUnit.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.DimGray
        Me.Label4.Location = New System.Drawing.Point(0, 136)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 16)
        Me.Label4.TabIndex = 182
        Me.Label4.Text = "Unit"
        '
        'ButtonSimpan
        '
        Me.ButtonSimpan.BackColor = System.Drawing.Color.Black
        Me.ButtonSimpan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSimpan.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonSimpan.ForeColor = System.Drawing.Color.White
        Me.ButtonSimpan.Location = New System.Drawing.Point(80, 168)
        Me.ButtonSimpan.Name = "ButtonSimpan"
        Me.ButtonSimpan.Size = New System.Drawing.Size(336, 24)
        Me.ButtonSimpan.TabIndex = 17
        Me.ButtonSimpan.Text = "Simpan"
        Me.ButtonSimpan.UseVisualStyleBackColor = False
        '
        'ComboTipe
        '
        Me.ComboTipe.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboTipe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTipe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboTipe.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboTipe.ItemHeight = 18
        Me.ComboTipe.Items.AddRange(New Object() {"BARANG", "JASA"})
        Me.ComboTipe.Location = New System.Drawing.Point(80, 8)
        Me.ComboTipe.Name = "ComboTipe"
        Me.ComboTipe.Size = New System.Drawing.Size(336, 26)
        Me.ComboTipe.TabIndex = 11
        Me.ComboTipe.TabStop = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
        Me.Label18.ForeColor = System.Drawing.Color.DimGray
        Me.Label18.Location = New System.Drawing.Point(0, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(96, 24)
        Me.Label18.TabIndex = 179
        Me.Label18.Text = "Tipe"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(0, 112)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 178
        Me.Label3.Text = "Grup"
        '
        'TextMerk
        '
        Me.TextMerk.BackColor = System.Drawing.Color.WhiteSmoke
        Me.TextMerk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TextMerk.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextMerk.Location = New System.Drawing.Point(80, 88)
        Me.TextMerk.Name = "TextMerk"
        Me.TextMerk.Size = New System.Drawing.Size(336, 22)
        Me.TextMerk.TabIndex = 14
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label32.ForeColor = System.Drawing.Color.DimGray
        Me.Label32.Location = New System.Drawing.Point(0, 88)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(80, 16)
        Me.Label32.TabIndex = 177
        Me.Label32.Text = "Merk"
        '
        'TextNama
        '
        Me.TextNama.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNama.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextNama.Location = New System.Drawing.Point(80, 64)
        Me.TextNama.Name = "TextNama"
        Me.TextNama.Size = New System.Drawing.Size(336, 22)
        Me.TextNama.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(0, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 16)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Nama"
        '
        'TextKode
        '
        Me.TextKode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextKode.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextKode.Location = New System.Drawing.Point(80, 40)
        Me.TextKode.Name = "TextKode"
        Me.TextKode.Size = New System.Drawing.Size(336, 22)
        Me.TextKode.TabIndex = 12
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DimGray
        Me.Label1.Location = New System.Drawing.Point(0, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Kode"
        '
        'PanelLihat
        '
        Me.PanelLihat.Controls.Add(Me.CBRecipe)
        Me.PanelLihat.Controls.Add(Me.Label35)
        Me.PanelLihat.Controls.Add(Me.CBOp)
        Me.PanelLihat.Controls.Add(Me.Label5)
        Me.PanelLihat.Controls.Add(Me.CBInv)
        Me.PanelLihat.Controls.Add(Me.Label33)
        Me.PanelLihat.Controls.Add(Me.CBPacket)
        Me.PanelLihat.Controls.Add(Me.Label34)
        Me.PanelLihat.Controls.Add(Me.CBOut)
        Me.PanelLihat.Controls.Add(Me.Label29)
        Me.PanelLihat.Controls.Add(Me.CBSales)
        Me.PanelLihat.Controls.Add(Me.Label23)
        Me.PanelLihat.Controls.Add(Me.CBActive)
        Me.PanelLihat.Controls.Add(Me.Label22)
        Me.PanelLihat.Controls.Add(Me.TextBarang)
        Me.PanelLihat.Controls.Add(Me.Label12)
        Me.PanelLihat.Controls.Add(Me.DataGrid1)
        Me.PanelLihat.Controls.Add(Me.GroupBox2)
        Me.PanelLihat.Location = New System.Drawing.Point(8, 8)
        Me.PanelLihat.Name = "PanelLihat"
        Me.PanelLihat.Size = New System.Drawing.Size(784, 336)
        Me.PanelLihat.TabIndex = 416
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.Controls.Add(Me.Label28)
        Me.GroupBox2.Controls.Add(Me.CBOutOfOrderCari)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.TextIndukIDCari)
        Me.GroupBox2.Controls.Add(Me.CBJualCari)
        Me.GroupBox2.Controls.Add(Me.CBResepCari)
        Me.GroupBox2.Controls.Add(Me.CBOpenCari)
        Me.GroupBox2.Controls.Add(Me.CBInventoryCari)
        Me.GroupBox2.Controls.Add(Me.CBAktifCari)
        Me.GroupBox2.Controls.Add(Me.CBPaketCari)
        Me.GroupBox2.Enabled = False
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox2.Location = New System.Drawing.Point(464, 72)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(312, 72)
        Me.GroupBox2.TabIndex = 32
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Visible = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Black
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(8, 64)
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
        Me.Label28.Location = New System.Drawing.Point(8, 46)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(115, 2)
        Me.Label28.TabIndex = 463
        '
        'CBOutOfOrderCari
        '
        Me.CBOutOfOrderCari.AutoSize = True
        Me.CBOutOfOrderCari.Enabled = False
        Me.CBOutOfOrderCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBOutOfOrderCari.Location = New System.Drawing.Point(8, 48)
        Me.CBOutOfOrderCari.Name = "CBOutOfOrderCari"
        Me.CBOutOfOrderCari.Size = New System.Drawing.Size(96, 18)
        Me.CBOutOfOrderCari.TabIndex = 462
        Me.CBOutOfOrderCari.TabStop = False
        Me.CBOutOfOrderCari.Text = "Out Of Order"
        Me.CBOutOfOrderCari.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Black
        Me.Label26.Enabled = False
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(8, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(115, 2)
        Me.Label26.TabIndex = 460
        '
        'TextIndukIDCari
        '
        Me.TextIndukIDCari.BackColor = System.Drawing.Color.White
        Me.TextIndukIDCari.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextIndukIDCari.Enabled = False
        Me.TextIndukIDCari.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextIndukIDCari.Location = New System.Drawing.Point(240, 40)
        Me.TextIndukIDCari.Name = "TextIndukIDCari"
        Me.TextIndukIDCari.Size = New System.Drawing.Size(5, 22)
        Me.TextIndukIDCari.TabIndex = 459
        Me.TextIndukIDCari.Visible = False
        '
        'CBJualCari
        '
        Me.CBJualCari.AutoSize = True
        Me.CBJualCari.Enabled = False
        Me.CBJualCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBJualCari.Location = New System.Drawing.Point(8, 28)
        Me.CBJualCari.Name = "CBJualCari"
        Me.CBJualCari.Size = New System.Drawing.Size(45, 18)
        Me.CBJualCari.TabIndex = 176
        Me.CBJualCari.TabStop = False
        Me.CBJualCari.Text = "Sale"
        Me.CBJualCari.UseVisualStyleBackColor = True
        '
        'CBResepCari
        '
        Me.CBResepCari.AutoSize = True
        Me.CBResepCari.Enabled = False
        Me.CBResepCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBResepCari.Location = New System.Drawing.Point(240, 8)
        Me.CBResepCari.Name = "CBResepCari"
        Me.CBResepCari.Size = New System.Drawing.Size(59, 18)
        Me.CBResepCari.TabIndex = 8
        Me.CBResepCari.TabStop = False
        Me.CBResepCari.Text = "Recipe"
        Me.CBResepCari.UseVisualStyleBackColor = True
        '
        'CBOpenCari
        '
        Me.CBOpenCari.AutoSize = True
        Me.CBOpenCari.Enabled = False
        Me.CBOpenCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBOpenCari.Location = New System.Drawing.Point(143, 48)
        Me.CBOpenCari.Name = "CBOpenCari"
        Me.CBOpenCari.Size = New System.Drawing.Size(83, 18)
        Me.CBOpenCari.TabIndex = 6
        Me.CBOpenCari.TabStop = False
        Me.CBOpenCari.Text = "Open Item"
        Me.CBOpenCari.UseVisualStyleBackColor = True
        '
        'CBInventoryCari
        '
        Me.CBInventoryCari.AutoSize = True
        Me.CBInventoryCari.Enabled = False
        Me.CBInventoryCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBInventoryCari.Location = New System.Drawing.Point(143, 28)
        Me.CBInventoryCari.Name = "CBInventoryCari"
        Me.CBInventoryCari.Size = New System.Drawing.Size(76, 18)
        Me.CBInventoryCari.TabIndex = 5
        Me.CBInventoryCari.TabStop = False
        Me.CBInventoryCari.Text = "Inventory"
        Me.CBInventoryCari.UseVisualStyleBackColor = True
        '
        'CBAktifCari
        '
        Me.CBAktifCari.AutoSize = True
        Me.CBAktifCari.Checked = True
        Me.CBAktifCari.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBAktifCari.Enabled = False
        Me.CBAktifCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBAktifCari.Location = New System.Drawing.Point(8, 8)
        Me.CBAktifCari.Name = "CBAktifCari"
        Me.CBAktifCari.Size = New System.Drawing.Size(57, 18)
        Me.CBAktifCari.TabIndex = 4
        Me.CBAktifCari.TabStop = False
        Me.CBAktifCari.Text = "Active"
        Me.CBAktifCari.UseVisualStyleBackColor = True
        '
        'CBPaketCari
        '
        Me.CBPaketCari.AutoSize = True
        Me.CBPaketCari.Enabled = False
        Me.CBPaketCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBPaketCari.Location = New System.Drawing.Point(143, 8)
        Me.CBPaketCari.Name = "CBPaketCari"
        Me.CBPaketCari.Size = New System.Drawing.Size(60, 18)
        Me.CBPaketCari.TabIndex = 3
        Me.CBPaketCari.TabStop = False
        Me.CBPaketCari.Text = "Packet"
        Me.CBPaketCari.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextBox2.Location = New System.Drawing.Point(376, 376)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(240, 22)
        Me.TextBox2.TabIndex = 417
        Me.TextBox2.Visible = False
        '
        'LabelJudul
        '
        Me.LabelJudul.BackColor = System.Drawing.Color.White
        Me.LabelJudul.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelJudul.ForeColor = System.Drawing.Color.Black
        Me.LabelJudul.Location = New System.Drawing.Point(112, 360)
        Me.LabelJudul.Name = "LabelJudul"
        Me.LabelJudul.Size = New System.Drawing.Size(248, 24)
        Me.LabelJudul.TabIndex = 1044
        Me.LabelJudul.Text = "Inventory"
        Me.LabelJudul.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(149, 201, 63)
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(8, 352)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(360, 40)
        Me.Label47.TabIndex = 1043
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CBRecipe
        '
        Me.CBRecipe.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBRecipe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBRecipe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBRecipe.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBRecipe.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBRecipe.Location = New System.Drawing.Point(712, 0)
        Me.CBRecipe.Name = "CBRecipe"
        Me.CBRecipe.Size = New System.Drawing.Size(64, 22)
        Me.CBRecipe.TabIndex = 492
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label35.ForeColor = System.Drawing.Color.DimGray
        Me.Label35.Location = New System.Drawing.Point(632, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(80, 16)
        Me.Label35.TabIndex = 493
        Me.Label35.Text = "Recipe"
        '
        'CBOp
        '
        Me.CBOp.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBOp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBOp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBOp.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBOp.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBOp.Location = New System.Drawing.Point(560, 48)
        Me.CBOp.Name = "CBOp"
        Me.CBOp.Size = New System.Drawing.Size(64, 22)
        Me.CBOp.TabIndex = 491
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.DimGray
        Me.Label5.Location = New System.Drawing.Point(480, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 490
        Me.Label5.Text = "Open Item"
        '
        'CBInv
        '
        Me.CBInv.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBInv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBInv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBInv.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBInv.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBInv.Location = New System.Drawing.Point(560, 24)
        Me.CBInv.Name = "CBInv"
        Me.CBInv.Size = New System.Drawing.Size(64, 22)
        Me.CBInv.TabIndex = 489
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label33.ForeColor = System.Drawing.Color.DimGray
        Me.Label33.Location = New System.Drawing.Point(480, 24)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 16)
        Me.Label33.TabIndex = 488
        Me.Label33.Text = "Inventory"
        '
        'CBPacket
        '
        Me.CBPacket.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBPacket.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBPacket.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBPacket.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBPacket.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBPacket.Location = New System.Drawing.Point(560, 0)
        Me.CBPacket.Name = "CBPacket"
        Me.CBPacket.Size = New System.Drawing.Size(64, 22)
        Me.CBPacket.TabIndex = 486
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label34.ForeColor = System.Drawing.Color.DimGray
        Me.Label34.Location = New System.Drawing.Point(480, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 16)
        Me.Label34.TabIndex = 487
        Me.Label34.Text = "Packet"
        '
        'CBOut
        '
        Me.CBOut.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBOut.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBOut.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBOut.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBOut.Location = New System.Drawing.Point(408, 48)
        Me.CBOut.Name = "CBOut"
        Me.CBOut.Size = New System.Drawing.Size(64, 22)
        Me.CBOut.TabIndex = 485
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label29.ForeColor = System.Drawing.Color.DimGray
        Me.Label29.Location = New System.Drawing.Point(328, 48)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(80, 16)
        Me.Label29.TabIndex = 484
        Me.Label29.Text = "Out of Order"
        '
        'CBSales
        '
        Me.CBSales.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBSales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBSales.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBSales.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBSales.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBSales.Location = New System.Drawing.Point(408, 24)
        Me.CBSales.Name = "CBSales"
        Me.CBSales.Size = New System.Drawing.Size(64, 22)
        Me.CBSales.TabIndex = 483
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label23.ForeColor = System.Drawing.Color.DimGray
        Me.Label23.Location = New System.Drawing.Point(328, 24)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 16)
        Me.Label23.TabIndex = 482
        Me.Label23.Text = "Sales"
        '
        'CBActive
        '
        Me.CBActive.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBActive.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBActive.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBActive.Location = New System.Drawing.Point(408, 0)
        Me.CBActive.Name = "CBActive"
        Me.CBActive.Size = New System.Drawing.Size(64, 22)
        Me.CBActive.TabIndex = 480
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(328, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 16)
        Me.Label22.TabIndex = 481
        Me.Label22.Text = "Active"
        '
        'FormCariBarang
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(790, 398)
        Me.Controls.Add(Me.LabelJudul)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.PanelLihat)
        Me.Controls.Add(Me.PanelBaru)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormCariBarang"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inventory"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBaru.ResumeLayout(False)
        Me.PanelBaru.PerformLayout()
        Me.PanelLihat.ResumeLayout(False)
        Me.PanelLihat.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CBRecipe As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents CBOp As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CBInv As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents CBPacket As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents CBOut As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CBSales As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents CBActive As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents CBOutOfOrderCari As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents TextIndukIDCari As System.Windows.Forms.TextBox
    Friend WithEvents CBJualCari As System.Windows.Forms.CheckBox
    Friend WithEvents CBResepCari As System.Windows.Forms.CheckBox
    Friend WithEvents CBOpenCari As System.Windows.Forms.CheckBox
    Friend WithEvents CBInventoryCari As System.Windows.Forms.CheckBox
    Friend WithEvents CBAktifCari As System.Windows.Forms.CheckBox
    Friend WithEvents CBPaketCari As System.Windows.Forms.CheckBox
    Friend WithEvents LabelJudul As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents PanelBaru As System.Windows.Forms.Panel
    Friend WithEvents TextNama As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextKode As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboTipe As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboGrup As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextMerk As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents ButtonSimpan As System.Windows.Forms.Button
    Friend WithEvents PanelLihat As System.Windows.Forms.Panel
    Friend WithEvents ComboUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGrid1 As MyDataGrid
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBarang As System.Windows.Forms.TextBox
End Class
