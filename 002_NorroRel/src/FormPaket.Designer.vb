<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPaket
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

    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextCari As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CBActive As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents LabelNama As System.Windows.Forms.Label
    Friend WithEvents ComboPaket As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonRepeat As System.Windows.Forms.Button
    Friend WithEvents ButtonLihat As System.Windows.Forms.Button
    Friend WithEvents ButtonBuat As System.Windows.Forms.Button
    Friend WithEvents PanelBuat As System.Windows.Forms.Panel
    Friend WithEvents LabelEditProgram As System.Windows.Forms.Label
    Friend WithEvents TextNomorPO As System.Windows.Forms.TextBox
    Friend WithEvents DataGridPaket As NorroRel.MyDataGrid
    Friend WithEvents ButtonHapus As System.Windows.Forms.Button
    Friend WithEvents ButtonMasuk As System.Windows.Forms.Button
    Friend WithEvents ButtonBatal As System.Windows.Forms.Button
    Friend WithEvents ButtonUbahProgram As System.Windows.Forms.Button
    Friend WithEvents PanelLihat As System.Windows.Forms.Panel
    Friend WithEvents TextPOID As System.Windows.Forms.TextBox
    Friend WithEvents DataGridPaketDetail As MyDataGrid
    Friend WithEvents DataGridPaketLihat As MyDataGrid
    Friend WithEvents ButtonEdit As System.Windows.Forms.Button
    Friend WithEvents ButtonDeleteEstimasi As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPaket))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.ButtonLihat = New System.Windows.Forms.Button
        Me.ButtonBuat = New System.Windows.Forms.Button
        Me.PanelBuat = New System.Windows.Forms.Panel
        Me.ComboPaket = New System.Windows.Forms.ComboBox
        Me.LabelNama = New System.Windows.Forms.Label
        Me.TextNomorPO = New System.Windows.Forms.TextBox
        Me.LabelEditProgram = New System.Windows.Forms.Label
        Me.DataGridPaket = New NorroRel.MyDataGrid
        Me.ButtonHapus = New System.Windows.Forms.Button
        Me.ButtonBatal = New System.Windows.Forms.Button
        Me.ButtonMasuk = New System.Windows.Forms.Button
        Me.ButtonUbahProgram = New System.Windows.Forms.Button
        Me.PanelLihat = New System.Windows.Forms.Panel
        Me.CBActive = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextCari = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ButtonRepeat = New System.Windows.Forms.Button
        Me.TextPOID = New System.Windows.Forms.TextBox
        Me.DataGridPaketDetail = New MyDataGrid
        Me.DataGridPaketLihat = New MyDataGrid
        Me.ButtonEdit = New System.Windows.Forms.Button
        Me.ButtonDeleteEstimasi = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.PanelBuat.SuspendLayout()
        CType(Me.DataGridPaket, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLihat.SuspendLayout()
        CType(Me.DataGridPaketDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridPaketLihat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonLihat
        '
        Me.ButtonLihat.BackColor = System.Drawing.Color.White
        Me.ButtonLihat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLihat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLihat.ForeColor = System.Drawing.Color.Silver
        Me.ButtonLihat.Location = New System.Drawing.Point(160, 24)
        Me.ButtonLihat.Name = "ButtonLihat"
        Me.ButtonLihat.Size = New System.Drawing.Size(160, 32)
        Me.ButtonLihat.TabIndex = 103
        Me.ButtonLihat.Text = "Data (F2)"
        Me.ButtonLihat.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonLihat.UseVisualStyleBackColor = False
        '
        'ButtonBuat
        '
        Me.ButtonBuat.BackColor = System.Drawing.Color.Black
        Me.ButtonBuat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBuat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBuat.ForeColor = System.Drawing.Color.White
        Me.ButtonBuat.Location = New System.Drawing.Point(8, 24)
        Me.ButtonBuat.Name = "ButtonBuat"
        Me.ButtonBuat.Size = New System.Drawing.Size(152, 32)
        Me.ButtonBuat.TabIndex = 102
        Me.ButtonBuat.Text = "Input (F1)"
        Me.ButtonBuat.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBuat.UseVisualStyleBackColor = False
        '
        'PanelBuat
        '
        Me.PanelBuat.BackColor = System.Drawing.Color.White
        Me.PanelBuat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBuat.Controls.Add(Me.ComboPaket)
        Me.PanelBuat.Controls.Add(Me.LabelNama)
        Me.PanelBuat.Controls.Add(Me.TextNomorPO)
        Me.PanelBuat.Controls.Add(Me.LabelEditProgram)
        Me.PanelBuat.Controls.Add(Me.DataGridPaket)
        Me.PanelBuat.Controls.Add(Me.ButtonHapus)
        Me.PanelBuat.Controls.Add(Me.ButtonBatal)
        Me.PanelBuat.Controls.Add(Me.ButtonMasuk)
        Me.PanelBuat.Controls.Add(Me.ButtonUbahProgram)
        Me.PanelBuat.Location = New System.Drawing.Point(8, 56)
        Me.PanelBuat.Name = "PanelBuat"
        Me.PanelBuat.Size = New System.Drawing.Size(776, 400)
        Me.PanelBuat.TabIndex = 104
        '
        'ComboPaket
        '
        Me.ComboPaket.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ComboPaket.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPaket.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPaket.ItemHeight = 19
        Me.ComboPaket.Location = New System.Drawing.Point(72, 8)
        Me.ComboPaket.Name = "ComboPaket"
        Me.ComboPaket.Size = New System.Drawing.Size(696, 27)
        Me.ComboPaket.TabIndex = 1
        '
        'LabelNama
        '
        Me.LabelNama.BackColor = System.Drawing.Color.Transparent
        Me.LabelNama.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNama.ForeColor = System.Drawing.Color.Black
        Me.LabelNama.Location = New System.Drawing.Point(8, 8)
        Me.LabelNama.Name = "LabelNama"
        Me.LabelNama.Size = New System.Drawing.Size(72, 21)
        Me.LabelNama.TabIndex = 188
        Me.LabelNama.Text = "Name"
        '
        'TextNomorPO
        '
        Me.TextNomorPO.BackColor = System.Drawing.Color.Silver
        Me.TextNomorPO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNomorPO.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNomorPO.Location = New System.Drawing.Point(504, 8)
        Me.TextNomorPO.Name = "TextNomorPO"
        Me.TextNomorPO.ReadOnly = True
        Me.TextNomorPO.Size = New System.Drawing.Size(88, 27)
        Me.TextNomorPO.TabIndex = 1
        Me.TextNomorPO.TabStop = False
        Me.TextNomorPO.Visible = False
        '
        'LabelEditProgram
        '
        Me.LabelEditProgram.BackColor = System.Drawing.Color.Black
        Me.LabelEditProgram.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEditProgram.ForeColor = System.Drawing.Color.White
        Me.LabelEditProgram.Location = New System.Drawing.Point(8, 352)
        Me.LabelEditProgram.Name = "LabelEditProgram"
        Me.LabelEditProgram.Size = New System.Drawing.Size(232, 40)
        Me.LabelEditProgram.TabIndex = 177
        Me.LabelEditProgram.Text = "Edit Mode"
        Me.LabelEditProgram.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelEditProgram.Visible = False
        '
        'DataGridPaket
        '
        Me.DataGridPaket.AllowSorting = False
        Me.DataGridPaket.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridPaket.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPaket.CaptionVisible = False
        Me.DataGridPaket.DataMember = ""
        Me.DataGridPaket.FlatMode = True
        Me.DataGridPaket.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridPaket.HeaderFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridPaket.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPaket.Location = New System.Drawing.Point(8, 40)
        Me.DataGridPaket.Name = "DataGridPaket"
        Me.DataGridPaket.Size = New System.Drawing.Size(760, 304)
        Me.DataGridPaket.TabIndex = 2
        '
        'ButtonHapus
        '
        Me.ButtonHapus.BackColor = System.Drawing.Color.Black
        Me.ButtonHapus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonHapus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonHapus.ForeColor = System.Drawing.Color.White
        Me.ButtonHapus.Location = New System.Drawing.Point(664, 352)
        Me.ButtonHapus.Name = "ButtonHapus"
        Me.ButtonHapus.Size = New System.Drawing.Size(104, 40)
        Me.ButtonHapus.TabIndex = 4
        Me.ButtonHapus.Text = "Reset"
        Me.ButtonHapus.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonHapus.UseVisualStyleBackColor = False
        '
        'ButtonBatal
        '
        Me.ButtonBatal.BackColor = System.Drawing.Color.Black
        Me.ButtonBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonBatal.Location = New System.Drawing.Point(664, 352)
        Me.ButtonBatal.Name = "ButtonBatal"
        Me.ButtonBatal.Size = New System.Drawing.Size(104, 40)
        Me.ButtonBatal.TabIndex = 10
        Me.ButtonBatal.Text = "Cancel"
        Me.ButtonBatal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBatal.UseVisualStyleBackColor = False
        '
        'ButtonMasuk
        '
        Me.ButtonMasuk.BackColor = System.Drawing.Color.Black
        Me.ButtonMasuk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMasuk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonMasuk.ForeColor = System.Drawing.Color.White
        Me.ButtonMasuk.Location = New System.Drawing.Point(488, 352)
        Me.ButtonMasuk.Name = "ButtonMasuk"
        Me.ButtonMasuk.Size = New System.Drawing.Size(168, 40)
        Me.ButtonMasuk.TabIndex = 3
        Me.ButtonMasuk.Text = "Save"
        Me.ButtonMasuk.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonMasuk.UseVisualStyleBackColor = False
        '
        'ButtonUbahProgram
        '
        Me.ButtonUbahProgram.BackColor = System.Drawing.Color.Black
        Me.ButtonUbahProgram.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonUbahProgram.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonUbahProgram.ForeColor = System.Drawing.Color.White
        Me.ButtonUbahProgram.Location = New System.Drawing.Point(488, 352)
        Me.ButtonUbahProgram.Name = "ButtonUbahProgram"
        Me.ButtonUbahProgram.Size = New System.Drawing.Size(168, 40)
        Me.ButtonUbahProgram.TabIndex = 9
        Me.ButtonUbahProgram.Text = "Update"
        Me.ButtonUbahProgram.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonUbahProgram.UseVisualStyleBackColor = False
        '
        'PanelLihat
        '
        Me.PanelLihat.BackColor = System.Drawing.Color.White
        Me.PanelLihat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLihat.Controls.Add(Me.CBActive)
        Me.PanelLihat.Controls.Add(Me.Label22)
        Me.PanelLihat.Controls.Add(Me.TextCari)
        Me.PanelLihat.Controls.Add(Me.Label12)
        Me.PanelLihat.Controls.Add(Me.ButtonRepeat)
        Me.PanelLihat.Controls.Add(Me.TextPOID)
        Me.PanelLihat.Controls.Add(Me.DataGridPaketDetail)
        Me.PanelLihat.Controls.Add(Me.DataGridPaketLihat)
        Me.PanelLihat.Controls.Add(Me.ButtonEdit)
        Me.PanelLihat.Controls.Add(Me.ButtonDeleteEstimasi)
        Me.PanelLihat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLihat.Location = New System.Drawing.Point(8, 56)
        Me.PanelLihat.Name = "PanelLihat"
        Me.PanelLihat.Size = New System.Drawing.Size(776, 400)
        Me.PanelLihat.TabIndex = 105
        Me.PanelLihat.Visible = False
        '
        'CBActive
        '
        Me.CBActive.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CBActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBActive.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CBActive.Items.AddRange(New Object() {"", "YES", "NO"})
        Me.CBActive.Location = New System.Drawing.Point(584, 8)
        Me.CBActive.Name = "CBActive"
        Me.CBActive.Size = New System.Drawing.Size(64, 22)
        Me.CBActive.TabIndex = 467
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label22.ForeColor = System.Drawing.Color.DimGray
        Me.Label22.Location = New System.Drawing.Point(536, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 16)
        Me.Label22.TabIndex = 468
        Me.Label22.Text = "Active"
        '
        'TextCari
        '
        Me.TextCari.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextCari.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCari.Location = New System.Drawing.Point(112, 8)
        Me.TextCari.Name = "TextCari"
        Me.TextCari.Size = New System.Drawing.Size(376, 22)
        Me.TextCari.TabIndex = 52
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 8)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 16)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "Search Name"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonRepeat
        '
        Me.ButtonRepeat.BackColor = System.Drawing.Color.Black
        Me.ButtonRepeat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRepeat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonRepeat.ForeColor = System.Drawing.Color.White
        Me.ButtonRepeat.Location = New System.Drawing.Point(656, 72)
        Me.ButtonRepeat.Name = "ButtonRepeat"
        Me.ButtonRepeat.Size = New System.Drawing.Size(112, 32)
        Me.ButtonRepeat.TabIndex = 3
        Me.ButtonRepeat.Text = "Repeat"
        Me.ButtonRepeat.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonRepeat.UseVisualStyleBackColor = False
        Me.ButtonRepeat.Visible = False
        '
        'TextPOID
        '
        Me.TextPOID.BackColor = System.Drawing.Color.Gainsboro
        Me.TextPOID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPOID.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPOID.Location = New System.Drawing.Point(680, 152)
        Me.TextPOID.Name = "TextPOID"
        Me.TextPOID.ReadOnly = True
        Me.TextPOID.Size = New System.Drawing.Size(88, 26)
        Me.TextPOID.TabIndex = 43
        Me.TextPOID.Visible = False
        '
        'DataGridPaketDetail
        '
        Me.DataGridPaketDetail.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridPaketDetail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPaketDetail.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridPaketDetail.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridPaketDetail.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridPaketDetail.CaptionText = "PO Detail"
        Me.DataGridPaketDetail.CaptionVisible = False
        Me.DataGridPaketDetail.DataMember = ""
        Me.DataGridPaketDetail.FlatMode = True
        Me.DataGridPaketDetail.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridPaketDetail.HeaderFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridPaketDetail.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPaketDetail.Location = New System.Drawing.Point(8, 224)
        Me.DataGridPaketDetail.Name = "DataGridPaketDetail"
        Me.DataGridPaketDetail.ReadOnly = True
        Me.DataGridPaketDetail.Size = New System.Drawing.Size(760, 168)
        Me.DataGridPaketDetail.TabIndex = 51
        '
        'DataGridPaketLihat
        '
        Me.DataGridPaketLihat.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridPaketLihat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPaketLihat.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridPaketLihat.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridPaketLihat.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridPaketLihat.CaptionText = "PO"
        Me.DataGridPaketLihat.CaptionVisible = False
        Me.DataGridPaketLihat.DataMember = ""
        Me.DataGridPaketLihat.FlatMode = True
        Me.DataGridPaketLihat.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridPaketLihat.HeaderFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridPaketLihat.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPaketLihat.Location = New System.Drawing.Point(8, 32)
        Me.DataGridPaketLihat.Name = "DataGridPaketLihat"
        Me.DataGridPaketLihat.ReadOnly = True
        Me.DataGridPaketLihat.Size = New System.Drawing.Size(640, 184)
        Me.DataGridPaketLihat.TabIndex = 1
        '
        'ButtonEdit
        '
        Me.ButtonEdit.BackColor = System.Drawing.Color.Black
        Me.ButtonEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonEdit.ForeColor = System.Drawing.Color.White
        Me.ButtonEdit.Location = New System.Drawing.Point(656, 32)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(112, 32)
        Me.ButtonEdit.TabIndex = 2
        Me.ButtonEdit.Text = "Edit"
        Me.ButtonEdit.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonEdit.UseVisualStyleBackColor = False
        '
        'ButtonDeleteEstimasi
        '
        Me.ButtonDeleteEstimasi.BackColor = System.Drawing.Color.Black
        Me.ButtonDeleteEstimasi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDeleteEstimasi.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonDeleteEstimasi.ForeColor = System.Drawing.Color.White
        Me.ButtonDeleteEstimasi.Location = New System.Drawing.Point(656, 112)
        Me.ButtonDeleteEstimasi.Name = "ButtonDeleteEstimasi"
        Me.ButtonDeleteEstimasi.Size = New System.Drawing.Size(112, 32)
        Me.ButtonDeleteEstimasi.TabIndex = 4
        Me.ButtonDeleteEstimasi.Text = "Erase"
        Me.ButtonDeleteEstimasi.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonDeleteEstimasi.UseVisualStyleBackColor = False
        Me.ButtonDeleteEstimasi.Visible = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(576, 17)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(200, 24)
        Me.Label39.TabIndex = 1048
        Me.Label39.Text = "Menu Bundle"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(489, 9)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(295, 40)
        Me.Label47.TabIndex = 1047
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FormPaket
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(795, 465)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.ButtonLihat)
        Me.Controls.Add(Me.ButtonBuat)
        Me.Controls.Add(Me.PanelBuat)
        Me.Controls.Add(Me.PanelLihat)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormPaket"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Menu Bundle"
        Me.PanelBuat.ResumeLayout(False)
        Me.PanelBuat.PerformLayout()
        CType(Me.DataGridPaket, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLihat.ResumeLayout(False)
        Me.PanelLihat.PerformLayout()
        CType(Me.DataGridPaketDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridPaketLihat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
