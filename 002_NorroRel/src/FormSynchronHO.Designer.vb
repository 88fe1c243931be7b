<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormSynchronHO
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

    Friend WithEvents ButtonSend As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents CBMaster As System.Windows.Forms.CheckBox
    Friend WithEvents CBPaket As System.Windows.Forms.CheckBox
    Friend WithEvents CBResep As System.Windows.Forms.CheckBox
    Friend WithEvents CBDiscount As System.Windows.Forms.CheckBox
    Friend WithEvents CBPembayaran As System.Windows.Forms.CheckBox
    Friend WithEvents CBMember As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents DataGridLog As MyDataGrid

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSynchronHO))
        Me.DataGridLog = New MyDataGrid
        Me.ButtonSend = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.CBMaster = New System.Windows.Forms.CheckBox
        Me.CBPaket = New System.Windows.Forms.CheckBox
        Me.CBResep = New System.Windows.Forms.CheckBox
        Me.CBDiscount = New System.Windows.Forms.CheckBox
        Me.CBPembayaran = New System.Windows.Forms.CheckBox
        Me.CBMember = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.DataGridLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridLog
        '
        Me.DataGridLog.AlternatingBackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridLog.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridLog.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridLog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridLog.CaptionBackColor = System.Drawing.Color.Orange
        Me.DataGridLog.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGridLog.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridLog.CaptionVisible = False
        Me.DataGridLog.DataMember = ""
        Me.DataGridLog.FlatMode = True
        Me.DataGridLog.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGridLog.ForeColor = System.Drawing.Color.Black
        Me.DataGridLog.GridLineColor = System.Drawing.Color.Silver
        Me.DataGridLog.HeaderBackColor = System.Drawing.Color.Black
        Me.DataGridLog.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridLog.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridLog.LinkColor = System.Drawing.Color.DarkSlateBlue
        Me.DataGridLog.Location = New System.Drawing.Point(8, 184)
        Me.DataGridLog.Name = "DataGridLog"
        Me.DataGridLog.ParentRowsBackColor = System.Drawing.Color.LightGray
        Me.DataGridLog.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataGridLog.ReadOnly = True
        Me.DataGridLog.SelectionBackColor = System.Drawing.Color.Firebrick
        Me.DataGridLog.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridLog.Size = New System.Drawing.Size(704, 320)
        Me.DataGridLog.TabIndex = 2
        Me.DataGridLog.TabStop = False
        '
        'ButtonSend
        '
        Me.ButtonSend.BackColor = System.Drawing.Color.Black
        Me.ButtonSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSend.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSend.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ButtonSend.Location = New System.Drawing.Point(8, 80)
        Me.ButtonSend.Name = "ButtonSend"
        Me.ButtonSend.Size = New System.Drawing.Size(280, 40)
        Me.ButtonSend.TabIndex = 144
        Me.ButtonSend.Text = "Synchron"
        Me.ButtonSend.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(112, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(185, 24)
        Me.Label39.TabIndex = 1050
        Me.Label39.Text = "Synchron HO"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Black
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(8, 8)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(297, 40)
        Me.Label47.TabIndex = 1049
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CBMaster
        '
        Me.CBMaster.AutoSize = True
        Me.CBMaster.Checked = True
        Me.CBMaster.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBMaster.Location = New System.Drawing.Point(8, 8)
        Me.CBMaster.Name = "CBMaster"
        Me.CBMaster.Size = New System.Drawing.Size(89, 18)
        Me.CBMaster.TabIndex = 1051
        Me.CBMaster.Text = "Master Item"
        Me.CBMaster.UseVisualStyleBackColor = True
        '
        'CBPaket
        '
        Me.CBPaket.AutoSize = True
        Me.CBPaket.Checked = True
        Me.CBPaket.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBPaket.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBPaket.Location = New System.Drawing.Point(8, 32)
        Me.CBPaket.Name = "CBPaket"
        Me.CBPaket.Size = New System.Drawing.Size(94, 18)
        Me.CBPaket.TabIndex = 1052
        Me.CBPaket.Text = "Menu Bundle"
        Me.CBPaket.UseVisualStyleBackColor = True
        '
        'CBResep
        '
        Me.CBResep.AutoSize = True
        Me.CBResep.Checked = True
        Me.CBResep.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBResep.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBResep.Location = New System.Drawing.Point(8, 56)
        Me.CBResep.Name = "CBResep"
        Me.CBResep.Size = New System.Drawing.Size(93, 18)
        Me.CBResep.TabIndex = 1053
        Me.CBResep.Text = "Menu Recipe"
        Me.CBResep.UseVisualStyleBackColor = True
        '
        'CBDiscount
        '
        Me.CBDiscount.AutoSize = True
        Me.CBDiscount.Checked = True
        Me.CBDiscount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBDiscount.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBDiscount.Location = New System.Drawing.Point(160, 8)
        Me.CBDiscount.Name = "CBDiscount"
        Me.CBDiscount.Size = New System.Drawing.Size(128, 18)
        Me.CBDiscount.TabIndex = 1054
        Me.CBDiscount.Text = "Program Promotion"
        Me.CBDiscount.UseVisualStyleBackColor = True
        '
        'CBPembayaran
        '
        Me.CBPembayaran.AutoSize = True
        Me.CBPembayaran.Checked = True
        Me.CBPembayaran.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBPembayaran.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBPembayaran.Location = New System.Drawing.Point(160, 32)
        Me.CBPembayaran.Name = "CBPembayaran"
        Me.CBPembayaran.Size = New System.Drawing.Size(103, 18)
        Me.CBPembayaran.TabIndex = 1055
        Me.CBPembayaran.Text = "Payment Type"
        Me.CBPembayaran.UseVisualStyleBackColor = True
        '
        'CBMember
        '
        Me.CBMember.AutoSize = True
        Me.CBMember.Checked = True
        Me.CBMember.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CBMember.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBMember.Location = New System.Drawing.Point(160, 56)
        Me.CBMember.Name = "CBMember"
        Me.CBMember.Size = New System.Drawing.Size(67, 18)
        Me.CBMember.TabIndex = 1056
        Me.CBMember.Text = "Member"
        Me.CBMember.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel1.Controls.Add(Me.CBMaster)
        Me.Panel1.Controls.Add(Me.CBMember)
        Me.Panel1.Controls.Add(Me.ButtonSend)
        Me.Panel1.Controls.Add(Me.CBPembayaran)
        Me.Panel1.Controls.Add(Me.CBPaket)
        Me.Panel1.Controls.Add(Me.CBDiscount)
        Me.Panel1.Controls.Add(Me.CBResep)
        Me.Panel1.Location = New System.Drawing.Point(8, 48)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(296, 128)
        Me.Panel1.TabIndex = 1057
        '
        'FormSynchronHO
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(722, 514)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.DataGridLog)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormSynchronHO"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Synchron HO"
        CType(Me.DataGridLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
