<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormCashDenomination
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCashDenomination))
        Me.PanelCashDenomination = New System.Windows.Forms.Panel
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CBAktifCari = New System.Windows.Forms.CheckBox
        Me.TextValueOut = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.DataGridCashDenomination = New MyDataGrid
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.CBAktif = New System.Windows.Forms.CheckBox
        Me.TextValueBefore = New System.Windows.Forms.TextBox
        Me.ButtonBatalCash = New System.Windows.Forms.Button
        Me.TextValue = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.ButtonTambahCash = New System.Windows.Forms.Button
        Me.ButtonSetCash = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.PanelCashDenomination.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridCashDenomination, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelCashDenomination
        '
        Me.PanelCashDenomination.BackColor = System.Drawing.Color.White
        Me.PanelCashDenomination.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelCashDenomination.Controls.Add(Me.GroupBox1)
        Me.PanelCashDenomination.Controls.Add(Me.DataGridCashDenomination)
        Me.PanelCashDenomination.Controls.Add(Me.Panel2)
        Me.PanelCashDenomination.ForeColor = System.Drawing.Color.Black
        Me.PanelCashDenomination.Location = New System.Drawing.Point(8, 7)
        Me.PanelCashDenomination.Name = "PanelCashDenomination"
        Me.PanelCashDenomination.Size = New System.Drawing.Size(516, 501)
        Me.PanelCashDenomination.TabIndex = 492
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.CBAktifCari)
        Me.GroupBox1.Controls.Add(Me.TextValueOut)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupBox1.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox1.Location = New System.Drawing.Point(8, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(445, 72)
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
        'TextValueOut
        '
        Me.TextValueOut.BackColor = System.Drawing.Color.White
        Me.TextValueOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextValueOut.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextValueOut.Location = New System.Drawing.Point(104, 16)
        Me.TextValueOut.Name = "TextValueOut"
        Me.TextValueOut.Size = New System.Drawing.Size(153, 22)
        Me.TextValueOut.TabIndex = 1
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
        Me.Label18.Text = "Value"
        '
        'DataGridCashDenomination
        '
        Me.DataGridCashDenomination.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridCashDenomination.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridCashDenomination.CaptionBackColor = System.Drawing.Color.Orange
        Me.DataGridCashDenomination.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridCashDenomination.CaptionText = "Saldo Barang & Harga"
        Me.DataGridCashDenomination.CaptionVisible = False
        Me.DataGridCashDenomination.DataMember = ""
        Me.DataGridCashDenomination.FlatMode = True
        Me.DataGridCashDenomination.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGridCashDenomination.ForeColor = System.Drawing.Color.Black
        Me.DataGridCashDenomination.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridCashDenomination.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridCashDenomination.Location = New System.Drawing.Point(8, 72)
        Me.DataGridCashDenomination.Name = "DataGridCashDenomination"
        Me.DataGridCashDenomination.ReadOnly = True
        Me.DataGridCashDenomination.Size = New System.Drawing.Size(499, 288)
        Me.DataGridCashDenomination.TabIndex = 40
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel2.Controls.Add(Me.CBAktif)
        Me.Panel2.Controls.Add(Me.TextValueBefore)
        Me.Panel2.Controls.Add(Me.ButtonBatalCash)
        Me.Panel2.Controls.Add(Me.TextValue)
        Me.Panel2.Controls.Add(Me.Label30)
        Me.Panel2.Controls.Add(Me.Label31)
        Me.Panel2.Controls.Add(Me.ButtonTambahCash)
        Me.Panel2.Controls.Add(Me.ButtonSetCash)
        Me.Panel2.Location = New System.Drawing.Point(8, 363)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(499, 129)
        Me.Panel2.TabIndex = 9
        '
        'CBAktif
        '
        Me.CBAktif.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CBAktif.Checked = True
        Me.CBAktif.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBAktif.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBAktif.Location = New System.Drawing.Point(3, 47)
        Me.CBAktif.Name = "CBAktif"
        Me.CBAktif.Size = New System.Drawing.Size(101, 18)
        Me.CBAktif.TabIndex = 6
        Me.CBAktif.TabStop = False
        Me.CBAktif.Text = "Active"
        Me.CBAktif.UseVisualStyleBackColor = True
        '
        'TextValueBefore
        '
        Me.TextValueBefore.BackColor = System.Drawing.Color.White
        Me.TextValueBefore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextValueBefore.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextValueBefore.Location = New System.Drawing.Point(303, 21)
        Me.TextValueBefore.Name = "TextValueBefore"
        Me.TextValueBefore.Size = New System.Drawing.Size(8, 22)
        Me.TextValueBefore.TabIndex = 446
        Me.TextValueBefore.Visible = False
        '
        'ButtonBatalCash
        '
        Me.ButtonBatalCash.BackColor = System.Drawing.Color.Black
        Me.ButtonBatalCash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatalCash.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBatalCash.ForeColor = System.Drawing.Color.White
        Me.ButtonBatalCash.Location = New System.Drawing.Point(328, 96)
        Me.ButtonBatalCash.Name = "ButtonBatalCash"
        Me.ButtonBatalCash.Size = New System.Drawing.Size(152, 24)
        Me.ButtonBatalCash.TabIndex = 9
        Me.ButtonBatalCash.Text = "Cancel"
        Me.ButtonBatalCash.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBatalCash.UseVisualStyleBackColor = False
        '
        'TextValue
        '
        Me.TextValue.BackColor = System.Drawing.Color.White
        Me.TextValue.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextValue.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextValue.Location = New System.Drawing.Point(94, 21)
        Me.TextValue.Name = "TextValue"
        Me.TextValue.Size = New System.Drawing.Size(203, 22)
        Me.TextValue.TabIndex = 3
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
        Me.Label30.Text = "Value"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Gray
        Me.Label31.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(0, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(499, 16)
        Me.Label31.TabIndex = 146
        Me.Label31.Text = "Cash Denomination Detail"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonTambahCash
        '
        Me.ButtonTambahCash.BackColor = System.Drawing.Color.Black
        Me.ButtonTambahCash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTambahCash.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonTambahCash.ForeColor = System.Drawing.Color.White
        Me.ButtonTambahCash.Location = New System.Drawing.Point(328, 24)
        Me.ButtonTambahCash.Name = "ButtonTambahCash"
        Me.ButtonTambahCash.Size = New System.Drawing.Size(152, 64)
        Me.ButtonTambahCash.TabIndex = 7
        Me.ButtonTambahCash.Text = "Add"
        Me.ButtonTambahCash.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonTambahCash.UseVisualStyleBackColor = False
        '
        'ButtonSetCash
        '
        Me.ButtonSetCash.BackColor = System.Drawing.Color.Black
        Me.ButtonSetCash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSetCash.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonSetCash.ForeColor = System.Drawing.Color.White
        Me.ButtonSetCash.Location = New System.Drawing.Point(328, 24)
        Me.ButtonSetCash.Name = "ButtonSetCash"
        Me.ButtonSetCash.Size = New System.Drawing.Size(152, 64)
        Me.ButtonSetCash.TabIndex = 8
        Me.ButtonSetCash.Text = "Set"
        Me.ButtonSetCash.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonSetCash.UseVisualStyleBackColor = False
        Me.ButtonSetCash.Visible = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(310, 521)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(205, 24)
        Me.Label39.TabIndex = 1048
        Me.Label39.Text = "Cash Denomination"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(229, 513)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(294, 40)
        Me.Label47.TabIndex = 1047
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FormCashDenomination
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(532, 557)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.PanelCashDenomination)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormCashDenomination"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Cash Denomination"
        Me.PanelCashDenomination.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridCashDenomination, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PanelCashDenomination As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextValueOut As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents DataGridCashDenomination As MyDataGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ButtonBatalCash As System.Windows.Forms.Button
    Friend WithEvents ButtonTambahCash As System.Windows.Forms.Button
    Friend WithEvents ButtonSetCash As System.Windows.Forms.Button
    Friend WithEvents TextValue As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents CBAktif As System.Windows.Forms.CheckBox
    Friend WithEvents TextValueBefore As System.Windows.Forms.TextBox
    Friend WithEvents CBAktifCari As System.Windows.Forms.CheckBox
End Class
