<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPrinterName
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrinterName))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.PanelPrinter = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CBAktifCari = New System.Windows.Forms.CheckBox()
        Me.TextPrinterOut = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DataGridPrinter = New NorroRel.MyDataGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.CBAktif = New System.Windows.Forms.CheckBox()
        Me.TextNote = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextLocationBefore = New System.Windows.Forms.TextBox()
        Me.TextPrinterNameBefore = New System.Windows.Forms.TextBox()
        Me.TextLocation = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ButtonBatalPrinter = New System.Windows.Forms.Button()
        Me.TextPrinterName = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ButtonTambahPrinter = New System.Windows.Forms.Button()
        Me.ButtonSetPrinter = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.PanelPrinter.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridPrinter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelPrinter
        '
        Me.PanelPrinter.BackColor = System.Drawing.Color.White
        Me.PanelPrinter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelPrinter.Controls.Add(Me.GroupBox1)
        Me.PanelPrinter.Controls.Add(Me.DataGridPrinter)
        Me.PanelPrinter.Controls.Add(Me.Panel2)
        Me.PanelPrinter.ForeColor = System.Drawing.Color.Black
        Me.PanelPrinter.Location = New System.Drawing.Point(8, 7)
        Me.PanelPrinter.Name = "PanelPrinter"
        Me.PanelPrinter.Size = New System.Drawing.Size(799, 625)
        Me.PanelPrinter.TabIndex = 492
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CBAktifCari)
        Me.GroupBox1.Controls.Add(Me.TextPrinterOut)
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
        'CBAktifCari
        '
        Me.CBAktifCari.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBAktifCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBAktifCari.Location = New System.Drawing.Point(6, 43)
        Me.CBAktifCari.Name = "CBAktifCari"
        Me.CBAktifCari.Size = New System.Drawing.Size(108, 18)
        Me.CBAktifCari.TabIndex = 2
        Me.CBAktifCari.TabStop = False
        Me.CBAktifCari.Text = "Active"
        Me.CBAktifCari.UseVisualStyleBackColor = True
        '
        'TextPrinterOut
        '
        Me.TextPrinterOut.BackColor = System.Drawing.Color.White
        Me.TextPrinterOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPrinterOut.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextPrinterOut.Location = New System.Drawing.Point(104, 16)
        Me.TextPrinterOut.Name = "TextPrinterOut"
        Me.TextPrinterOut.Size = New System.Drawing.Size(216, 22)
        Me.TextPrinterOut.TabIndex = 1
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
        Me.Label18.Text = "Printer Name"
        '
        'DataGridPrinter
        '
        Me.DataGridPrinter.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridPrinter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridPrinter.CaptionBackColor = System.Drawing.Color.Orange
        Me.DataGridPrinter.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridPrinter.CaptionText = "Saldo Barang & Harga"
        Me.DataGridPrinter.CaptionVisible = False
        Me.DataGridPrinter.DataMember = ""
        Me.DataGridPrinter.FlatMode = True
        Me.DataGridPrinter.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGridPrinter.ForeColor = System.Drawing.Color.Black
        Me.DataGridPrinter.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPrinter.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPrinter.Location = New System.Drawing.Point(8, 72)
        Me.DataGridPrinter.Name = "DataGridPrinter"
        Me.DataGridPrinter.ReadOnly = True
        Me.DataGridPrinter.Size = New System.Drawing.Size(782, 360)
        Me.DataGridPrinter.TabIndex = 40
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.CBAktif)
        Me.Panel2.Controls.Add(Me.TextNote)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.TextLocationBefore)
        Me.Panel2.Controls.Add(Me.TextPrinterNameBefore)
        Me.Panel2.Controls.Add(Me.TextLocation)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.ButtonBatalPrinter)
        Me.Panel2.Controls.Add(Me.TextPrinterName)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.ButtonTambahPrinter)
        Me.Panel2.Controls.Add(Me.ButtonSetPrinter)
        Me.Panel2.Location = New System.Drawing.Point(8, 435)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(782, 182)
        Me.Panel2.TabIndex = 9
        '
        'CBAktif
        '
        Me.CBAktif.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBAktif.Checked = True
        Me.CBAktif.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBAktif.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBAktif.Location = New System.Drawing.Point(3, 153)
        Me.CBAktif.Name = "CBAktif"
        Me.CBAktif.Size = New System.Drawing.Size(101, 18)
        Me.CBAktif.TabIndex = 6
        Me.CBAktif.TabStop = False
        Me.CBAktif.Text = "Active"
        Me.CBAktif.UseVisualStyleBackColor = True
        '
        'TextNote
        '
        Me.TextNote.BackColor = System.Drawing.Color.White
        Me.TextNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNote.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextNote.Location = New System.Drawing.Point(94, 74)
        Me.TextNote.Multiline = True
        Me.TextNote.Name = "TextNote"
        Me.TextNote.Size = New System.Drawing.Size(330, 73)
        Me.TextNote.TabIndex = 5
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(8, 79)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 16)
        Me.Label21.TabIndex = 467
        Me.Label21.Text = "Note"
        '
        'TextLocationBefore
        '
        Me.TextLocationBefore.BackColor = System.Drawing.Color.White
        Me.TextLocationBefore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextLocationBefore.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextLocationBefore.Location = New System.Drawing.Point(424, 48)
        Me.TextLocationBefore.Name = "TextLocationBefore"
        Me.TextLocationBefore.Size = New System.Drawing.Size(8, 22)
        Me.TextLocationBefore.TabIndex = 447
        Me.TextLocationBefore.Visible = False
        '
        'TextPrinterNameBefore
        '
        Me.TextPrinterNameBefore.BackColor = System.Drawing.Color.White
        Me.TextPrinterNameBefore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPrinterNameBefore.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextPrinterNameBefore.Location = New System.Drawing.Point(424, 21)
        Me.TextPrinterNameBefore.Name = "TextPrinterNameBefore"
        Me.TextPrinterNameBefore.Size = New System.Drawing.Size(8, 22)
        Me.TextPrinterNameBefore.TabIndex = 446
        Me.TextPrinterNameBefore.Visible = False
        '
        'TextLocation
        '
        Me.TextLocation.BackColor = System.Drawing.Color.White
        Me.TextLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextLocation.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextLocation.Location = New System.Drawing.Point(94, 48)
        Me.TextLocation.Name = "TextLocation"
        Me.TextLocation.Size = New System.Drawing.Size(330, 22)
        Me.TextLocation.TabIndex = 4
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(8, 53)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 16)
        Me.Label20.TabIndex = 444
        Me.Label20.Text = "Location"
        '
        'ButtonBatalPrinter
        '
        Me.ButtonBatalPrinter.BackColor = System.Drawing.Color.Black
        Me.ButtonBatalPrinter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatalPrinter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBatalPrinter.ForeColor = System.Drawing.Color.White
        Me.ButtonBatalPrinter.Location = New System.Drawing.Point(611, 144)
        Me.ButtonBatalPrinter.Name = "ButtonBatalPrinter"
        Me.ButtonBatalPrinter.Size = New System.Drawing.Size(152, 24)
        Me.ButtonBatalPrinter.TabIndex = 9
        Me.ButtonBatalPrinter.Text = "Cancel"
        Me.ButtonBatalPrinter.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBatalPrinter.UseVisualStyleBackColor = False
        '
        'TextPrinterName
        '
        Me.TextPrinterName.BackColor = System.Drawing.Color.White
        Me.TextPrinterName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPrinterName.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextPrinterName.Location = New System.Drawing.Point(94, 21)
        Me.TextPrinterName.Name = "TextPrinterName"
        Me.TextPrinterName.Size = New System.Drawing.Size(330, 22)
        Me.TextPrinterName.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(8, 25)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 16)
        Me.Label30.TabIndex = 161
        Me.Label30.Text = "Printer Name"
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
        Me.Label31.Text = "Printer Detail"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonTambahPrinter
        '
        Me.ButtonTambahPrinter.BackColor = System.Drawing.Color.Black
        Me.ButtonTambahPrinter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTambahPrinter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonTambahPrinter.ForeColor = System.Drawing.Color.White
        Me.ButtonTambahPrinter.Location = New System.Drawing.Point(611, 72)
        Me.ButtonTambahPrinter.Name = "ButtonTambahPrinter"
        Me.ButtonTambahPrinter.Size = New System.Drawing.Size(152, 64)
        Me.ButtonTambahPrinter.TabIndex = 7
        Me.ButtonTambahPrinter.Text = "Add"
        Me.ButtonTambahPrinter.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonTambahPrinter.UseVisualStyleBackColor = False
        '
        'ButtonSetPrinter
        '
        Me.ButtonSetPrinter.BackColor = System.Drawing.Color.Black
        Me.ButtonSetPrinter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSetPrinter.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonSetPrinter.ForeColor = System.Drawing.Color.White
        Me.ButtonSetPrinter.Location = New System.Drawing.Point(611, 72)
        Me.ButtonSetPrinter.Name = "ButtonSetPrinter"
        Me.ButtonSetPrinter.Size = New System.Drawing.Size(152, 64)
        Me.ButtonSetPrinter.TabIndex = 8
        Me.ButtonSetPrinter.Text = "Set"
        Me.ButtonSetPrinter.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonSetPrinter.UseVisualStyleBackColor = False
        Me.ButtonSetPrinter.Visible = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(663, 648)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(136, 24)
        Me.Label39.TabIndex = 1048
        Me.Label39.Text = "Printer"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(583, 640)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(224, 40)
        Me.Label47.TabIndex = 1047
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FormPrinterName
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(814, 689)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.PanelPrinter)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormPrinterName"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Printer"
        Me.PanelPrinter.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridPrinter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents PanelPrinter As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextPrinterOut As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents DataGridPrinter As NorroRel.MyDataGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TextLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents ButtonBatalPrinter As System.Windows.Forms.Button
    Friend WithEvents ButtonTambahPrinter As System.Windows.Forms.Button
    Friend WithEvents ButtonSetPrinter As System.Windows.Forms.Button
    Friend WithEvents TextPrinterName As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TextLocationBefore As System.Windows.Forms.TextBox
    Friend WithEvents TextPrinterNameBefore As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents CBAktif As System.Windows.Forms.CheckBox
    Friend WithEvents CBAktifCari As System.Windows.Forms.CheckBox
    Friend WithEvents TextNote As System.Windows.Forms.TextBox
End Class
