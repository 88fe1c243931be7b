<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMeja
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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ButtonPreview As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TextY As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TextX As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextKursi As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextNomor As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ButtonGet As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonTambah As System.Windows.Forms.Button
    Friend WithEvents ButtonSet As System.Windows.Forms.Button
    Friend WithEvents TextID As System.Windows.Forms.TextBox
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormMeja))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label8 = New System.Windows.Forms.Label
        Me.PanelLevel = New System.Windows.Forms.Panel
        Me.Panel10 = New System.Windows.Forms.Panel
        Me.ButtonLevelNext = New System.Windows.Forms.Button
        Me.ButtonLevelPrev = New System.Windows.Forms.Button
        Me.TextLevel = New System.Windows.Forms.TextBox
        Me.PanelMeja = New System.Windows.Forms.Panel
        Me.ButtonAktif = New System.Windows.Forms.Button
        Me.ButtonPasif = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TextID = New System.Windows.Forms.TextBox
        Me.ButtonCancel = New System.Windows.Forms.Button
        Me.ButtonSet = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ButtonPreview = New System.Windows.Forms.Button
        Me.ButtonGet = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.TextY = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.TextX = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextHeight = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextWidth = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextKursi = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextNomor = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ButtonTambah = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.PanelLevel.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.PanelMeja.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(170, Byte), Integer), CType(CType(170, Byte), Integer), CType(CType(170, Byte), Integer))
        Me.Label8.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DarkGray
        Me.Label8.Location = New System.Drawing.Point(8, 896)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(992, 8)
        Me.Label8.TabIndex = 462
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelLevel
        '
        Me.PanelLevel.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.PanelLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLevel.Controls.Add(Me.Panel10)
        Me.PanelLevel.Controls.Add(Me.PanelMeja)
        Me.PanelLevel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLevel.Location = New System.Drawing.Point(8, 55)
        Me.PanelLevel.Name = "PanelLevel"
        Me.PanelLevel.Size = New System.Drawing.Size(736, 600)
        Me.PanelLevel.TabIndex = 0
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.Black
        Me.Panel10.Controls.Add(Me.ButtonLevelNext)
        Me.Panel10.Controls.Add(Me.ButtonLevelPrev)
        Me.Panel10.Controls.Add(Me.TextLevel)
        Me.Panel10.Location = New System.Drawing.Point(8, 544)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(720, 48)
        Me.Panel10.TabIndex = 1
        '
        'ButtonLevelNext
        '
        Me.ButtonLevelNext.BackColor = System.Drawing.Color.White
        Me.ButtonLevelNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLevelNext.Font = New System.Drawing.Font("Tahoma", 14.25!)
        Me.ButtonLevelNext.ForeColor = System.Drawing.Color.Gray
        Me.ButtonLevelNext.Location = New System.Drawing.Point(360, 8)
        Me.ButtonLevelNext.Name = "ButtonLevelNext"
        Me.ButtonLevelNext.Size = New System.Drawing.Size(32, 32)
        Me.ButtonLevelNext.TabIndex = 4
        Me.ButtonLevelNext.Text = ">"
        Me.ButtonLevelNext.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonLevelNext.UseVisualStyleBackColor = False
        '
        'ButtonLevelPrev
        '
        Me.ButtonLevelPrev.BackColor = System.Drawing.Color.White
        Me.ButtonLevelPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLevelPrev.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLevelPrev.ForeColor = System.Drawing.Color.Gray
        Me.ButtonLevelPrev.Location = New System.Drawing.Point(320, 8)
        Me.ButtonLevelPrev.Name = "ButtonLevelPrev"
        Me.ButtonLevelPrev.Size = New System.Drawing.Size(32, 32)
        Me.ButtonLevelPrev.TabIndex = 3
        Me.ButtonLevelPrev.Text = "<"
        Me.ButtonLevelPrev.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonLevelPrev.UseVisualStyleBackColor = False
        '
        'TextLevel
        '
        Me.TextLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextLevel.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLevel.Location = New System.Drawing.Point(8, 8)
        Me.TextLevel.Name = "TextLevel"
        Me.TextLevel.Size = New System.Drawing.Size(304, 27)
        Me.TextLevel.TabIndex = 2
        Me.TextLevel.Text = "1st Floor"
        '
        'PanelMeja
        '
        Me.PanelMeja.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.PanelMeja.Controls.Add(Me.ButtonAktif)
        Me.PanelMeja.Controls.Add(Me.ButtonPasif)
        Me.PanelMeja.Location = New System.Drawing.Point(8, 8)
        Me.PanelMeja.Name = "PanelMeja"
        Me.PanelMeja.Size = New System.Drawing.Size(720, 536)
        Me.PanelMeja.TabIndex = 489
        '
        'ButtonAktif
        '
        Me.ButtonAktif.BackColor = System.Drawing.Color.SteelBlue
        Me.ButtonAktif.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAktif.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAktif.ForeColor = System.Drawing.Color.White
        Me.ButtonAktif.Location = New System.Drawing.Point(8, 104)
        Me.ButtonAktif.Name = "ButtonAktif"
        Me.ButtonAktif.Size = New System.Drawing.Size(128, 48)
        Me.ButtonAktif.TabIndex = 18
        Me.ButtonAktif.Text = "1"
        Me.ButtonAktif.UseVisualStyleBackColor = False
        Me.ButtonAktif.Visible = False
        '
        'ButtonPasif
        '
        Me.ButtonPasif.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.ButtonPasif.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPasif.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPasif.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonPasif.Location = New System.Drawing.Point(144, 104)
        Me.ButtonPasif.Name = "ButtonPasif"
        Me.ButtonPasif.Size = New System.Drawing.Size(128, 48)
        Me.ButtonPasif.TabIndex = 18
        Me.ButtonPasif.Text = "2"
        Me.ButtonPasif.UseVisualStyleBackColor = False
        Me.ButtonPasif.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Panel1.Controls.Add(Me.TextID)
        Me.Panel1.Controls.Add(Me.ButtonCancel)
        Me.Panel1.Controls.Add(Me.ButtonSet)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.ButtonGet)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.TextY)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.TextX)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TextHeight)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TextWidth)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TextKursi)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.TextNomor)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.ButtonTambah)
        Me.Panel1.Location = New System.Drawing.Point(753, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 543)
        Me.Panel1.TabIndex = 5
        '
        'TextID
        '
        Me.TextID.BackColor = System.Drawing.Color.White
        Me.TextID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextID.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextID.Location = New System.Drawing.Point(8, 440)
        Me.TextID.Name = "TextID"
        Me.TextID.Size = New System.Drawing.Size(48, 22)
        Me.TextID.TabIndex = 182
        Me.TextID.Visible = False
        '
        'ButtonCancel
        '
        Me.ButtonCancel.BackColor = System.Drawing.Color.Black
        Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonCancel.ForeColor = System.Drawing.Color.White
        Me.ButtonCancel.Location = New System.Drawing.Point(72, 510)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(152, 24)
        Me.ButtonCancel.TabIndex = 181
        Me.ButtonCancel.Text = "Batal"
        Me.ButtonCancel.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCancel.UseVisualStyleBackColor = False
        '
        'ButtonSet
        '
        Me.ButtonSet.BackColor = System.Drawing.Color.Black
        Me.ButtonSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonSet.ForeColor = System.Drawing.Color.White
        Me.ButtonSet.Location = New System.Drawing.Point(72, 440)
        Me.ButtonSet.Name = "ButtonSet"
        Me.ButtonSet.Size = New System.Drawing.Size(152, 64)
        Me.ButtonSet.TabIndex = 179
        Me.ButtonSet.Text = "Set"
        Me.ButtonSet.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonSet.UseVisualStyleBackColor = False
        Me.ButtonSet.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.DimGray
        Me.Panel2.Controls.Add(Me.ButtonPreview)
        Me.Panel2.Location = New System.Drawing.Point(8, 144)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(216, 184)
        Me.Panel2.TabIndex = 178
        '
        'ButtonPreview
        '
        Me.ButtonPreview.BackColor = System.Drawing.Color.SteelBlue
        Me.ButtonPreview.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPreview.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPreview.ForeColor = System.Drawing.Color.White
        Me.ButtonPreview.Location = New System.Drawing.Point(8, 8)
        Me.ButtonPreview.Name = "ButtonPreview"
        Me.ButtonPreview.Size = New System.Drawing.Size(128, 48)
        Me.ButtonPreview.TabIndex = 176
        Me.ButtonPreview.Text = "Preview"
        Me.ButtonPreview.UseVisualStyleBackColor = False
        '
        'ButtonGet
        '
        Me.ButtonGet.BackColor = System.Drawing.Color.Black
        Me.ButtonGet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonGet.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonGet.ForeColor = System.Drawing.Color.White
        Me.ButtonGet.Location = New System.Drawing.Point(96, 88)
        Me.ButtonGet.Name = "ButtonGet"
        Me.ButtonGet.Size = New System.Drawing.Size(128, 24)
        Me.ButtonGet.TabIndex = 177
        Me.ButtonGet.Text = "Get"
        Me.ButtonGet.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(152, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(24, 16)
        Me.Label7.TabIndex = 175
        Me.Label7.Text = "Y"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextY
        '
        Me.TextY.BackColor = System.Drawing.Color.White
        Me.TextY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextY.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextY.Location = New System.Drawing.Point(176, 64)
        Me.TextY.Name = "TextY"
        Me.TextY.Size = New System.Drawing.Size(48, 22)
        Me.TextY.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(72, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(24, 16)
        Me.Label9.TabIndex = 173
        Me.Label9.Text = "X"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextX
        '
        Me.TextX.BackColor = System.Drawing.Color.White
        Me.TextX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextX.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextX.Location = New System.Drawing.Point(96, 64)
        Me.TextX.Name = "TextX"
        Me.TextX.Size = New System.Drawing.Size(48, 22)
        Me.TextX.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(8, 64)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 16)
        Me.Label10.TabIndex = 171
        Me.Label10.Text = "Location"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(152, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.TabIndex = 170
        Me.Label4.Text = "H"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextHeight
        '
        Me.TextHeight.BackColor = System.Drawing.Color.White
        Me.TextHeight.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextHeight.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextHeight.Location = New System.Drawing.Point(176, 120)
        Me.TextHeight.Name = "TextHeight"
        Me.TextHeight.Size = New System.Drawing.Size(48, 22)
        Me.TextHeight.TabIndex = 9
        Me.TextHeight.Text = "48"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(72, 120)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.TabIndex = 168
        Me.Label3.Text = "W"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TextWidth
        '
        Me.TextWidth.BackColor = System.Drawing.Color.White
        Me.TextWidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextWidth.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextWidth.Location = New System.Drawing.Point(96, 120)
        Me.TextWidth.Name = "TextWidth"
        Me.TextWidth.Size = New System.Drawing.Size(48, 22)
        Me.TextWidth.TabIndex = 8
        Me.TextWidth.Text = "128"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 166
        Me.Label2.Text = "Size"
        '
        'TextKursi
        '
        Me.TextKursi.BackColor = System.Drawing.Color.White
        Me.TextKursi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextKursi.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextKursi.Location = New System.Drawing.Point(80, 32)
        Me.TextKursi.Name = "TextKursi"
        Me.TextKursi.Size = New System.Drawing.Size(144, 22)
        Me.TextKursi.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 165
        Me.Label1.Text = "#Person"
        '
        'TextNomor
        '
        Me.TextNomor.BackColor = System.Drawing.Color.White
        Me.TextNomor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNomor.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextNomor.Location = New System.Drawing.Point(80, 8)
        Me.TextNomor.Name = "TextNomor"
        Me.TextNomor.Size = New System.Drawing.Size(144, 22)
        Me.TextNomor.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 10)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 16)
        Me.Label6.TabIndex = 163
        Me.Label6.Text = "Number"
        '
        'ButtonTambah
        '
        Me.ButtonTambah.BackColor = System.Drawing.Color.Black
        Me.ButtonTambah.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTambah.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonTambah.ForeColor = System.Drawing.Color.White
        Me.ButtonTambah.Location = New System.Drawing.Point(72, 440)
        Me.ButtonTambah.Name = "ButtonTambah"
        Me.ButtonTambah.Size = New System.Drawing.Size(152, 64)
        Me.ButtonTambah.TabIndex = 180
        Me.ButtonTambah.Text = "Tambah"
        Me.ButtonTambah.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonTambah.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(89, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(191, 24)
        Me.Label39.TabIndex = 1048
        Me.Label39.Text = "Table Layout"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(9, 8)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(279, 40)
        Me.Label47.TabIndex = 1047
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FormMeja
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1000, 663)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.PanelLevel)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormMeja"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Table Layout"
        Me.PanelLevel.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.PanelMeja.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents PanelLevel As System.Windows.Forms.Panel
    Friend WithEvents ButtonLevelNext As System.Windows.Forms.Button
    Friend WithEvents ButtonLevelPrev As System.Windows.Forms.Button
    Friend WithEvents ButtonPasif As System.Windows.Forms.Button
    Friend WithEvents ButtonAktif As System.Windows.Forms.Button
    Friend WithEvents PanelMeja As System.Windows.Forms.Panel
    Friend WithEvents TextLevel As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label8 As System.Windows.Forms.Label

End Class
