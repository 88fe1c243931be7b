<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormPassword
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPassword))
        Me.ButtonMasuk = New System.Windows.Forms.Button()
        Me.ButtonBatal = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ButtonLDel = New System.Windows.Forms.Button()
        Me.ButtonLBatal = New System.Windows.Forms.Button()
        Me.ButtonL4 = New System.Windows.Forms.Button()
        Me.ButtonL0 = New System.Windows.Forms.Button()
        Me.ButtonL5 = New System.Windows.Forms.Button()
        Me.ButtonL7 = New System.Windows.Forms.Button()
        Me.ButtonL6 = New System.Windows.Forms.Button()
        Me.ButtonL8 = New System.Windows.Forms.Button()
        Me.ButtonL3 = New System.Windows.Forms.Button()
        Me.ButtonL9 = New System.Windows.Forms.Button()
        Me.ButtonL2 = New System.Windows.Forms.Button()
        Me.ButtonL1 = New System.Windows.Forms.Button()
        Me.TextPassword = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonMasuk
        '
        Me.ButtonMasuk.BackColor = System.Drawing.Color.Black
        Me.ButtonMasuk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMasuk.ForeColor = System.Drawing.Color.White
        Me.ButtonMasuk.Image = CType(resources.GetObject("ButtonMasuk.Image"), System.Drawing.Image)
        Me.ButtonMasuk.Location = New System.Drawing.Point(200, 7)
        Me.ButtonMasuk.Name = "ButtonMasuk"
        Me.ButtonMasuk.Size = New System.Drawing.Size(81, 193)
        Me.ButtonMasuk.TabIndex = 7
        Me.ButtonMasuk.UseVisualStyleBackColor = False
        '
        'ButtonBatal
        '
        Me.ButtonBatal.BackColor = System.Drawing.Color.Black
        Me.ButtonBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonBatal.Image = CType(resources.GetObject("ButtonBatal.Image"), System.Drawing.Image)
        Me.ButtonBatal.Location = New System.Drawing.Point(200, 200)
        Me.ButtonBatal.Name = "ButtonBatal"
        Me.ButtonBatal.Size = New System.Drawing.Size(80, 64)
        Me.ButtonBatal.TabIndex = 8
        Me.ButtonBatal.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(8, 8)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(136, 24)
        Me.Label39.TabIndex = 467
        Me.Label39.Text = "settle"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(56, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(224, 40)
        Me.Label47.TabIndex = 466
        Me.Label47.Text = "UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.Gainsboro
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.ButtonLDel)
        Me.Panel5.Controls.Add(Me.ButtonLBatal)
        Me.Panel5.Controls.Add(Me.ButtonL4)
        Me.Panel5.Controls.Add(Me.ButtonL0)
        Me.Panel5.Controls.Add(Me.ButtonL5)
        Me.Panel5.Controls.Add(Me.ButtonBatal)
        Me.Panel5.Controls.Add(Me.ButtonMasuk)
        Me.Panel5.Controls.Add(Me.ButtonL7)
        Me.Panel5.Controls.Add(Me.ButtonL6)
        Me.Panel5.Controls.Add(Me.ButtonL8)
        Me.Panel5.Controls.Add(Me.ButtonL3)
        Me.Panel5.Controls.Add(Me.ButtonL9)
        Me.Panel5.Controls.Add(Me.ButtonL2)
        Me.Panel5.Controls.Add(Me.ButtonL1)
        Me.Panel5.ForeColor = System.Drawing.Color.White
        Me.Panel5.Location = New System.Drawing.Point(8, 112)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(288, 320)
        Me.Panel5.TabIndex = 500
        '
        'ButtonLDel
        '
        Me.ButtonLDel.BackColor = System.Drawing.Color.Black
        Me.ButtonLDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLDel.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLDel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonLDel.Location = New System.Drawing.Point(72, 200)
        Me.ButtonLDel.Name = "ButtonLDel"
        Me.ButtonLDel.Size = New System.Drawing.Size(128, 64)
        Me.ButtonLDel.TabIndex = 433
        Me.ButtonLDel.TabStop = False
        Me.ButtonLDel.Text = "DEL"
        Me.ButtonLDel.UseVisualStyleBackColor = False
        '
        'ButtonLBatal
        '
        Me.ButtonLBatal.BackColor = System.Drawing.Color.Black
        Me.ButtonLBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLBatal.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonLBatal.Location = New System.Drawing.Point(8, 264)
        Me.ButtonLBatal.Name = "ButtonLBatal"
        Me.ButtonLBatal.Size = New System.Drawing.Size(192, 48)
        Me.ButtonLBatal.TabIndex = 4
        Me.ButtonLBatal.TabStop = False
        Me.ButtonLBatal.Text = "Clear"
        Me.ButtonLBatal.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonLBatal.UseVisualStyleBackColor = False
        '
        'ButtonL4
        '
        Me.ButtonL4.BackColor = System.Drawing.Color.Black
        Me.ButtonL4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL4.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL4.Location = New System.Drawing.Point(8, 72)
        Me.ButtonL4.Name = "ButtonL4"
        Me.ButtonL4.Size = New System.Drawing.Size(64, 64)
        Me.ButtonL4.TabIndex = 428
        Me.ButtonL4.TabStop = False
        Me.ButtonL4.Text = "4"
        Me.ButtonL4.UseVisualStyleBackColor = False
        '
        'ButtonL0
        '
        Me.ButtonL0.BackColor = System.Drawing.Color.Black
        Me.ButtonL0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL0.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL0.Location = New System.Drawing.Point(8, 200)
        Me.ButtonL0.Name = "ButtonL0"
        Me.ButtonL0.Size = New System.Drawing.Size(64, 64)
        Me.ButtonL0.TabIndex = 432
        Me.ButtonL0.TabStop = False
        Me.ButtonL0.Text = "0"
        Me.ButtonL0.UseVisualStyleBackColor = False
        '
        'ButtonL5
        '
        Me.ButtonL5.BackColor = System.Drawing.Color.Black
        Me.ButtonL5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL5.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL5.Location = New System.Drawing.Point(72, 72)
        Me.ButtonL5.Name = "ButtonL5"
        Me.ButtonL5.Size = New System.Drawing.Size(64, 64)
        Me.ButtonL5.TabIndex = 427
        Me.ButtonL5.TabStop = False
        Me.ButtonL5.Text = "5"
        Me.ButtonL5.UseVisualStyleBackColor = False
        '
        'ButtonL7
        '
        Me.ButtonL7.BackColor = System.Drawing.Color.Black
        Me.ButtonL7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL7.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL7.Location = New System.Drawing.Point(8, 136)
        Me.ButtonL7.Name = "ButtonL7"
        Me.ButtonL7.Size = New System.Drawing.Size(64, 64)
        Me.ButtonL7.TabIndex = 431
        Me.ButtonL7.TabStop = False
        Me.ButtonL7.Text = "7"
        Me.ButtonL7.UseVisualStyleBackColor = False
        '
        'ButtonL6
        '
        Me.ButtonL6.BackColor = System.Drawing.Color.Black
        Me.ButtonL6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL6.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL6.Location = New System.Drawing.Point(136, 72)
        Me.ButtonL6.Name = "ButtonL6"
        Me.ButtonL6.Size = New System.Drawing.Size(64, 64)
        Me.ButtonL6.TabIndex = 426
        Me.ButtonL6.TabStop = False
        Me.ButtonL6.Text = "6"
        Me.ButtonL6.UseVisualStyleBackColor = False
        '
        'ButtonL8
        '
        Me.ButtonL8.BackColor = System.Drawing.Color.Black
        Me.ButtonL8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL8.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL8.Location = New System.Drawing.Point(72, 136)
        Me.ButtonL8.Name = "ButtonL8"
        Me.ButtonL8.Size = New System.Drawing.Size(64, 64)
        Me.ButtonL8.TabIndex = 430
        Me.ButtonL8.TabStop = False
        Me.ButtonL8.Text = "8"
        Me.ButtonL8.UseVisualStyleBackColor = False
        '
        'ButtonL3
        '
        Me.ButtonL3.BackColor = System.Drawing.Color.Black
        Me.ButtonL3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL3.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL3.Location = New System.Drawing.Point(136, 8)
        Me.ButtonL3.Name = "ButtonL3"
        Me.ButtonL3.Size = New System.Drawing.Size(64, 64)
        Me.ButtonL3.TabIndex = 425
        Me.ButtonL3.TabStop = False
        Me.ButtonL3.Text = "3"
        Me.ButtonL3.UseVisualStyleBackColor = False
        '
        'ButtonL9
        '
        Me.ButtonL9.BackColor = System.Drawing.Color.Black
        Me.ButtonL9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL9.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL9.Location = New System.Drawing.Point(136, 136)
        Me.ButtonL9.Name = "ButtonL9"
        Me.ButtonL9.Size = New System.Drawing.Size(64, 64)
        Me.ButtonL9.TabIndex = 429
        Me.ButtonL9.TabStop = False
        Me.ButtonL9.Text = "9"
        Me.ButtonL9.UseVisualStyleBackColor = False
        '
        'ButtonL2
        '
        Me.ButtonL2.BackColor = System.Drawing.Color.Black
        Me.ButtonL2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL2.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL2.Location = New System.Drawing.Point(72, 8)
        Me.ButtonL2.Name = "ButtonL2"
        Me.ButtonL2.Size = New System.Drawing.Size(64, 64)
        Me.ButtonL2.TabIndex = 424
        Me.ButtonL2.TabStop = False
        Me.ButtonL2.Text = "2"
        Me.ButtonL2.UseVisualStyleBackColor = False
        '
        'ButtonL1
        '
        Me.ButtonL1.BackColor = System.Drawing.Color.Black
        Me.ButtonL1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL1.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL1.Location = New System.Drawing.Point(8, 8)
        Me.ButtonL1.Name = "ButtonL1"
        Me.ButtonL1.Size = New System.Drawing.Size(64, 64)
        Me.ButtonL1.TabIndex = 423
        Me.ButtonL1.TabStop = False
        Me.ButtonL1.Text = "1"
        Me.ButtonL1.UseVisualStyleBackColor = False
        '
        'TextPassword
        '
        Me.TextPassword.BackColor = System.Drawing.Color.Black
        Me.TextPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPassword.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPassword.ForeColor = System.Drawing.Color.DarkOrange
        Me.TextPassword.Location = New System.Drawing.Point(16, 72)
        Me.TextPassword.Name = "TextPassword"
        Me.TextPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(43)
        Me.TextPassword.Size = New System.Drawing.Size(272, 30)
        Me.TextPassword.TabIndex = 501
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(8, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(288, 60)
        Me.Label10.TabIndex = 502
        Me.Label10.Text = "Authorization >"
        '
        'FormPassword
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(307, 442)
        Me.Controls.Add(Me.TextPassword)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.Name = "FormPassword"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormPassword"
        Me.Panel5.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonMasuk As System.Windows.Forms.Button
    Friend WithEvents ButtonBatal As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ButtonLDel As System.Windows.Forms.Button
    Friend WithEvents ButtonLBatal As System.Windows.Forms.Button
    Friend WithEvents ButtonL4 As System.Windows.Forms.Button
    Friend WithEvents ButtonL0 As System.Windows.Forms.Button
    Friend WithEvents ButtonL5 As System.Windows.Forms.Button
    Friend WithEvents ButtonL7 As System.Windows.Forms.Button
    Friend WithEvents ButtonL6 As System.Windows.Forms.Button
    Friend WithEvents ButtonL8 As System.Windows.Forms.Button
    Friend WithEvents ButtonL3 As System.Windows.Forms.Button
    Friend WithEvents ButtonL9 As System.Windows.Forms.Button
    Friend WithEvents ButtonL2 As System.Windows.Forms.Button
    Friend WithEvents TextPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ButtonL1 As System.Windows.Forms.Button
End Class
