<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPO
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

    Friend WithEvents TextTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PanelTotal As System.Windows.Forms.Panel
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents PanelPOBatal As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents ButtonKembaliBatal As System.Windows.Forms.Button
    Friend WithEvents ButtonSimpanBatal As System.Windows.Forms.Button
    Friend WithEvents TextAlasanBatal As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ButtonPOBatal As System.Windows.Forms.Button
    Friend WithEvents CheckPOBatal As System.Windows.Forms.CheckBox
    Friend WithEvents TextNomorPO As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextCatatan As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataGridPO As MyDataGrid
    Friend WithEvents ButtonHapus As System.Windows.Forms.Button
    Friend WithEvents ButtonMasuk As System.Windows.Forms.Button
    Friend WithEvents ButtonBatal As System.Windows.Forms.Button
    Friend WithEvents ButtonUbah As System.Windows.Forms.Button
    Friend WithEvents ButtonBuat As System.Windows.Forms.Button
    Friend WithEvents ButtonLihat As System.Windows.Forms.Button
    Friend WithEvents PanelBuat As System.Windows.Forms.Panel
    Friend WithEvents DateTanggal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextTotalUnit As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Buttoncetak1 As System.Windows.Forms.Button
    Friend WithEvents PanelPrint As System.Windows.Forms.Panel
    Friend WithEvents ButtonP As System.Windows.Forms.Button
    Friend WithEvents ButtonCetak As System.Windows.Forms.Button
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ButtonLog As System.Windows.Forms.Button
    Friend WithEvents TextPOID As System.Windows.Forms.TextBox
    Friend WithEvents ButtonCariPO As System.Windows.Forms.Button
    Friend WithEvents DataGridPODetail As MyDataGrid
    Friend WithEvents DataGridPOLihat As MyDataGrid
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonEdit As System.Windows.Forms.Button
    Friend WithEvents PanelLihat As System.Windows.Forms.Panel
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelEdit As System.Windows.Forms.Label
    Friend WithEvents CRViewer2 As NorroRel.CReport
    Friend WithEvents ComboDariLihat As System.Windows.Forms.ComboBox
    Friend WithEvents ComboDari As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButtonGrabEstimasi As System.Windows.Forms.Button
    Friend WithEvents PanelGrabEstimasi As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextKunci As System.Windows.Forms.TextBox
    Friend WithEvents TextID As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPO))
        Me.PanelBuat = New System.Windows.Forms.Panel
        Me.PanelTotal = New System.Windows.Forms.Panel
        Me.TextTotal = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.TextTotalUnit = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.ComboDari = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.LabelEdit = New System.Windows.Forms.Label
        Me.DateTanggal = New System.Windows.Forms.DateTimePicker
        Me.Label13 = New System.Windows.Forms.Label
        Me.TextNomorPO = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TextCatatan = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ButtonHapus = New System.Windows.Forms.Button
        Me.ButtonMasuk = New System.Windows.Forms.Button
        Me.ButtonBatal = New System.Windows.Forms.Button
        Me.ButtonUbah = New System.Windows.Forms.Button
        Me.ButtonBuat = New System.Windows.Forms.Button
        Me.ButtonLihat = New System.Windows.Forms.Button
        Me.Buttoncetak1 = New System.Windows.Forms.Button
        Me.PanelPrint = New System.Windows.Forms.Panel
        Me.ButtonP = New System.Windows.Forms.Button
        Me.ButtonCetak = New System.Windows.Forms.Button
        Me.Label26 = New System.Windows.Forms.Label
        Me.ButtonLog = New System.Windows.Forms.Button
        Me.TextPOID = New System.Windows.Forms.TextBox
        Me.ButtonCariPO = New System.Windows.Forms.Button
        Me.DataGridPODetail = New MyDataGrid
        Me.DataGridPOLihat = New MyDataGrid
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ButtonEdit = New System.Windows.Forms.Button
        Me.PanelLihat = New System.Windows.Forms.Panel
        Me.PanelPOBatal = New System.Windows.Forms.Panel
        Me.Label19 = New System.Windows.Forms.Label
        Me.ButtonKembaliBatal = New System.Windows.Forms.Button
        Me.ButtonSimpanBatal = New System.Windows.Forms.Button
        Me.TextAlasanBatal = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ButtonPOBatal = New System.Windows.Forms.Button
        Me.ComboDariLihat = New System.Windows.Forms.ComboBox
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.CheckPOBatal = New System.Windows.Forms.CheckBox
        Me.ButtonGrabEstimasi = New System.Windows.Forms.Button
        Me.PanelGrabEstimasi = New System.Windows.Forms.Panel
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.TextID = New System.Windows.Forms.TextBox
        Me.TextKunci = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label39 = New System.Windows.Forms.Label
        Me.DataGridPO = New NorroRel.MyDataGrid
        Me.CRViewer2 = New NorroRel.CReport
        Me.PanelBuat.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.PanelPrint.SuspendLayout()
        CType(Me.DataGridPODetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridPOLihat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLihat.SuspendLayout()
        Me.PanelPOBatal.SuspendLayout()
        Me.PanelGrabEstimasi.SuspendLayout()
        CType(Me.DataGridPO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PanelBuat
        '
        Me.PanelBuat.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelBuat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBuat.Controls.Add(Me.Panel2)
        Me.PanelBuat.Controls.Add(Me.PanelTotal)
        Me.PanelBuat.Controls.Add(Me.ComboDari)
        Me.PanelBuat.Controls.Add(Me.Label6)
        Me.PanelBuat.Controls.Add(Me.LabelEdit)
        Me.PanelBuat.Controls.Add(Me.DateTanggal)
        Me.PanelBuat.Controls.Add(Me.Label13)
        Me.PanelBuat.Controls.Add(Me.TextNomorPO)
        Me.PanelBuat.Controls.Add(Me.Label8)
        Me.PanelBuat.Controls.Add(Me.TextCatatan)
        Me.PanelBuat.Controls.Add(Me.Label3)
        Me.PanelBuat.Controls.Add(Me.DataGridPO)
        Me.PanelBuat.Controls.Add(Me.ButtonHapus)
        Me.PanelBuat.Controls.Add(Me.ButtonMasuk)
        Me.PanelBuat.Controls.Add(Me.ButtonBatal)
        Me.PanelBuat.Controls.Add(Me.ButtonUbah)
        Me.PanelBuat.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PanelBuat.Location = New System.Drawing.Point(8, 56)
        Me.PanelBuat.Name = "PanelBuat"
        Me.PanelBuat.Size = New System.Drawing.Size(824, 424)
        Me.PanelBuat.TabIndex = 0
        '
        'PanelTotal
        '
        Me.PanelTotal.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelTotal.Location = New System.Drawing.Point(448, 400)
        Me.PanelTotal.Name = "PanelTotal"
        Me.PanelTotal.Size = New System.Drawing.Size(240, 16)
        Me.PanelTotal.TabIndex = 182
        Me.PanelTotal.Visible = False
        '
        'TextTotal
        '
        Me.TextTotal.BackColor = System.Drawing.Color.Silver
        Me.TextTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTotal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextTotal.Location = New System.Drawing.Point(96, 32)
        Me.TextTotal.Name = "TextTotal"
        Me.TextTotal.ReadOnly = True
        Me.TextTotal.Size = New System.Drawing.Size(136, 22)
        Me.TextTotal.TabIndex = 17
        Me.TextTotal.TabStop = False
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label7.Location = New System.Drawing.Point(8, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 16)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Total"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.TextTotal)
        Me.Panel2.Controls.Add(Me.TextTotalUnit)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Location = New System.Drawing.Point(448, 352)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(240, 64)
        Me.Panel2.TabIndex = 13
        '
        'TextTotalUnit
        '
        Me.TextTotalUnit.BackColor = System.Drawing.Color.Silver
        Me.TextTotalUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTotalUnit.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextTotalUnit.Location = New System.Drawing.Point(96, 8)
        Me.TextTotalUnit.Name = "TextTotalUnit"
        Me.TextTotalUnit.ReadOnly = True
        Me.TextTotalUnit.Size = New System.Drawing.Size(136, 22)
        Me.TextTotalUnit.TabIndex = 17
        Me.TextTotalUnit.TabStop = False
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label22.Location = New System.Drawing.Point(8, 8)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(96, 16)
        Me.Label22.TabIndex = 23
        Me.Label22.Text = "Total Item(s)"
        '
        'ComboDari
        '
        Me.ComboDari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboDari.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboDari.ItemHeight = 14
        Me.ComboDari.Location = New System.Drawing.Point(112, 56)
        Me.ComboDari.Name = "ComboDari"
        Me.ComboDari.Size = New System.Drawing.Size(264, 22)
        Me.ComboDari.TabIndex = 2
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(8, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 24)
        Me.Label6.TabIndex = 181
        Me.Label6.Text = "Supplier"
        '
        'LabelEdit
        '
        Me.LabelEdit.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.LabelEdit.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold)
        Me.LabelEdit.ForeColor = System.Drawing.Color.White
        Me.LabelEdit.Location = New System.Drawing.Point(488, 8)
        Me.LabelEdit.Name = "LabelEdit"
        Me.LabelEdit.Size = New System.Drawing.Size(328, 32)
        Me.LabelEdit.TabIndex = 177
        Me.LabelEdit.Text = "Edit Mode"
        Me.LabelEdit.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelEdit.Visible = False
        '
        'DateTanggal
        '
        Me.DateTanggal.CalendarTitleBackColor = System.Drawing.Color.CornflowerBlue
        Me.DateTanggal.CustomFormat = "dd MMMM yyyy, HH:mm"
        Me.DateTanggal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DateTanggal.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTanggal.Location = New System.Drawing.Point(112, 32)
        Me.DateTanggal.Name = "DateTanggal"
        Me.DateTanggal.Size = New System.Drawing.Size(264, 22)
        Me.DateTanggal.TabIndex = 1
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(8, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(112, 21)
        Me.Label13.TabIndex = 75
        Me.Label13.Text = "Date"
        '
        'TextNomorPO
        '
        Me.TextNomorPO.BackColor = System.Drawing.Color.Silver
        Me.TextNomorPO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNomorPO.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextNomorPO.Location = New System.Drawing.Point(112, 8)
        Me.TextNomorPO.Name = "TextNomorPO"
        Me.TextNomorPO.ReadOnly = True
        Me.TextNomorPO.Size = New System.Drawing.Size(264, 22)
        Me.TextNomorPO.TabIndex = 1
        Me.TextNomorPO.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(8, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 21)
        Me.Label8.TabIndex = 54
        Me.Label8.Text = "ID"
        '
        'TextCatatan
        '
        Me.TextCatatan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextCatatan.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextCatatan.Location = New System.Drawing.Point(112, 352)
        Me.TextCatatan.Multiline = True
        Me.TextCatatan.Name = "TextCatatan"
        Me.TextCatatan.Size = New System.Drawing.Size(264, 64)
        Me.TextCatatan.TabIndex = 21
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(8, 352)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 64)
        Me.Label3.TabIndex = 52
        Me.Label3.Text = "Notes"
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
        Me.ButtonHapus.TabIndex = 51
        Me.ButtonHapus.Text = "Clear"
        Me.ButtonHapus.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonHapus.UseVisualStyleBackColor = False
        '
        'ButtonMasuk
        '
        Me.ButtonMasuk.BackColor = System.Drawing.Color.Black
        Me.ButtonMasuk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMasuk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonMasuk.ForeColor = System.Drawing.Color.White
        Me.ButtonMasuk.Location = New System.Drawing.Point(704, 352)
        Me.ButtonMasuk.Name = "ButtonMasuk"
        Me.ButtonMasuk.Size = New System.Drawing.Size(112, 32)
        Me.ButtonMasuk.TabIndex = 50
        Me.ButtonMasuk.Text = "Save"
        Me.ButtonMasuk.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonMasuk.UseVisualStyleBackColor = False
        '
        'ButtonBatal
        '
        Me.ButtonBatal.BackColor = System.Drawing.Color.Black
        Me.ButtonBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonBatal.Location = New System.Drawing.Point(704, 384)
        Me.ButtonBatal.Name = "ButtonBatal"
        Me.ButtonBatal.Size = New System.Drawing.Size(112, 32)
        Me.ButtonBatal.TabIndex = 51
        Me.ButtonBatal.Text = "Cancel"
        Me.ButtonBatal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBatal.UseVisualStyleBackColor = False
        '
        'ButtonUbah
        '
        Me.ButtonUbah.BackColor = System.Drawing.Color.Black
        Me.ButtonUbah.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonUbah.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonUbah.ForeColor = System.Drawing.Color.White
        Me.ButtonUbah.Location = New System.Drawing.Point(704, 352)
        Me.ButtonUbah.Name = "ButtonUbah"
        Me.ButtonUbah.Size = New System.Drawing.Size(112, 32)
        Me.ButtonUbah.TabIndex = 50
        Me.ButtonUbah.Text = "Update"
        Me.ButtonUbah.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonUbah.UseVisualStyleBackColor = False
        '
        'ButtonBuat
        '
        Me.ButtonBuat.BackColor = System.Drawing.Color.White
        Me.ButtonBuat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBuat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBuat.ForeColor = System.Drawing.Color.Black
        Me.ButtonBuat.Location = New System.Drawing.Point(8, 24)
        Me.ButtonBuat.Name = "ButtonBuat"
        Me.ButtonBuat.Size = New System.Drawing.Size(136, 32)
        Me.ButtonBuat.TabIndex = 900
        Me.ButtonBuat.Text = "Input (F1)"
        Me.ButtonBuat.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBuat.UseVisualStyleBackColor = False
        '
        'ButtonLihat
        '
        Me.ButtonLihat.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ButtonLihat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLihat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonLihat.ForeColor = System.Drawing.Color.White
        Me.ButtonLihat.Location = New System.Drawing.Point(144, 24)
        Me.ButtonLihat.Name = "ButtonLihat"
        Me.ButtonLihat.Size = New System.Drawing.Size(136, 32)
        Me.ButtonLihat.TabIndex = 901
        Me.ButtonLihat.Text = "View (F2)"
        Me.ButtonLihat.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonLihat.UseVisualStyleBackColor = False
        '
        'Buttoncetak1
        '
        Me.Buttoncetak1.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Buttoncetak1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Buttoncetak1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Buttoncetak1.ForeColor = System.Drawing.Color.White
        Me.Buttoncetak1.Location = New System.Drawing.Point(280, 24)
        Me.Buttoncetak1.Name = "Buttoncetak1"
        Me.Buttoncetak1.Size = New System.Drawing.Size(136, 32)
        Me.Buttoncetak1.TabIndex = 902
        Me.Buttoncetak1.Text = "Print (F5)"
        Me.Buttoncetak1.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.Buttoncetak1.UseVisualStyleBackColor = False
        '
        'PanelPrint
        '
        Me.PanelPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelPrint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPrint.Controls.Add(Me.ButtonP)
        Me.PanelPrint.Controls.Add(Me.CRViewer2)
        Me.PanelPrint.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PanelPrint.Location = New System.Drawing.Point(8, 56)
        Me.PanelPrint.Name = "PanelPrint"
        Me.PanelPrint.Size = New System.Drawing.Size(824, 424)
        Me.PanelPrint.TabIndex = 139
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
        Me.ButtonCetak.Location = New System.Drawing.Point(728, 152)
        Me.ButtonCetak.Name = "ButtonCetak"
        Me.ButtonCetak.Size = New System.Drawing.Size(88, 32)
        Me.ButtonCetak.TabIndex = 123
        Me.ButtonCetak.Text = "Print"
        Me.ButtonCetak.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCetak.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(8, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(88, 21)
        Me.Label26.TabIndex = 95
        Me.Label26.Text = "Supplier"
        '
        'ButtonLog
        '
        Me.ButtonLog.BackColor = System.Drawing.Color.Black
        Me.ButtonLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLog.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonLog.ForeColor = System.Drawing.Color.White
        Me.ButtonLog.Location = New System.Drawing.Point(728, 120)
        Me.ButtonLog.Name = "ButtonLog"
        Me.ButtonLog.Size = New System.Drawing.Size(88, 32)
        Me.ButtonLog.TabIndex = 122
        Me.ButtonLog.Text = "Log"
        Me.ButtonLog.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonLog.UseVisualStyleBackColor = False
        '
        'TextPOID
        '
        Me.TextPOID.BackColor = System.Drawing.Color.Gainsboro
        Me.TextPOID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPOID.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.TextPOID.Location = New System.Drawing.Point(504, 8)
        Me.TextPOID.Name = "TextPOID"
        Me.TextPOID.ReadOnly = True
        Me.TextPOID.Size = New System.Drawing.Size(112, 21)
        Me.TextPOID.TabIndex = 43
        Me.TextPOID.Visible = False
        '
        'ButtonCariPO
        '
        Me.ButtonCariPO.BackColor = System.Drawing.Color.Black
        Me.ButtonCariPO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCariPO.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonCariPO.ForeColor = System.Drawing.Color.White
        Me.ButtonCariPO.Location = New System.Drawing.Point(368, 8)
        Me.ButtonCariPO.Name = "ButtonCariPO"
        Me.ButtonCariPO.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCariPO.TabIndex = 110
        Me.ButtonCariPO.Text = "Search"
        Me.ButtonCariPO.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCariPO.UseVisualStyleBackColor = False
        '
        'DataGridPODetail
        '
        Me.DataGridPODetail.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridPODetail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPODetail.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridPODetail.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPODetail.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridPODetail.CaptionText = "PO Detail"
        Me.DataGridPODetail.CaptionVisible = False
        Me.DataGridPODetail.DataMember = ""
        Me.DataGridPODetail.FlatMode = True
        Me.DataGridPODetail.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPODetail.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPODetail.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPODetail.Location = New System.Drawing.Point(8, 264)
        Me.DataGridPODetail.Name = "DataGridPODetail"
        Me.DataGridPODetail.ReadOnly = True
        Me.DataGridPODetail.Size = New System.Drawing.Size(808, 152)
        Me.DataGridPODetail.TabIndex = 56
        '
        'DataGridPOLihat
        '
        Me.DataGridPOLihat.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridPOLihat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPOLihat.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridPOLihat.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPOLihat.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridPOLihat.CaptionText = "PO"
        Me.DataGridPOLihat.CaptionVisible = False
        Me.DataGridPOLihat.DataMember = ""
        Me.DataGridPOLihat.FlatMode = True
        Me.DataGridPOLihat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPOLihat.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPOLihat.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPOLihat.Location = New System.Drawing.Point(8, 88)
        Me.DataGridPOLihat.Name = "DataGridPOLihat"
        Me.DataGridPOLihat.ReadOnly = True
        Me.DataGridPOLihat.Size = New System.Drawing.Size(712, 168)
        Me.DataGridPOLihat.TabIndex = 120
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(8, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 24)
        Me.Label5.TabIndex = 41
        Me.Label5.Text = "Until"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(8, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 24)
        Me.Label4.TabIndex = 40
        Me.Label4.Text = "From"
        '
        'ButtonEdit
        '
        Me.ButtonEdit.BackColor = System.Drawing.Color.Black
        Me.ButtonEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonEdit.ForeColor = System.Drawing.Color.White
        Me.ButtonEdit.Location = New System.Drawing.Point(728, 88)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(88, 32)
        Me.ButtonEdit.TabIndex = 121
        Me.ButtonEdit.Text = "Edit"
        Me.ButtonEdit.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonEdit.UseVisualStyleBackColor = False
        '
        'PanelLihat
        '
        Me.PanelLihat.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelLihat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLihat.Controls.Add(Me.PanelPOBatal)
        Me.PanelLihat.Controls.Add(Me.ButtonPOBatal)
        Me.PanelLihat.Controls.Add(Me.ComboDariLihat)
        Me.PanelLihat.Controls.Add(Me.DateTimePicker2)
        Me.PanelLihat.Controls.Add(Me.DateTimePicker1)
        Me.PanelLihat.Controls.Add(Me.ButtonCetak)
        Me.PanelLihat.Controls.Add(Me.Label26)
        Me.PanelLihat.Controls.Add(Me.ButtonLog)
        Me.PanelLihat.Controls.Add(Me.TextPOID)
        Me.PanelLihat.Controls.Add(Me.ButtonCariPO)
        Me.PanelLihat.Controls.Add(Me.DataGridPODetail)
        Me.PanelLihat.Controls.Add(Me.DataGridPOLihat)
        Me.PanelLihat.Controls.Add(Me.Label5)
        Me.PanelLihat.Controls.Add(Me.Label4)
        Me.PanelLihat.Controls.Add(Me.ButtonEdit)
        Me.PanelLihat.Controls.Add(Me.CheckPOBatal)
        Me.PanelLihat.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PanelLihat.Location = New System.Drawing.Point(8, 56)
        Me.PanelLihat.Name = "PanelLihat"
        Me.PanelLihat.Size = New System.Drawing.Size(824, 424)
        Me.PanelLihat.TabIndex = 40
        Me.PanelLihat.Visible = False
        '
        'PanelPOBatal
        '
        Me.PanelPOBatal.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.PanelPOBatal.Controls.Add(Me.Label19)
        Me.PanelPOBatal.Controls.Add(Me.ButtonKembaliBatal)
        Me.PanelPOBatal.Controls.Add(Me.ButtonSimpanBatal)
        Me.PanelPOBatal.Controls.Add(Me.TextAlasanBatal)
        Me.PanelPOBatal.Controls.Add(Me.Label10)
        Me.PanelPOBatal.Location = New System.Drawing.Point(432, 120)
        Me.PanelPOBatal.Name = "PanelPOBatal"
        Me.PanelPOBatal.Size = New System.Drawing.Size(288, 136)
        Me.PanelPOBatal.TabIndex = 52
        Me.PanelPOBatal.Visible = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(288, 24)
        Me.Label19.TabIndex = 51
        Me.Label19.Text = "Cancel Reason"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonKembaliBatal
        '
        Me.ButtonKembaliBatal.BackColor = System.Drawing.Color.Black
        Me.ButtonKembaliBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonKembaliBatal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonKembaliBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonKembaliBatal.Location = New System.Drawing.Point(184, 104)
        Me.ButtonKembaliBatal.Name = "ButtonKembaliBatal"
        Me.ButtonKembaliBatal.Size = New System.Drawing.Size(96, 24)
        Me.ButtonKembaliBatal.TabIndex = 127
        Me.ButtonKembaliBatal.Text = "Back"
        Me.ButtonKembaliBatal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonKembaliBatal.UseVisualStyleBackColor = False
        '
        'ButtonSimpanBatal
        '
        Me.ButtonSimpanBatal.BackColor = System.Drawing.Color.Black
        Me.ButtonSimpanBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSimpanBatal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonSimpanBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonSimpanBatal.Location = New System.Drawing.Point(80, 104)
        Me.ButtonSimpanBatal.Name = "ButtonSimpanBatal"
        Me.ButtonSimpanBatal.Size = New System.Drawing.Size(96, 24)
        Me.ButtonSimpanBatal.TabIndex = 126
        Me.ButtonSimpanBatal.Text = "Save"
        Me.ButtonSimpanBatal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonSimpanBatal.UseVisualStyleBackColor = False
        '
        'TextAlasanBatal
        '
        Me.TextAlasanBatal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextAlasanBatal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextAlasanBatal.Location = New System.Drawing.Point(80, 32)
        Me.TextAlasanBatal.Multiline = True
        Me.TextAlasanBatal.Name = "TextAlasanBatal"
        Me.TextAlasanBatal.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextAlasanBatal.Size = New System.Drawing.Size(200, 64)
        Me.TextAlasanBatal.TabIndex = 125
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(8, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(96, 24)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Reason"
        '
        'ButtonPOBatal
        '
        Me.ButtonPOBatal.BackColor = System.Drawing.Color.Black
        Me.ButtonPOBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPOBatal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonPOBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonPOBatal.Location = New System.Drawing.Point(728, 208)
        Me.ButtonPOBatal.Name = "ButtonPOBatal"
        Me.ButtonPOBatal.Size = New System.Drawing.Size(88, 48)
        Me.ButtonPOBatal.TabIndex = 124
        Me.ButtonPOBatal.Text = "Cancel PO"
        Me.ButtonPOBatal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonPOBatal.UseVisualStyleBackColor = False
        '
        'ComboDariLihat
        '
        Me.ComboDariLihat.BackColor = System.Drawing.Color.White
        Me.ComboDariLihat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboDariLihat.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboDariLihat.ItemHeight = 14
        Me.ComboDariLihat.Location = New System.Drawing.Point(96, 8)
        Me.ComboDariLihat.Name = "ComboDariLihat"
        Me.ComboDariLihat.Size = New System.Drawing.Size(264, 22)
        Me.ComboDariLihat.TabIndex = 100
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.CalendarTitleBackColor = System.Drawing.Color.LightSteelBlue
        Me.DateTimePicker2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DateTimePicker2.Location = New System.Drawing.Point(96, 56)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.Size = New System.Drawing.Size(264, 22)
        Me.DateTimePicker2.TabIndex = 102
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CalendarTitleBackColor = System.Drawing.Color.LightSteelBlue
        Me.DateTimePicker1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DateTimePicker1.Location = New System.Drawing.Point(96, 32)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(264, 22)
        Me.DateTimePicker1.TabIndex = 101
        '
        'CheckPOBatal
        '
        Me.CheckPOBatal.AutoSize = True
        Me.CheckPOBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckPOBatal.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.CheckPOBatal.ForeColor = System.Drawing.Color.White
        Me.CheckPOBatal.Location = New System.Drawing.Point(600, 72)
        Me.CheckPOBatal.Name = "CheckPOBatal"
        Me.CheckPOBatal.Size = New System.Drawing.Size(123, 18)
        Me.CheckPOBatal.TabIndex = 101
        Me.CheckPOBatal.TabStop = False
        Me.CheckPOBatal.Text = "View Canceled PO"
        Me.CheckPOBatal.UseVisualStyleBackColor = True
        '
        'ButtonGrabEstimasi
        '
        Me.ButtonGrabEstimasi.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.ButtonGrabEstimasi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGrabEstimasi.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonGrabEstimasi.ForeColor = System.Drawing.Color.White
        Me.ButtonGrabEstimasi.Location = New System.Drawing.Point(416, 24)
        Me.ButtonGrabEstimasi.Name = "ButtonGrabEstimasi"
        Me.ButtonGrabEstimasi.Size = New System.Drawing.Size(136, 32)
        Me.ButtonGrabEstimasi.TabIndex = 0
        Me.ButtonGrabEstimasi.Text = "Estimasi (F3)"
        Me.ButtonGrabEstimasi.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonGrabEstimasi.UseVisualStyleBackColor = False
        Me.ButtonGrabEstimasi.Visible = False
        '
        'PanelGrabEstimasi
        '
        Me.PanelGrabEstimasi.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PanelGrabEstimasi.Controls.Add(Me.Label18)
        Me.PanelGrabEstimasi.Controls.Add(Me.Label17)
        Me.PanelGrabEstimasi.Controls.Add(Me.Label15)
        Me.PanelGrabEstimasi.Controls.Add(Me.Label14)
        Me.PanelGrabEstimasi.Controls.Add(Me.Label12)
        Me.PanelGrabEstimasi.Controls.Add(Me.Label11)
        Me.PanelGrabEstimasi.Controls.Add(Me.TextID)
        Me.PanelGrabEstimasi.Controls.Add(Me.TextKunci)
        Me.PanelGrabEstimasi.Controls.Add(Me.Label9)
        Me.PanelGrabEstimasi.Controls.Add(Me.Label1)
        Me.PanelGrabEstimasi.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PanelGrabEstimasi.Location = New System.Drawing.Point(8, 56)
        Me.PanelGrabEstimasi.Name = "PanelGrabEstimasi"
        Me.PanelGrabEstimasi.Size = New System.Drawing.Size(824, 424)
        Me.PanelGrabEstimasi.TabIndex = 184
        Me.PanelGrabEstimasi.Visible = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(568, 64)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(8, 144)
        Me.Label18.TabIndex = 193
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(256, 64)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(8, 152)
        Me.Label17.TabIndex = 192
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(256, 56)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(320, 8)
        Me.Label15.TabIndex = 191
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(256, 208)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(320, 8)
        Me.Label14.TabIndex = 190
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(0, 136)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(824, 8)
        Me.Label12.TabIndex = 189
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.DarkSeaGreen
        Me.Label11.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(256, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(312, 72)
        Me.Label11.TabIndex = 188
        Me.Label11.Text = "K u n c i   E s t i m a s i"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.BottomRight
        '
        'TextID
        '
        Me.TextID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextID.Location = New System.Drawing.Point(368, 176)
        Me.TextID.Name = "TextID"
        Me.TextID.Size = New System.Drawing.Size(176, 22)
        Me.TextID.TabIndex = 187
        '
        'TextKunci
        '
        Me.TextKunci.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextKunci.Location = New System.Drawing.Point(368, 152)
        Me.TextKunci.Name = "TextKunci"
        Me.TextKunci.Size = New System.Drawing.Size(176, 22)
        Me.TextKunci.TabIndex = 186
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(288, 176)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 24)
        Me.Label9.TabIndex = 183
        Me.Label9.Text = "ID"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(288, 152)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 24)
        Me.Label1.TabIndex = 182
        Me.Label1.Text = "Kunci"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(609, 8)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(224, 40)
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
        Me.Label39.Size = New System.Drawing.Size(136, 24)
        Me.Label39.TabIndex = 1048
        Me.Label39.Text = "PO"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridPO
        '
        Me.DataGridPO.AllowSorting = False
        Me.DataGridPO.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridPO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPO.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridPO.CaptionVisible = False
        Me.DataGridPO.DataMember = ""
        Me.DataGridPO.FlatMode = True
        Me.DataGridPO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPO.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPO.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPO.Location = New System.Drawing.Point(8, 88)
        Me.DataGridPO.Name = "DataGridPO"
        Me.DataGridPO.Size = New System.Drawing.Size(808, 256)
        Me.DataGridPO.TabIndex = 3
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
        Me.CRViewer2.Size = New System.Drawing.Size(808, 408)
        Me.CRViewer2.TabIndex = 155
        Me.CRViewer2.ViewTimeSelectionFormula = ""
        '
        'FormPO
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(838, 490)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Buttoncetak1)
        Me.Controls.Add(Me.ButtonLihat)
        Me.Controls.Add(Me.ButtonBuat)
        Me.Controls.Add(Me.ButtonGrabEstimasi)
        Me.Controls.Add(Me.PanelBuat)
        Me.Controls.Add(Me.PanelLihat)
        Me.Controls.Add(Me.PanelPrint)
        Me.Controls.Add(Me.PanelGrabEstimasi)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormPO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PO"
        Me.PanelBuat.ResumeLayout(False)
        Me.PanelBuat.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelPrint.ResumeLayout(False)
        CType(Me.DataGridPODetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridPOLihat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLihat.ResumeLayout(False)
        Me.PanelLihat.PerformLayout()
        Me.PanelPOBatal.ResumeLayout(False)
        Me.PanelPOBatal.PerformLayout()
        Me.PanelGrabEstimasi.ResumeLayout(False)
        Me.PanelGrabEstimasi.PerformLayout()
        CType(Me.DataGridPO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
