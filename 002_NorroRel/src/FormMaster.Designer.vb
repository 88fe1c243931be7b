<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMaster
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

    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents PanelMaster As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ButtonBatalMaster As System.Windows.Forms.Button
    Friend WithEvents TextService As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents ButtonSetMaster As System.Windows.Forms.Button
    Friend WithEvents TextPPN1 As System.Windows.Forms.TextBox
    Friend WithEvents TextPPN3 As System.Windows.Forms.TextBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextPPN2 As System.Windows.Forms.TextBox
    Friend WithEvents CBPrintIDKasir As System.Windows.Forms.CheckBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents TextNoKasir As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CBCaptainOrder As System.Windows.Forms.CheckBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMaster))
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.PanelMaster = New System.Windows.Forms.Panel
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.TextNoKasir = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBPrintIDKasir = New System.Windows.Forms.CheckBox
        Me.TextPPN3 = New System.Windows.Forms.TextBox
        Me.Label23 = New System.Windows.Forms.Label
        Me.TextPPN2 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.TextPPN1 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.ButtonBatalMaster = New System.Windows.Forms.Button
        Me.TextService = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.ButtonSetMaster = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.CBCaptainOrder = New System.Windows.Forms.CheckBox
        Me.PanelMaster.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ColorDialog1
        '
        '
        'PanelMaster
        '
        Me.PanelMaster.BackColor = System.Drawing.Color.White
        Me.PanelMaster.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelMaster.Controls.Add(Me.Panel3)
        Me.PanelMaster.ForeColor = System.Drawing.Color.Black
        Me.PanelMaster.Location = New System.Drawing.Point(8, 8)
        Me.PanelMaster.Name = "PanelMaster"
        Me.PanelMaster.Size = New System.Drawing.Size(744, 144)
        Me.PanelMaster.TabIndex = 494
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Panel3.Controls.Add(Me.CBCaptainOrder)
        Me.Panel3.Controls.Add(Me.TextNoKasir)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.CBPrintIDKasir)
        Me.Panel3.Controls.Add(Me.TextPPN3)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.TextPPN2)
        Me.Panel3.Controls.Add(Me.Label22)
        Me.Panel3.Controls.Add(Me.TextPPN1)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.ButtonBatalMaster)
        Me.Panel3.Controls.Add(Me.TextService)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.ButtonSetMaster)
        Me.Panel3.Location = New System.Drawing.Point(8, 6)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(728, 130)
        Me.Panel3.TabIndex = 9
        '
        'TextNoKasir
        '
        Me.TextNoKasir.BackColor = System.Drawing.Color.White
        Me.TextNoKasir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNoKasir.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextNoKasir.Location = New System.Drawing.Point(80, 72)
        Me.TextNoKasir.Name = "TextNoKasir"
        Me.TextNoKasir.Size = New System.Drawing.Size(344, 22)
        Me.TextNoKasir.TabIndex = 35
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 457
        Me.Label1.Text = "Start Day"
        '
        'CBPrintIDKasir
        '
        Me.CBPrintIDKasir.AutoSize = True
        Me.CBPrintIDKasir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBPrintIDKasir.Location = New System.Drawing.Point(80, 104)
        Me.CBPrintIDKasir.Name = "CBPrintIDKasir"
        Me.CBPrintIDKasir.Size = New System.Drawing.Size(106, 18)
        Me.CBPrintIDKasir.TabIndex = 455
        Me.CBPrintIDKasir.TabStop = False
        Me.CBPrintIDKasir.Text = "Print ID Cashier"
        Me.CBPrintIDKasir.UseVisualStyleBackColor = True
        '
        'TextPPN3
        '
        Me.TextPPN3.BackColor = System.Drawing.Color.White
        Me.TextPPN3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPPN3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextPPN3.Location = New System.Drawing.Point(80, 144)
        Me.TextPPN3.Name = "TextPPN3"
        Me.TextPPN3.Size = New System.Drawing.Size(344, 22)
        Me.TextPPN3.TabIndex = 36
        Me.TextPPN3.Visible = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(8, 144)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 16)
        Me.Label23.TabIndex = 452
        Me.Label23.Text = "TAX3"
        Me.Label23.Visible = False
        '
        'TextPPN2
        '
        Me.TextPPN2.BackColor = System.Drawing.Color.White
        Me.TextPPN2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPPN2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextPPN2.Location = New System.Drawing.Point(80, 120)
        Me.TextPPN2.Name = "TextPPN2"
        Me.TextPPN2.Size = New System.Drawing.Size(344, 22)
        Me.TextPPN2.TabIndex = 35
        Me.TextPPN2.Visible = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(8, 120)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 16)
        Me.Label22.TabIndex = 449
        Me.Label22.Text = "TAX2"
        Me.Label22.Visible = False
        '
        'TextPPN1
        '
        Me.TextPPN1.BackColor = System.Drawing.Color.White
        Me.TextPPN1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPPN1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextPPN1.Location = New System.Drawing.Point(80, 48)
        Me.TextPPN1.Name = "TextPPN1"
        Me.TextPPN1.Size = New System.Drawing.Size(344, 22)
        Me.TextPPN1.TabIndex = 34
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(8, 48)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 16)
        Me.Label17.TabIndex = 444
        Me.Label17.Text = "Tax"
        '
        'ButtonBatalMaster
        '
        Me.ButtonBatalMaster.BackColor = System.Drawing.Color.Black
        Me.ButtonBatalMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatalMaster.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBatalMaster.ForeColor = System.Drawing.Color.White
        Me.ButtonBatalMaster.Location = New System.Drawing.Point(568, 96)
        Me.ButtonBatalMaster.Name = "ButtonBatalMaster"
        Me.ButtonBatalMaster.Size = New System.Drawing.Size(152, 24)
        Me.ButtonBatalMaster.TabIndex = 38
        Me.ButtonBatalMaster.Text = "Cancel"
        Me.ButtonBatalMaster.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBatalMaster.UseVisualStyleBackColor = False
        '
        'TextService
        '
        Me.TextService.BackColor = System.Drawing.Color.White
        Me.TextService.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextService.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextService.Location = New System.Drawing.Point(80, 24)
        Me.TextService.Name = "TextService"
        Me.TextService.Size = New System.Drawing.Size(344, 22)
        Me.TextService.TabIndex = 33
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(8, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 16)
        Me.Label19.TabIndex = 161
        Me.Label19.Text = "Service"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Gray
        Me.Label21.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(728, 16)
        Me.Label21.TabIndex = 146
        Me.Label21.Text = "Master Detail"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonSetMaster
        '
        Me.ButtonSetMaster.BackColor = System.Drawing.Color.Black
        Me.ButtonSetMaster.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSetMaster.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonSetMaster.ForeColor = System.Drawing.Color.White
        Me.ButtonSetMaster.Location = New System.Drawing.Point(568, 24)
        Me.ButtonSetMaster.Name = "ButtonSetMaster"
        Me.ButtonSetMaster.Size = New System.Drawing.Size(152, 64)
        Me.ButtonSetMaster.TabIndex = 37
        Me.ButtonSetMaster.Text = "Set"
        Me.ButtonSetMaster.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonSetMaster.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(520, 168)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(224, 24)
        Me.Label39.TabIndex = 1048
        Me.Label39.Text = "MASTER"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(432, 160)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(320, 40)
        Me.Label47.TabIndex = 1047
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'CBCaptainOrder
        '
        Me.CBCaptainOrder.AutoSize = True
        Me.CBCaptainOrder.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBCaptainOrder.Location = New System.Drawing.Point(240, 104)
        Me.CBCaptainOrder.Name = "CBCaptainOrder"
        Me.CBCaptainOrder.Size = New System.Drawing.Size(186, 18)
        Me.CBCaptainOrder.TabIndex = 458
        Me.CBCaptainOrder.TabStop = False
        Me.CBCaptainOrder.Text = "Print Captain Order to Default"
        Me.CBCaptainOrder.UseVisualStyleBackColor = True
        '
        'FormMaster
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(762, 209)
        Me.Controls.Add(Me.PanelMaster)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormMaster"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Master"
        Me.PanelMaster.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
