Partial Class FormBarang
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

    Friend WithEvents PanelStok As System.Windows.Forms.Panel
    Friend WithEvents DataGridBarang As MyDataGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents TextCariNama As System.Windows.Forms.TextBox
    Friend WithEvents ComboCariGudang As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents CBKosong As System.Windows.Forms.CheckBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormBarang))
        Me.PanelStok = New System.Windows.Forms.Panel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.CBKosong = New System.Windows.Forms.CheckBox
        Me.TextCariNama = New System.Windows.Forms.TextBox
        Me.ComboCariGudang = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.DataGridBarang = New NorroRel.MyDataGrid
        Me.PanelStok.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridBarang, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelStok
        '
        Me.PanelStok.BackColor = System.Drawing.Color.White
        Me.PanelStok.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelStok.Controls.Add(Me.GroupBox2)
        Me.PanelStok.Controls.Add(Me.DataGridBarang)
        Me.PanelStok.ForeColor = System.Drawing.Color.Black
        Me.PanelStok.Location = New System.Drawing.Point(8, 8)
        Me.PanelStok.Name = "PanelStok"
        Me.PanelStok.Size = New System.Drawing.Size(755, 403)
        Me.PanelStok.TabIndex = 413
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CBKosong)
        Me.GroupBox2.Controls.Add(Me.TextCariNama)
        Me.GroupBox2.Controls.Add(Me.ComboCariGudang)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label17)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupBox2.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox2.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(738, 48)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        '
        'CBKosong
        '
        Me.CBKosong.AutoSize = True
        Me.CBKosong.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBKosong.Location = New System.Drawing.Point(360, 16)
        Me.CBKosong.Name = "CBKosong"
        Me.CBKosong.Size = New System.Drawing.Size(88, 18)
        Me.CBKosong.TabIndex = 477
        Me.CBKosong.Text = "Empty Item"
        Me.CBKosong.UseVisualStyleBackColor = True
        '
        'TextCariNama
        '
        Me.TextCariNama.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextCariNama.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCariNama.Location = New System.Drawing.Point(144, 17)
        Me.TextCariNama.Name = "TextCariNama"
        Me.TextCariNama.Size = New System.Drawing.Size(204, 26)
        Me.TextCariNama.TabIndex = 472
        '
        'ComboCariGudang
        '
        Me.ComboCariGudang.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboCariGudang.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboCariGudang.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboCariGudang.ForeColor = System.Drawing.Color.Black
        Me.ComboCariGudang.ItemHeight = 18
        Me.ComboCariGudang.Location = New System.Drawing.Point(144, 56)
        Me.ComboCariGudang.Name = "ComboCariGudang"
        Me.ComboCariGudang.Size = New System.Drawing.Size(204, 26)
        Me.ComboCariGudang.TabIndex = 474
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(7, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(103, 21)
        Me.Label8.TabIndex = 476
        Me.Label8.Text = "Warehouse"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 17)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(132, 24)
        Me.Label17.TabIndex = 475
        Me.Label17.Text = "Barcode/Item"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(617, 424)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(136, 24)
        Me.Label39.TabIndex = 1050
        Me.Label39.Text = "Inventory"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(537, 416)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(224, 40)
        Me.Label47.TabIndex = 1049
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DataGridBarang
        '
        Me.DataGridBarang.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridBarang.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridBarang.CaptionBackColor = System.Drawing.Color.Orange
        Me.DataGridBarang.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridBarang.CaptionText = "Saldo Barang & Harga"
        Me.DataGridBarang.CaptionVisible = False
        Me.DataGridBarang.DataMember = ""
        Me.DataGridBarang.FlatMode = True
        Me.DataGridBarang.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGridBarang.ForeColor = System.Drawing.Color.Black
        Me.DataGridBarang.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridBarang.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridBarang.Location = New System.Drawing.Point(8, 56)
        Me.DataGridBarang.Name = "DataGridBarang"
        Me.DataGridBarang.ReadOnly = True
        Me.DataGridBarang.Size = New System.Drawing.Size(738, 338)
        Me.DataGridBarang.TabIndex = 10
        '
        'FormBarang
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(770, 466)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.PanelStok)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormBarang"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Inventory"
        Me.PanelStok.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridBarang, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
