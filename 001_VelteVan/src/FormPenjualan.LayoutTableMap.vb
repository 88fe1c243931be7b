Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    'Do not modify the following code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart4()
        Me.PanelNumpad.Controls.Add(Me.ButtonNum0)
        Me.PanelNumpad.Controls.Add(Me.ButtonNum5)
        Me.PanelNumpad.Controls.Add(Me.ButtonNum7)
        Me.PanelNumpad.Controls.Add(Me.ButtonNum6)
        Me.PanelNumpad.Controls.Add(Me.ButtonNum8)
        Me.PanelNumpad.Controls.Add(Me.ButtonNum3)
        Me.PanelNumpad.Controls.Add(Me.ButtonNum9)
        Me.PanelNumpad.Controls.Add(Me.ButtonNum2)
        Me.PanelNumpad.Controls.Add(Me.ButtonNum1)
        Me.PanelNumpad.ForeColor = System.Drawing.Color.White
        Me.PanelNumpad.Location = New System.Drawing.Point(0, 448)
        Me.PanelNumpad.Name = "PanelNumpad"
        Me.PanelNumpad.Size = New System.Drawing.Size(272, 288)
        Me.PanelNumpad.TabIndex = 482
        Me.PanelNumpad.Visible = False
        '
        'ButtonNum00
        '
        Me.ButtonNum00.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonNum00.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNum00.Font = New System.Drawing.Font("Tahoma", 21.75!)
        Me.ButtonNum00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNum00.Location = New System.Drawing.Point(96, 208)
        Me.ButtonNum00.Name = "ButtonNum00"
        Me.ButtonNum00.Size = New System.Drawing.Size(80, 64)
        Me.ButtonNum00.TabIndex = 434
        Me.ButtonNum00.TabStop = False
        Me.ButtonNum00.Text = "00"
        Me.ButtonNum00.UseVisualStyleBackColor = False
        '
        'ButtonNumDel
        '
        Me.ButtonNumDel.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonNumDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNumDel.Font = New System.Drawing.Font("Tahoma", 20.25!)
        Me.ButtonNumDel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNumDel.Location = New System.Drawing.Point(176, 208)
        Me.ButtonNumDel.Name = "ButtonNumDel"
        Me.ButtonNumDel.Size = New System.Drawing.Size(80, 64)
        Me.ButtonNumDel.TabIndex = 433
        Me.ButtonNumDel.TabStop = False
        Me.ButtonNumDel.Text = "DEL"
        Me.ButtonNumDel.UseVisualStyleBackColor = False
        '
        'ButtonNum4
        '
        Me.ButtonNum4.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonNum4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNum4.Font = New System.Drawing.Font("Tahoma", 21.75!)
        Me.ButtonNum4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNum4.Location = New System.Drawing.Point(16, 80)
        Me.ButtonNum4.Name = "ButtonNum4"
        Me.ButtonNum4.Size = New System.Drawing.Size(80, 64)
        Me.ButtonNum4.TabIndex = 428
        Me.ButtonNum4.TabStop = False
        Me.ButtonNum4.Text = "4"
        Me.ButtonNum4.UseVisualStyleBackColor = False
        '
        'ButtonNum0
        '
        Me.ButtonNum0.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonNum0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNum0.Font = New System.Drawing.Font("Tahoma", 21.75!)
        Me.ButtonNum0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNum0.Location = New System.Drawing.Point(16, 208)
        Me.ButtonNum0.Name = "ButtonNum0"
        Me.ButtonNum0.Size = New System.Drawing.Size(80, 64)
        Me.ButtonNum0.TabIndex = 432
        Me.ButtonNum0.TabStop = False
        Me.ButtonNum0.Text = "0"
        Me.ButtonNum0.UseVisualStyleBackColor = False
        '
        'ButtonNum5
        '
        Me.ButtonNum5.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonNum5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNum5.Font = New System.Drawing.Font("Tahoma", 21.75!)
        Me.ButtonNum5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNum5.Location = New System.Drawing.Point(96, 80)
        Me.ButtonNum5.Name = "ButtonNum5"
        Me.ButtonNum5.Size = New System.Drawing.Size(80, 64)
        Me.ButtonNum5.TabIndex = 427
        Me.ButtonNum5.TabStop = False
        Me.ButtonNum5.Text = "5"
        Me.ButtonNum5.UseVisualStyleBackColor = False
        '
        'ButtonNum7
        '
        Me.ButtonNum7.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonNum7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNum7.Font = New System.Drawing.Font("Tahoma", 21.75!)
        Me.ButtonNum7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNum7.Location = New System.Drawing.Point(16, 144)
        Me.ButtonNum7.Name = "ButtonNum7"
        Me.ButtonNum7.Size = New System.Drawing.Size(80, 64)
        Me.ButtonNum7.TabIndex = 431
        Me.ButtonNum7.TabStop = False
        Me.ButtonNum7.Text = "7"
        Me.ButtonNum7.UseVisualStyleBackColor = False
        '
        'ButtonNum6
        '
        Me.ButtonNum6.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonNum6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNum6.Font = New System.Drawing.Font("Tahoma", 21.75!)
        Me.ButtonNum6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNum6.Location = New System.Drawing.Point(176, 80)
        Me.ButtonNum6.Name = "ButtonNum6"
        Me.ButtonNum6.Size = New System.Drawing.Size(80, 64)
        Me.ButtonNum6.TabIndex = 426
        Me.ButtonNum6.TabStop = False
        Me.ButtonNum6.Text = "6"
        Me.ButtonNum6.UseVisualStyleBackColor = False
        '
        'ButtonNum8
        '
        Me.ButtonNum8.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonNum8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNum8.Font = New System.Drawing.Font("Tahoma", 21.75!)
        Me.ButtonNum8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNum8.Location = New System.Drawing.Point(96, 144)
        Me.ButtonNum8.Name = "ButtonNum8"
        Me.ButtonNum8.Size = New System.Drawing.Size(80, 64)
        Me.ButtonNum8.TabIndex = 430
        Me.ButtonNum8.TabStop = False
        Me.ButtonNum8.Text = "8"
        Me.ButtonNum8.UseVisualStyleBackColor = False
        '
        'ButtonNum3
        '
        Me.ButtonNum3.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonNum3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNum3.Font = New System.Drawing.Font("Tahoma", 21.75!)
        Me.ButtonNum3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNum3.Location = New System.Drawing.Point(176, 16)
        Me.ButtonNum3.Name = "ButtonNum3"
        Me.ButtonNum3.Size = New System.Drawing.Size(80, 64)
        Me.ButtonNum3.TabIndex = 425
        Me.ButtonNum3.TabStop = False
        Me.ButtonNum3.Text = "3"
        Me.ButtonNum3.UseVisualStyleBackColor = False
        '
        'ButtonNum9
        '
        Me.ButtonNum9.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonNum9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNum9.Font = New System.Drawing.Font("Tahoma", 21.75!)
        Me.ButtonNum9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNum9.Location = New System.Drawing.Point(176, 144)
        Me.ButtonNum9.Name = "ButtonNum9"
        Me.ButtonNum9.Size = New System.Drawing.Size(80, 64)
        Me.ButtonNum9.TabIndex = 429
        Me.ButtonNum9.TabStop = False
        Me.ButtonNum9.Text = "9"
        Me.ButtonNum9.UseVisualStyleBackColor = False
        '
        'ButtonNum2
        '
        Me.ButtonNum2.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonNum2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNum2.Font = New System.Drawing.Font("Tahoma", 21.75!)
        Me.ButtonNum2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNum2.Location = New System.Drawing.Point(96, 16)
        Me.ButtonNum2.Name = "ButtonNum2"
        Me.ButtonNum2.Size = New System.Drawing.Size(80, 64)
        Me.ButtonNum2.TabIndex = 424
        Me.ButtonNum2.TabStop = False
        Me.ButtonNum2.Text = "2"
        Me.ButtonNum2.UseVisualStyleBackColor = False
        '
        'ButtonNum1
        '
        Me.ButtonNum1.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonNum1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNum1.Font = New System.Drawing.Font("Tahoma", 21.75!)
        Me.ButtonNum1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonNum1.Location = New System.Drawing.Point(16, 16)
        Me.ButtonNum1.Name = "ButtonNum1"
        Me.ButtonNum1.Size = New System.Drawing.Size(80, 64)
        Me.ButtonNum1.TabIndex = 423
        Me.ButtonNum1.TabStop = False
        Me.ButtonNum1.Text = "1"
        Me.ButtonNum1.UseVisualStyleBackColor = False
        '
        'PanelLevel
        '
        Me.PanelLevel.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.PanelLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLevel.Controls.Add(Me.Label37)
        Me.PanelLevel.Controls.Add(Me.Label38)
        Me.PanelLevel.Controls.Add(Me.Label40)
        Me.PanelLevel.Controls.Add(Me.ButtonKasirMenu)
        Me.PanelLevel.Controls.Add(Me.Label36)
        Me.PanelLevel.Controls.Add(Me.Label20)
        Me.PanelLevel.Controls.Add(Me.Label21)
        Me.PanelLevel.Controls.Add(Me.ButtonCloseLevel)
        Me.PanelLevel.Controls.Add(Me.PanelOption)
        Me.PanelLevel.Controls.Add(Me.PanelPilih)
        Me.PanelLevel.Controls.Add(Me.Panel3)
        Me.PanelLevel.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelLevel.Location = New System.Drawing.Point(8, 64)
        Me.PanelLevel.Name = "PanelLevel"
        Me.PanelLevel.Size = New System.Drawing.Size(1015, 672)
        Me.PanelLevel.TabIndex = 467
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.White
        Me.Label37.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(935, 588)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(48, 16)
        Me.Label37.TabIndex = 515
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Black
        Me.Label38.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label38.Location = New System.Drawing.Point(928, 576)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(2, 39)
        Me.Label38.TabIndex = 514
        Me.Label38.Text = "UP"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label40.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.White
        Me.Label40.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label40.Location = New System.Drawing.Point(968, 580)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(32, 31)
        Me.Label40.TabIndex = 513
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonKasirMenu
        '
        Me.ButtonKasirMenu.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ButtonKasirMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonKasirMenu.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKasirMenu.ForeColor = System.Drawing.Color.Black
        Me.ButtonKasirMenu.Location = New System.Drawing.Point(736, 576)
        Me.ButtonKasirMenu.Name = "ButtonKasirMenu"
        Me.ButtonKasirMenu.Size = New System.Drawing.Size(272, 40)
        Me.ButtonKasirMenu.TabIndex = 512
        Me.ButtonKasirMenu.Text = "Cashier Menu"
        Me.ButtonKasirMenu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonKasirMenu.UseVisualStyleBackColor = False
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.White
        Me.Label36.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(935, 636)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(48, 16)
        Me.Label36.TabIndex = 511
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Black
        Me.Label20.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label20.Location = New System.Drawing.Point(928, 624)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(2, 39)
        Me.Label20.TabIndex = 510
        Me.Label20.Text = "UP"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label21.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label21.Location = New System.Drawing.Point(968, 628)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(32, 31)
        Me.Label21.TabIndex = 509
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonCloseLevel
        '
        Me.ButtonCloseLevel.BackColor = System.Drawing.Color.RosyBrown
        Me.ButtonCloseLevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCloseLevel.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCloseLevel.ForeColor = System.Drawing.Color.Black
        Me.ButtonCloseLevel.Location = New System.Drawing.Point(736, 624)
        Me.ButtonCloseLevel.Name = "ButtonCloseLevel"
        Me.ButtonCloseLevel.Size = New System.Drawing.Size(272, 40)
        Me.ButtonCloseLevel.TabIndex = 495
        Me.ButtonCloseLevel.Text = "Exit"
        Me.ButtonCloseLevel.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonCloseLevel.UseVisualStyleBackColor = False
        '
        'PanelOption
        '
        Me.PanelOption.Controls.Add(Me.Label49)
        Me.PanelOption.Controls.Add(Me.Label50)
        Me.PanelOption.Controls.Add(Me.Label51)
        Me.PanelOption.Controls.Add(Me.Label33)
        Me.PanelOption.Controls.Add(Me.ButtonTanpaMeja)
        Me.PanelOption.Controls.Add(Me.Label34)
        Me.PanelOption.Controls.Add(Me.Label35)
        Me.PanelOption.Controls.Add(Me.ButtonDineIn)
        Me.PanelOption.Location = New System.Drawing.Point(0, 32)
        Me.PanelOption.Name = "PanelOption"
        Me.PanelOption.Size = New System.Drawing.Size(728, 536)
        Me.PanelOption.TabIndex = 518
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.White
        Me.Label49.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(608, 328)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(80, 24)
        Me.Label49.TabIndex = 510
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label50.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.White
        Me.Label50.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label50.Location = New System.Drawing.Point(648, 312)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(64, 56)
        Me.Label50.TabIndex = 509
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.White
        Me.Label51.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.White
        Me.Label51.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label51.Location = New System.Drawing.Point(592, 272)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(1, 111)
        Me.Label51.TabIndex = 511
        Me.Label51.Text = "UP"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.White
        Me.Label33.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(608, 152)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 24)
        Me.Label33.TabIndex = 504
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonTanpaMeja
        '
        Me.ButtonTanpaMeja.BackColor = System.Drawing.Color.SlateGray
        Me.ButtonTanpaMeja.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTanpaMeja.Font = New System.Drawing.Font("Tahoma", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTanpaMeja.ForeColor = System.Drawing.Color.White
        Me.ButtonTanpaMeja.Location = New System.Drawing.Point(16, 272)
        Me.ButtonTanpaMeja.Name = "ButtonTanpaMeja"
        Me.ButtonTanpaMeja.Size = New System.Drawing.Size(704, 111)
        Me.ButtonTanpaMeja.TabIndex = 496
        Me.ButtonTanpaMeja.Text = "Take Away"
        Me.ButtonTanpaMeja.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonTanpaMeja.UseVisualStyleBackColor = False
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label34.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label34.Location = New System.Drawing.Point(648, 136)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(64, 56)
        Me.Label34.TabIndex = 503
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.White
        Me.Label35.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label35.Location = New System.Drawing.Point(592, 96)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(1, 111)
        Me.Label35.TabIndex = 508
        Me.Label35.Text = "UP"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonDineIn
        '
        Me.ButtonDineIn.BackColor = System.Drawing.Color.RoyalBlue
        Me.ButtonDineIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDineIn.Font = New System.Drawing.Font("Tahoma", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDineIn.ForeColor = System.Drawing.Color.White
        Me.ButtonDineIn.Location = New System.Drawing.Point(16, 96)
        Me.ButtonDineIn.Name = "ButtonDineIn"
        Me.ButtonDineIn.Size = New System.Drawing.Size(704, 111)
        Me.ButtonDineIn.TabIndex = 497
        Me.ButtonDineIn.Text = "Dine In"
        Me.ButtonDineIn.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonDineIn.UseVisualStyleBackColor = False
        '
        'PanelPilih
        '
        Me.PanelPilih.Controls.Add(Me.Label48)
        Me.PanelPilih.Controls.Add(Me.PanelLantai)
        Me.PanelPilih.Controls.Add(Me.PanelMeja)
        Me.PanelPilih.Location = New System.Drawing.Point(8, 8)
        Me.PanelPilih.Name = "PanelPilih"
        Me.PanelPilih.Size = New System.Drawing.Size(728, 632)
        Me.PanelPilih.TabIndex = 517
        Me.PanelPilih.Visible = False
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.White
        Me.Label48.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(0, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(720, 24)
        Me.Label48.TabIndex = 516
        Me.Label48.Text = "Main Menu"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PanelLantai
        '
        Me.PanelLantai.BackColor = System.Drawing.Color.Black
        Me.PanelLantai.Controls.Add(Me.ButtonKembali)
        Me.PanelLantai.Controls.Add(Me.ButtonLevelNext)
        Me.PanelLantai.Controls.Add(Me.ButtonLevelPrev)
        Me.PanelLantai.Controls.Add(Me.TextLevel)
        Me.PanelLantai.Location = New System.Drawing.Point(0, 560)
        Me.PanelLantai.Name = "PanelLantai"
        Me.PanelLantai.Size = New System.Drawing.Size(720, 56)
        Me.PanelLantai.TabIndex = 496
        '
        'ButtonKembali
        '
        Me.ButtonKembali.BackColor = System.Drawing.Color.RosyBrown
        Me.ButtonKembali.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonKembali.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKembali.ForeColor = System.Drawing.Color.White
        Me.ButtonKembali.Location = New System.Drawing.Point(576, 8)
        Me.ButtonKembali.Name = "ButtonKembali"
        Me.ButtonKembali.Size = New System.Drawing.Size(136, 40)
        Me.ButtonKembali.TabIndex = 496
        Me.ButtonKembali.Text = "Back"
        Me.ButtonKembali.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonKembali.UseVisualStyleBackColor = False
        '
        'ButtonLevelNext
        '
        Me.ButtonLevelNext.BackColor = System.Drawing.Color.White
        Me.ButtonLevelNext.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLevelNext.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLevelNext.ForeColor = System.Drawing.Color.Gray
        Me.ButtonLevelNext.Location = New System.Drawing.Point(360, 8)
        Me.ButtonLevelNext.Name = "ButtonLevelNext"
        Me.ButtonLevelNext.Size = New System.Drawing.Size(40, 32)
        Me.ButtonLevelNext.TabIndex = 482
        Me.ButtonLevelNext.Text = ">"
        Me.ButtonLevelNext.UseVisualStyleBackColor = False
        '
        'ButtonLevelPrev
        '
        Me.ButtonLevelPrev.BackColor = System.Drawing.Color.White
        Me.ButtonLevelPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLevelPrev.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLevelPrev.ForeColor = System.Drawing.Color.Gray
        Me.ButtonLevelPrev.Location = New System.Drawing.Point(320, 8)
        Me.ButtonLevelPrev.Name = "ButtonLevelPrev"
        Me.ButtonLevelPrev.Size = New System.Drawing.Size(40, 32)
        Me.ButtonLevelPrev.TabIndex = 481
        Me.ButtonLevelPrev.Text = "<"
        Me.ButtonLevelPrev.UseVisualStyleBackColor = False
        '
        'TextLevel
        '
        Me.TextLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextLevel.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextLevel.Location = New System.Drawing.Point(8, 8)
        Me.TextLevel.Name = "TextLevel"
        Me.TextLevel.Size = New System.Drawing.Size(304, 33)
        Me.TextLevel.TabIndex = 494
        Me.TextLevel.Text = "1st Floor"
        '
        'PanelMeja
        '
        Me.PanelMeja.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.PanelMeja.Controls.Add(Me.PanelAktif)
        Me.PanelMeja.Controls.Add(Me.ButtonAktif)
        Me.PanelMeja.Controls.Add(Me.ButtonPasif)
        Me.PanelMeja.Location = New System.Drawing.Point(0, 24)
        Me.PanelMeja.Name = "PanelMeja"
        Me.PanelMeja.Size = New System.Drawing.Size(720, 536)
        Me.PanelMeja.TabIndex = 489
        '
        'PanelAktif
        '
        Me.PanelAktif.BackColor = System.Drawing.Color.Black
        Me.PanelAktif.Controls.Add(Me.TextMulai)
        Me.PanelAktif.Controls.Add(Me.TextPIC)
        Me.PanelAktif.Controls.Add(Me.TextTamu)
        Me.PanelAktif.Location = New System.Drawing.Point(8, 56)
        Me.PanelAktif.Name = "PanelAktif"
        Me.PanelAktif.Size = New System.Drawing.Size(128, 48)
        Me.PanelAktif.TabIndex = 495
        Me.PanelAktif.Visible = False
        '
        'TextMulai
        '
        Me.TextMulai.AutoSize = True
        Me.TextMulai.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextMulai.ForeColor = System.Drawing.Color.White
        Me.TextMulai.Location = New System.Drawing.Point(8, 32)
        Me.TextMulai.Name = "TextMulai"
        Me.TextMulai.Size = New System.Drawing.Size(25, 14)
        Me.TextMulai.TabIndex = 498
        Me.TextMulai.Text = "PIC"
        '
        'TextPIC
        '
        Me.TextPIC.AutoSize = True
        Me.TextPIC.ForeColor = System.Drawing.Color.White
        Me.TextPIC.Location = New System.Drawing.Point(8, 16)
        Me.TextPIC.Name = "TextPIC"
        Me.TextPIC.Size = New System.Drawing.Size(25, 14)
        Me.TextPIC.TabIndex = 497
        Me.TextPIC.Text = "PIC"
        '
        'TextTamu
        '
        Me.TextTamu.AutoSize = True
        Me.TextTamu.ForeColor = System.Drawing.Color.White
        Me.TextTamu.Location = New System.Drawing.Point(8, 0)
        Me.TextTamu.Name = "TextTamu"
        Me.TextTamu.Size = New System.Drawing.Size(38, 14)
        Me.TextTamu.TabIndex = 496
        Me.TextTamu.Text = "Tamu"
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
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel5)
        Me.Panel3.Controls.Add(Me.TextPassword)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Location = New System.Drawing.Point(736, 8)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(280, 576)
        Me.Panel3.TabIndex = 499
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel5.Controls.Add(Me.ButtonLDel)
        Me.Panel5.Controls.Add(Me.ButtonLBatal)
        Me.Panel5.Controls.Add(Me.ButtonL4)
        Me.Panel5.Controls.Add(Me.ButtonL0)
        Me.Panel5.Controls.Add(Me.ButtonL5)
        Me.Panel5.Controls.Add(Me.ButtonL7)
        Me.Panel5.Controls.Add(Me.ButtonL6)
        Me.Panel5.Controls.Add(Me.ButtonL8)
        Me.Panel5.Controls.Add(Me.ButtonL3)
        Me.Panel5.Controls.Add(Me.ButtonL9)
        Me.Panel5.Controls.Add(Me.ButtonL2)
        Me.Panel5.Controls.Add(Me.ButtonL1)
        Me.Panel5.ForeColor = System.Drawing.Color.White
        Me.Panel5.Location = New System.Drawing.Point(0, 120)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(272, 440)
        Me.Panel5.TabIndex = 499
        '
        'ButtonLDel
        '
        Me.ButtonLDel.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonLDel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLDel.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLDel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonLDel.Location = New System.Drawing.Point(96, 224)
        Me.ButtonLDel.Name = "ButtonLDel"
        Me.ButtonLDel.Size = New System.Drawing.Size(168, 72)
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
        Me.ButtonLBatal.Location = New System.Drawing.Point(96, 368)
        Me.ButtonLBatal.Name = "ButtonLBatal"
        Me.ButtonLBatal.Size = New System.Drawing.Size(168, 64)
        Me.ButtonLBatal.TabIndex = 4
        Me.ButtonLBatal.TabStop = False
        Me.ButtonLBatal.Text = "Clear"
        Me.ButtonLBatal.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonLBatal.UseVisualStyleBackColor = False
        '
        'ButtonL4
        '
        Me.ButtonL4.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonL4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL4.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL4.Location = New System.Drawing.Point(8, 80)
        Me.ButtonL4.Name = "ButtonL4"
        Me.ButtonL4.Size = New System.Drawing.Size(80, 72)
        Me.ButtonL4.TabIndex = 428
        Me.ButtonL4.TabStop = False
        Me.ButtonL4.Text = "4"
        Me.ButtonL4.UseVisualStyleBackColor = False
        '
        'ButtonL0
        '
        Me.ButtonL0.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonL0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL0.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL0.Location = New System.Drawing.Point(8, 224)
        Me.ButtonL0.Name = "ButtonL0"
        Me.ButtonL0.Size = New System.Drawing.Size(80, 72)
        Me.ButtonL0.TabIndex = 432
        Me.ButtonL0.TabStop = False
        Me.ButtonL0.Text = "0"
        Me.ButtonL0.UseVisualStyleBackColor = False
        '
        'ButtonL5
        '
        Me.ButtonL5.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonL5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL5.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL5.Location = New System.Drawing.Point(96, 80)
        Me.ButtonL5.Name = "ButtonL5"
        Me.ButtonL5.Size = New System.Drawing.Size(80, 72)
        Me.ButtonL5.TabIndex = 427
        Me.ButtonL5.TabStop = False
        Me.ButtonL5.Text = "5"
        Me.ButtonL5.UseVisualStyleBackColor = False
        '
        'ButtonL7
        '
        Me.ButtonL7.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonL7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL7.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL7.Location = New System.Drawing.Point(8, 152)
        Me.ButtonL7.Name = "ButtonL7"
        Me.ButtonL7.Size = New System.Drawing.Size(80, 72)
        Me.ButtonL7.TabIndex = 431
        Me.ButtonL7.TabStop = False
        Me.ButtonL7.Text = "7"
        Me.ButtonL7.UseVisualStyleBackColor = False
        '
        'ButtonL6
        '
        Me.ButtonL6.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonL6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL6.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL6.Location = New System.Drawing.Point(184, 80)
        Me.ButtonL6.Name = "ButtonL6"
        Me.ButtonL6.Size = New System.Drawing.Size(80, 72)
        Me.ButtonL6.TabIndex = 426
        Me.ButtonL6.TabStop = False
        Me.ButtonL6.Text = "6"
        Me.ButtonL6.UseVisualStyleBackColor = False
        '
        'ButtonL8
        '
        Me.ButtonL8.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonL8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL8.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL8.Location = New System.Drawing.Point(96, 152)
        Me.ButtonL8.Name = "ButtonL8"
        Me.ButtonL8.Size = New System.Drawing.Size(80, 72)
        Me.ButtonL8.TabIndex = 430
        Me.ButtonL8.TabStop = False
        Me.ButtonL8.Text = "8"
        Me.ButtonL8.UseVisualStyleBackColor = False
        '
        'ButtonL3
        '
        Me.ButtonL3.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonL3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL3.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL3.Location = New System.Drawing.Point(184, 8)
        Me.ButtonL3.Name = "ButtonL3"
        Me.ButtonL3.Size = New System.Drawing.Size(80, 72)
        Me.ButtonL3.TabIndex = 425
        Me.ButtonL3.TabStop = False
        Me.ButtonL3.Text = "3"
        Me.ButtonL3.UseVisualStyleBackColor = False
        '
        'ButtonL9
        '
        Me.ButtonL9.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonL9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL9.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL9.Location = New System.Drawing.Point(184, 152)
        Me.ButtonL9.Name = "ButtonL9"
        Me.ButtonL9.Size = New System.Drawing.Size(80, 72)
        Me.ButtonL9.TabIndex = 429
        Me.ButtonL9.TabStop = False
        Me.ButtonL9.Text = "9"
        Me.ButtonL9.UseVisualStyleBackColor = False
        '
        'ButtonL2
        '
        Me.ButtonL2.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonL2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL2.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL2.Location = New System.Drawing.Point(96, 8)
        Me.ButtonL2.Name = "ButtonL2"
        Me.ButtonL2.Size = New System.Drawing.Size(80, 72)
        Me.ButtonL2.TabIndex = 424
        Me.ButtonL2.TabStop = False
        Me.ButtonL2.Text = "2"
        Me.ButtonL2.UseVisualStyleBackColor = False
        '
        'ButtonL1
        '
        Me.ButtonL1.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
        Me.ButtonL1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonL1.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonL1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonL1.Location = New System.Drawing.Point(8, 8)
        Me.ButtonL1.Name = "ButtonL1"
        Me.ButtonL1.Size = New System.Drawing.Size(80, 72)
        Me.ButtonL1.TabIndex = 423
        Me.ButtonL1.TabStop = False
        Me.ButtonL1.Text = "1"
        Me.ButtonL1.UseVisualStyleBackColor = False
        '
        'TextPassword
        '
        Me.TextPassword.BackColor = System.Drawing.Color.Black
        Me.TextPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPassword.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPassword.ForeColor = System.Drawing.Color.DarkOrange
        Me.TextPassword.Location = New System.Drawing.Point(8, 64)
        Me.TextPassword.Name = "TextPassword"
        Me.TextPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(43)
        Me.TextPassword.Size = New System.Drawing.Size(256, 33)
        Me.TextPassword.TabIndex = 497
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(0, 32)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(272, 72)
        Me.Label10.TabIndex = 498
        Me.Label10.Text = "Login >"
        '
        'PanelKasirMenu
        '
        Me.PanelKasirMenu.BackColor = System.Drawing.Color.Black
        Me.PanelKasirMenu.Controls.Add(Me.Label19)
        Me.PanelKasirMenu.Controls.Add(Me.ButtonZ)
        Me.PanelKasirMenu.Controls.Add(Me.ButtonX)
        Me.PanelKasirMenu.Controls.Add(Me.Label60)
        Me.PanelKasirMenu.Controls.Add(Me.PanelZ)
        Me.PanelKasirMenu.Controls.Add(Me.Label41)
        Me.PanelKasirMenu.Controls.Add(Me.Label42)
        Me.PanelKasirMenu.Controls.Add(Me.Label44)
        Me.PanelKasirMenu.Controls.Add(Me.ButtonCloseKasirMenu)
        Me.PanelKasirMenu.Controls.Add(Me.PanelOpening)
        Me.PanelKasirMenu.Controls.Add(Me.ButtonY)
        Me.PanelKasirMenu.Controls.Add(Me.ButtonOpening)
        Me.PanelKasirMenu.Controls.Add(Me.Label24)
        Me.PanelKasirMenu.Controls.Add(Me.Label14)
        Me.PanelKasirMenu.Controls.Add(Me.Label59)
        Me.PanelKasirMenu.Controls.Add(Me.Label61)
        Me.PanelKasirMenu.Location = New System.Drawing.Point(8, 64)
        Me.PanelKasirMenu.Name = "PanelKasirMenu"
        Me.PanelKasirMenu.Size = New System.Drawing.Size(736, 672)
        Me.PanelKasirMenu.TabIndex = 500
        Me.PanelKasirMenu.Visible = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label19.Location = New System.Drawing.Point(264, 32)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(2, 256)
        Me.Label19.TabIndex = 507
        Me.Label19.Text = "UP"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonZ
        '
        Me.ButtonZ.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ButtonZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonZ.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonZ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonZ.Location = New System.Drawing.Point(8, 224)
        Me.ButtonZ.Name = "ButtonZ"
        Me.ButtonZ.Size = New System.Drawing.Size(272, 40)
        Me.ButtonZ.TabIndex = 506
        Me.ButtonZ.Text = "Z Report"
        Me.ButtonZ.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonZ.UseVisualStyleBackColor = False
        '
        'ButtonX
        '
        Me.ButtonX.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ButtonX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonX.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonX.Location = New System.Drawing.Point(8, 64)
        Me.ButtonX.Name = "ButtonX"
        Me.ButtonX.Size = New System.Drawing.Size(272, 40)
        Me.ButtonX.TabIndex = 504
        Me.ButtonX.Text = "X Report"
        Me.ButtonX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonX.UseVisualStyleBackColor = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(8, 32)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(128, 35)
        Me.Label60.TabIndex = 523
        Me.Label60.Text = "X-Report"
        '
        'PanelZ
        '
        Me.PanelZ.BackColor = System.Drawing.Color.Black
        Me.PanelZ.Controls.Add(Me.TextPos)
        Me.PanelZ.Controls.Add(Me.Label56)
        Me.PanelZ.Controls.Add(Me.Label57)
        Me.PanelZ.Controls.Add(Me.Label58)
        Me.PanelZ.Controls.Add(Me.ButtonPrintZ)
        Me.PanelZ.Controls.Add(Me.DataGridZ)
        Me.PanelZ.Controls.Add(Me.Label54)
        Me.PanelZ.Controls.Add(Me.Label55)
        Me.PanelZ.Location = New System.Drawing.Point(280, 56)
        Me.PanelZ.Name = "PanelZ"
        Me.PanelZ.Size = New System.Drawing.Size(448, 608)
        Me.PanelZ.TabIndex = 521
        Me.PanelZ.Visible = False
        '
        'TextPos
        '
        Me.TextPos.BackColor = System.Drawing.Color.White
        Me.TextPos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPos.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPos.Location = New System.Drawing.Point(16, 128)
        Me.TextPos.Name = "TextPos"
        Me.TextPos.Size = New System.Drawing.Size(16, 30)
        Me.TextPos.TabIndex = 522
        Me.TextPos.Visible = False
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.White
        Me.Label56.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.Black
        Me.Label56.Location = New System.Drawing.Point(352, 552)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(48, 16)
        Me.Label56.TabIndex = 526
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.Black
        Me.Label57.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.White
        Me.Label57.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label57.Location = New System.Drawing.Point(345, 540)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(2, 39)
        Me.Label57.TabIndex = 525
        Me.Label57.Text = "UP"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label58.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.White
        Me.Label58.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label58.Location = New System.Drawing.Point(385, 544)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(32, 31)
        Me.Label58.TabIndex = 524
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ButtonPrintZ
        '
        Me.ButtonPrintZ.BackColor = System.Drawing.Color.RoyalBlue
        Me.ButtonPrintZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrintZ.Font = New System.Drawing.Font("Tahoma", 14.25!)
        Me.ButtonPrintZ.ForeColor = System.Drawing.Color.White
        Me.ButtonPrintZ.Location = New System.Drawing.Point(32, 536)
        Me.ButtonPrintZ.Name = "ButtonPrintZ"
        Me.ButtonPrintZ.Size = New System.Drawing.Size(392, 48)
        Me.ButtonPrintZ.TabIndex = 523
        Me.ButtonPrintZ.Text = "Print"
        Me.ButtonPrintZ.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonPrintZ.UseVisualStyleBackColor = False
        '
        'DataGridZ
        '
        Me.DataGridZ.AllowSorting = False
        Me.DataGridZ.AlternatingBackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridZ.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridZ.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridZ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridZ.CaptionBackColor = System.Drawing.Color.Black
        Me.DataGridZ.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridZ.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridZ.CaptionText = "Inventory Control"
        Me.DataGridZ.DataMember = ""
        Me.DataGridZ.FlatMode = True
        Me.DataGridZ.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridZ.ForeColor = System.Drawing.Color.Black
        Me.DataGridZ.GridLineColor = System.Drawing.Color.Silver
        Me.DataGridZ.HeaderBackColor = System.Drawing.Color.Black
        Me.DataGridZ.HeaderFont = New System.Drawing.Font("Tahoma", 12.0!)
        Me.DataGridZ.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridZ.LinkColor = System.Drawing.Color.DarkSlateBlue
        Me.DataGridZ.Location = New System.Drawing.Point(32, 8)
        Me.DataGridZ.Name = "DataGridZ"
        Me.DataGridZ.ParentRowsBackColor = System.Drawing.Color.LightGray
        Me.DataGridZ.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataGridZ.SelectionBackColor = System.Drawing.Color.Firebrick
        Me.DataGridZ.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridZ.Size = New System.Drawing.Size(392, 520)
        Me.DataGridZ.TabIndex = 520
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Gray
        Me.Label54.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.White
        Me.Label54.Location = New System.Drawing.Point(16, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(424, 592)
        Me.Label54.TabIndex = 521
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label55
        '
        Me.Label55.BackColor = System.Drawing.Color.Gray
        Me.Label55.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.White
        Me.Label55.Location = New System.Drawing.Point(0, 168)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(56, 40)
        Me.Label55.TabIndex = 522
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.White
        Me.Label41.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(207, 304)
        Me.Label41.Name = "Label41"
    End Sub

#End Region

End Class
