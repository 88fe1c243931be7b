Partial Public Class FormLogin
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
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextUsername As System.Windows.Forms.TextBox
    Friend WithEvents TextPassword As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormLogin))
        Me.TextPassword = New System.Windows.Forms.TextBox
        Me.TextUsername = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ButtonBatal = New System.Windows.Forms.Button
        Me.ButtonMasuk = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextPassword
        '
        Me.TextPassword.BackColor = System.Drawing.Color.Black
        Me.TextPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPassword.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextPassword.ForeColor = System.Drawing.Color.White
        Me.TextPassword.Location = New System.Drawing.Point(88, 32)
        Me.TextPassword.Name = "TextPassword"
        Me.TextPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextPassword.Size = New System.Drawing.Size(160, 22)
        Me.TextPassword.TabIndex = 1
        '
        'TextUsername
        '
        Me.TextUsername.BackColor = System.Drawing.Color.Black
        Me.TextUsername.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextUsername.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextUsername.ForeColor = System.Drawing.Color.White
        Me.TextUsername.Location = New System.Drawing.Point(88, 8)
        Me.TextUsername.Name = "TextUsername"
        Me.TextUsername.Size = New System.Drawing.Size(160, 22)
        Me.TextUsername.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.Location = New System.Drawing.Point(16, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Password"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DimGray
        Me.Label2.Location = New System.Drawing.Point(16, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Username"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.White
        Me.Panel2.Controls.Add(Me.ButtonBatal)
        Me.Panel2.Controls.Add(Me.ButtonMasuk)
        Me.Panel2.Controls.Add(Me.TextUsername)
        Me.Panel2.Controls.Add(Me.TextPassword)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(0, 40)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(376, 64)
        Me.Panel2.TabIndex = 20
        '
        'ButtonBatal
        '
        Me.ButtonBatal.BackColor = System.Drawing.Color.Black
        Me.ButtonBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonBatal.Image = CType(resources.GetObject("ButtonBatal.Image"), System.Drawing.Image)
        Me.ButtonBatal.Location = New System.Drawing.Point(320, 8)
        Me.ButtonBatal.Name = "ButtonBatal"
        Me.ButtonBatal.Size = New System.Drawing.Size(48, 48)
        Me.ButtonBatal.TabIndex = 4
        Me.ButtonBatal.UseVisualStyleBackColor = False
        '
        'ButtonMasuk
        '
        Me.ButtonMasuk.BackColor = System.Drawing.Color.Black
        Me.ButtonMasuk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMasuk.ForeColor = System.Drawing.Color.White
        Me.ButtonMasuk.Image = CType(resources.GetObject("ButtonMasuk.Image"), System.Drawing.Image)
        Me.ButtonMasuk.Location = New System.Drawing.Point(256, 8)
        Me.ButtonMasuk.Name = "ButtonMasuk"
        Me.ButtonMasuk.Size = New System.Drawing.Size(56, 48)
        Me.ButtonMasuk.TabIndex = 3
        Me.ButtonMasuk.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(56, 8)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(136, 24)
        Me.Label39.TabIndex = 1042
        Me.Label39.Text = "settle"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(104, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(224, 40)
        Me.Label47.TabIndex = 1041
        Me.Label47.Text = "UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormLogin
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(375, 114)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormLogin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Login"
        Me.TopMost = True
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ButtonMasuk As System.Windows.Forms.Button
    Friend WithEvents ButtonBatal As System.Windows.Forms.Button
End Class
