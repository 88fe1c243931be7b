<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCariResep
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DataGrid1 = New System.Windows.Forms.DataGrid
        Me.TextBarang = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.LabelJudul = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.PanelBaru = New System.Windows.Forms.Panel
        Me.ComboUnit = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ButtonSimpan = New System.Windows.Forms.Button
        Me.ComboTipe = New System.Windows.Forms.ComboBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.ComboGrup = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextMerk = New System.Windows.Forms.ComboBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.TextNama = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextKode = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PanelLihat = New System.Windows.Forms.Panel
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.LabelRetail = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelBaru.SuspendLayout()
        Me.PanelLihat.SuspendLayout()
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
        Me.DataGrid1.Location = New System.Drawing.Point(0, 24)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.ReadOnly = True
        Me.DataGrid1.Size = New System.Drawing.Size(776, 256)
        Me.DataGrid1.TabIndex = 1
        '
        'TextBarang
        '
        Me.TextBarang.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBarang.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextBarang.Location = New System.Drawing.Point(136, 0)
        Me.TextBarang.Name = "TextBarang"
        Me.TextBarang.Size = New System.Drawing.Size(304, 22)
        Me.TextBarang.TabIndex = 0
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(120, 16)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "Nama / Nama Lain"
        '
        'LabelJudul
        '
        Me.LabelJudul.BackColor = System.Drawing.Color.White
        Me.LabelJudul.Font = New System.Drawing.Font("Verdana", 14.25!)
        Me.LabelJudul.ForeColor = System.Drawing.Color.DarkGray
        Me.LabelJudul.Location = New System.Drawing.Point(120, 328)
        Me.LabelJudul.Name = "LabelJudul"
        Me.LabelJudul.Size = New System.Drawing.Size(168, 24)
        Me.LabelJudul.TabIndex = 410
        Me.LabelJudul.Text = "R e s e p"
        Me.LabelJudul.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextBox1.Location = New System.Drawing.Point(456, 0)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(16, 22)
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
        Me.PanelLihat.Controls.Add(Me.TextBox2)
        Me.PanelLihat.Controls.Add(Me.TextBox1)
        Me.PanelLihat.Controls.Add(Me.TextBarang)
        Me.PanelLihat.Controls.Add(Me.Label12)
        Me.PanelLihat.Controls.Add(Me.DataGrid1)
        Me.PanelLihat.Location = New System.Drawing.Point(8, 8)
        Me.PanelLihat.Name = "PanelLihat"
        Me.PanelLihat.Size = New System.Drawing.Size(784, 280)
        Me.PanelLihat.TabIndex = 416
        '
        'TextBox2
        '
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextBox2.Location = New System.Drawing.Point(472, 0)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(16, 22)
        Me.TextBox2.TabIndex = 417
        Me.TextBox2.Visible = False
        '
        'LabelRetail
        '
        Me.LabelRetail.BackColor = System.Drawing.Color.Transparent
        Me.LabelRetail.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelRetail.ForeColor = System.Drawing.Color.DimGray
        Me.LabelRetail.Location = New System.Drawing.Point(688, 296)
        Me.LabelRetail.Name = "LabelRetail"
        Me.LabelRetail.Size = New System.Drawing.Size(96, 24)
        Me.LabelRetail.TabIndex = 417
        Me.LabelRetail.Text = "Retail"
        Me.LabelRetail.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelRetail.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label5.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label5.Location = New System.Drawing.Point(8, 296)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(288, 64)
        Me.Label5.TabIndex = 1040
        Me.Label5.Text = "NorroRel"
        '
        'FormCariResep
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(790, 366)
        Me.Controls.Add(Me.LabelJudul)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.LabelRetail)
        Me.Controls.Add(Me.PanelLihat)
        Me.Controls.Add(Me.PanelBaru)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.Name = "FormCariResep"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Data Resep"
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelBaru.ResumeLayout(False)
        Me.PanelBaru.PerformLayout()
        Me.PanelLihat.ResumeLayout(False)
        Me.PanelLihat.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents LabelRetail As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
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
    Friend WithEvents DataGrid1 As System.Windows.Forms.DataGrid
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBarang As System.Windows.Forms.TextBox
    Friend WithEvents LabelJudul As System.Windows.Forms.Label
End Class
