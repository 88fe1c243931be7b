Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()

        'Label41
        '
        Me.Label41.Size = New System.Drawing.Size(48, 16)
        Me.Label41.TabIndex = 519
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight

        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Black
        Me.Label42.Font = New System.Drawing.Font("Arial Narrow", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.White
        Me.Label42.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label42.Location = New System.Drawing.Point(200, 292)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(2, 39)
        Me.Label42.TabIndex = 518
        Me.Label42.Text = "UP"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.Label44.Font = New System.Drawing.Font("Arial Narrow", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.White
        Me.Label44.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label44.Location = New System.Drawing.Point(240, 296)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(32, 31)
        Me.Label44.TabIndex = 517
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        'ButtonCloseKasirMenu
        '
        Me.ButtonCloseKasirMenu.BackColor = System.Drawing.Color.RosyBrown
        Me.ButtonCloseKasirMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCloseKasirMenu.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCloseKasirMenu.ForeColor = System.Drawing.Color.Black
        Me.ButtonCloseKasirMenu.Location = New System.Drawing.Point(8, 292)
        Me.ButtonCloseKasirMenu.Name = "ButtonCloseKasirMenu"
        Me.ButtonCloseKasirMenu.Size = New System.Drawing.Size(272, 40)
        Me.ButtonCloseKasirMenu.TabIndex = 516
        Me.ButtonCloseKasirMenu.Text = "Close"
        Me.ButtonCloseKasirMenu.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonCloseKasirMenu.UseVisualStyleBackColor = False

        'PanelOpening
        '
        Me.PanelOpening.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.PanelOpening.Controls.Add(Me.TextNamaOpening)
        Me.PanelOpening.Controls.Add(Me.TextJumlahOpening)
        Me.PanelOpening.Location = New System.Drawing.Point(8, 584)
        Me.PanelOpening.Name = "PanelOpening"
        Me.PanelOpening.Size = New System.Drawing.Size(272, 80)
        Me.PanelOpening.TabIndex = 510
        Me.PanelOpening.Visible = False

        'TextNamaOpening
        '
        Me.TextNamaOpening.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.TextNamaOpening.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNamaOpening.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNamaOpening.ForeColor = System.Drawing.Color.White
        Me.TextNamaOpening.Location = New System.Drawing.Point(8, 8)
        Me.TextNamaOpening.Name = "TextNamaOpening"
        Me.TextNamaOpening.ReadOnly = True
        Me.TextNamaOpening.Size = New System.Drawing.Size(256, 30)
        Me.TextNamaOpening.TabIndex = 509

        'TextJumlahOpening
        '
        Me.TextJumlahOpening.BackColor = System.Drawing.Color.White
        Me.TextJumlahOpening.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextJumlahOpening.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextJumlahOpening.Location = New System.Drawing.Point(8, 40)
        Me.TextJumlahOpening.Name = "TextJumlahOpening"
        Me.TextJumlahOpening.Size = New System.Drawing.Size(256, 30)
        Me.TextJumlahOpening.TabIndex = 24

        'ButtonY
        '
        Me.ButtonY.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ButtonY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonY.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ButtonY.Location = New System.Drawing.Point(8, 144)
        Me.ButtonY.Name = "ButtonY"
        Me.ButtonY.Size = New System.Drawing.Size(272, 40)
        Me.ButtonY.TabIndex = 505
        Me.ButtonY.Text = "Y Report"
        Me.ButtonY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonY.UseVisualStyleBackColor = False

        'ButtonOpening
        '
        Me.ButtonOpening.BackColor = System.Drawing.Color.RoyalBlue
        Me.ButtonOpening.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOpening.Font = New System.Drawing.Font("Tahoma", 14.25!)
        Me.ButtonOpening.ForeColor = System.Drawing.Color.White
        Me.ButtonOpening.Location = New System.Drawing.Point(8, 536)
        Me.ButtonOpening.Name = "ButtonOpening"
        Me.ButtonOpening.Size = New System.Drawing.Size(272, 48)
        Me.ButtonOpening.TabIndex = 503
        Me.ButtonOpening.Text = "Opening Balance"
        Me.ButtonOpening.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonOpening.UseVisualStyleBackColor = False
        Me.ButtonOpening.Visible = False

        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.White
        Me.Label24.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(736, 24)
        Me.Label24.TabIndex = 466
        Me.Label24.Text = "Cashier Menu"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Black
        Me.Label14.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(184, 32)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(136, 16)
        Me.Label14.TabIndex = 508
        Me.Label14.Text = "Report"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight

        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label59.Location = New System.Drawing.Point(136, 192)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(127, 35)
        Me.Label59.TabIndex = 522
        Me.Label59.Text = "Z-Report"

        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label61.Location = New System.Drawing.Point(8, 112)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(128, 35)
        Me.Label61.TabIndex = 524
        Me.Label61.Text = "Y-Report"

        'PanelInfoBaru
        '
        Me.PanelInfoBaru.BackColor = System.Drawing.Color.Black
        Me.PanelInfoBaru.Controls.Add(Me.LabelDineIn)
        Me.PanelInfoBaru.Controls.Add(Me.ButtonDeleteTable)
        Me.PanelInfoBaru.Controls.Add(Me.PanelTable)
        Me.PanelInfoBaru.Controls.Add(Me.LabelInfoBaru)
        Me.PanelInfoBaru.Controls.Add(Me.ButtonCancelBaru)
        Me.PanelInfoBaru.Controls.Add(Me.TextNamaBaru)
        Me.PanelInfoBaru.Controls.Add(Me.Label17)
        Me.PanelInfoBaru.Controls.Add(Me.Label26)
        Me.PanelInfoBaru.Controls.Add(Me.ButtonOKBaru)
        Me.PanelInfoBaru.Controls.Add(Me.Panel2)
        Me.PanelInfoBaru.Controls.Add(Me.LabelID)
        Me.PanelInfoBaru.Location = New System.Drawing.Point(8, 64)
        Me.PanelInfoBaru.Name = "PanelInfoBaru"
        Me.PanelInfoBaru.Size = New System.Drawing.Size(824, 312)
        Me.PanelInfoBaru.TabIndex = 20
        Me.PanelInfoBaru.Visible = False

        'LabelDineIn
        '
        Me.LabelDineIn.AutoSize = True
        Me.LabelDineIn.Font = New System.Drawing.Font("Tahoma", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelDineIn.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LabelDineIn.Location = New System.Drawing.Point(0, 208)
        Me.LabelDineIn.Name = "LabelDineIn"
        Me.LabelDineIn.Size = New System.Drawing.Size(140, 45)
        Me.LabelDineIn.TabIndex = 505
        Me.LabelDineIn.Text = "Dine In"

        'ButtonDeleteTable
        '
        Me.ButtonDeleteTable.BackColor = System.Drawing.Color.RosyBrown
        Me.ButtonDeleteTable.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDeleteTable.Font = New System.Drawing.Font("Tahoma", 14.25!)
        Me.ButtonDeleteTable.ForeColor = System.Drawing.Color.Black
        Me.ButtonDeleteTable.Location = New System.Drawing.Point(544, 256)
        Me.ButtonDeleteTable.Name = "ButtonDeleteTable"
        Me.ButtonDeleteTable.Size = New System.Drawing.Size(272, 48)
        Me.ButtonDeleteTable.TabIndex = 503
        Me.ButtonDeleteTable.Text = "Delete"
        Me.ButtonDeleteTable.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonDeleteTable.UseVisualStyleBackColor = False
        Me.ButtonDeleteTable.Visible = False

        'PanelTable
        '
        Me.PanelTable.Controls.Add(Me.Label15)
        Me.PanelTable.Controls.Add(Me.ComboMejaBaru)
        Me.PanelTable.Controls.Add(Me.TextJumlahBaru)
        Me.PanelTable.Controls.Add(Me.Label16)
        Me.PanelTable.Location = New System.Drawing.Point(288, 40)
        Me.PanelTable.Name = "PanelTable"
        Me.PanelTable.Size = New System.Drawing.Size(256, 128)
        Me.PanelTable.TabIndex = 20

        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 23)
        Me.Label15.TabIndex = 491
        Me.Label15.Text = "Table"

        'ComboMejaBaru
        '
        Me.ComboMejaBaru.BackColor = System.Drawing.Color.Black
        Me.ComboMejaBaru.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboMejaBaru.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboMejaBaru.Font = New System.Drawing.Font("Tahoma", 14.25!)
        Me.ComboMejaBaru.ForeColor = System.Drawing.Color.White
        Me.ComboMejaBaru.FormattingEnabled = True
        Me.ComboMejaBaru.Location = New System.Drawing.Point(0, 24)
        Me.ComboMejaBaru.MaxDropDownItems = 50
        Me.ComboMejaBaru.Name = "ComboMejaBaru"
        Me.ComboMejaBaru.Size = New System.Drawing.Size(248, 31)
        Me.ComboMejaBaru.TabIndex = 21

        'TextJumlahBaru
        '
        Me.TextJumlahBaru.BackColor = System.Drawing.Color.White
        Me.TextJumlahBaru.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextJumlahBaru.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextJumlahBaru.Location = New System.Drawing.Point(0, 88)
        Me.TextJumlahBaru.Name = "TextJumlahBaru"
        Me.TextJumlahBaru.Size = New System.Drawing.Size(248, 30)
        Me.TextJumlahBaru.TabIndex = 22

        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(0, 64)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(108, 23)
        Me.Label16.TabIndex = 488
        Me.Label16.Text = "# of Person"

        'LabelInfoBaru
        '
        Me.LabelInfoBaru.BackColor = System.Drawing.Color.White
        Me.LabelInfoBaru.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfoBaru.ForeColor = System.Drawing.Color.Black
        Me.LabelInfoBaru.Location = New System.Drawing.Point(528, 0)
        Me.LabelInfoBaru.Name = "LabelInfoBaru"
        Me.LabelInfoBaru.Size = New System.Drawing.Size(288, 24)
        Me.LabelInfoBaru.TabIndex = 499
        Me.LabelInfoBaru.Text = "4"
        Me.LabelInfoBaru.TextAlign = System.Drawing.ContentAlignment.MiddleRight

        'ButtonCancelBaru
        '
        Me.ButtonCancelBaru.BackColor = System.Drawing.Color.Black
        Me.ButtonCancelBaru.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCancelBaru.Font = New System.Drawing.Font("Tahoma", 14.25!)
        Me.ButtonCancelBaru.ForeColor = System.Drawing.Color.White
        Me.ButtonCancelBaru.Location = New System.Drawing.Point(168, 256)
        Me.ButtonCancelBaru.Name = "ButtonCancelBaru"
        Me.ButtonCancelBaru.Size = New System.Drawing.Size(88, 48)
        Me.ButtonCancelBaru.TabIndex = 28
        Me.ButtonCancelBaru.TabStop = False
        Me.ButtonCancelBaru.Text = "Cancel"
        Me.ButtonCancelBaru.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonCancelBaru.UseVisualStyleBackColor = False

        'TextNamaBaru
        '
        Me.TextNamaBaru.BackColor = System.Drawing.Color.White
        Me.TextNamaBaru.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNamaBaru.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNamaBaru.Location = New System.Drawing.Point(8, 64)
        Me.TextNamaBaru.Name = "TextNamaBaru"
        Me.TextNamaBaru.Size = New System.Drawing.Size(248, 30)
        Me.TextNamaBaru.TabIndex = 24

        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(8, 40)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(147, 23)
        Me.Label17.TabIndex = 492
        Me.Label17.Text = "Name / Member"

        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.White
        Me.Label26.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(0, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(824, 24)
        Me.Label26.TabIndex = 466
        Me.Label26.Text = "Info"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft

        'ButtonOKBaru
        '
        Me.ButtonOKBaru.BackColor = System.Drawing.Color.Black
        Me.ButtonOKBaru.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOKBaru.Font = New System.Drawing.Font("Tahoma", 14.25!)
        Me.ButtonOKBaru.ForeColor = System.Drawing.Color.White
        Me.ButtonOKBaru.Location = New System.Drawing.Point(8, 256)
        Me.ButtonOKBaru.Name = "ButtonOKBaru"
        Me.ButtonOKBaru.Size = New System.Drawing.Size(152, 48)
        Me.ButtonOKBaru.TabIndex = 27
        Me.ButtonOKBaru.TabStop = False
        Me.ButtonOKBaru.Text = "Ok"
        Me.ButtonOKBaru.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonOKBaru.UseVisualStyleBackColor = False

        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TextAddress)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.TextPhone)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.TextPICBaru)
        Me.Panel2.Location = New System.Drawing.Point(712, 32)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(104, 192)
        Me.Panel2.TabIndex = 502
        Me.Panel2.Visible = False

        'TextAddress
        '
        Me.TextAddress.BackColor = System.Drawing.Color.White
        Me.TextAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextAddress.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextAddress.Location = New System.Drawing.Point(8, 160)
        Me.TextAddress.Name = "TextAddress"
        Me.TextAddress.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextAddress.Size = New System.Drawing.Size(528, 30)
        Me.TextAddress.TabIndex = 26

        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(8, 136)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(76, 23)
        Me.Label29.TabIndex = 502
        Me.Label29.Text = "Address"

        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(8, 72)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(82, 23)
        Me.Label22.TabIndex = 500
        Me.Label22.Text = "Phone #"

        'TextPhone
        '
        Me.TextPhone.BackColor = System.Drawing.Color.White
        Me.TextPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPhone.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPhone.Location = New System.Drawing.Point(8, 96)
        Me.TextPhone.Name = "TextPhone"
        Me.TextPhone.Size = New System.Drawing.Size(528, 30)
        Me.TextPhone.TabIndex = 25

        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(8, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(38, 23)
        Me.Label18.TabIndex = 495
        Me.Label18.Text = "PIC"

        'TextPICBaru
        '
        Me.TextPICBaru.BackColor = System.Drawing.Color.FromArgb(CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(30, Byte), Integer))
        Me.TextPICBaru.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPICBaru.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPICBaru.ForeColor = System.Drawing.Color.White
        Me.TextPICBaru.Location = New System.Drawing.Point(8, 32)
        Me.TextPICBaru.Name = "TextPICBaru"
        Me.TextPICBaru.ReadOnly = True
        Me.TextPICBaru.Size = New System.Drawing.Size(248, 30)
        Me.TextPICBaru.TabIndex = 23

        'LabelID
        '
        Me.LabelID.AutoSize = True
        Me.LabelID.Font = New System.Drawing.Font("Tahoma", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelID.ForeColor = System.Drawing.Color.Gray
        Me.LabelID.Location = New System.Drawing.Point(152, 88)
        Me.LabelID.Name = "LabelID"
        Me.LabelID.Size = New System.Drawing.Size(103, 77)
        Me.LabelID.TabIndex = 504
        Me.LabelID.Text = "29"
        Me.LabelID.TextAlign = System.Drawing.ContentAlignment.TopRight

        'PanelKey
        '
        Me.PanelKey.Controls.Add(Me.ButtonKeyEnter)
        Me.PanelKey.Controls.Add(Me.ButtonKeyESC)
        Me.PanelKey.Controls.Add(Me.ButtonKeyDel)
        Me.PanelKey.Controls.Add(Me.ButtonKeySpace)
        Me.PanelKey.Controls.Add(Me.ButtonKeyTab)
        Me.PanelKey.Controls.Add(Me.ButtonKeyM)
        Me.PanelKey.Controls.Add(Me.ButtonKeyN)
        Me.PanelKey.Controls.Add(Me.ButtonKeyB)
        Me.PanelKey.Controls.Add(Me.ButtonKeyV)
        Me.PanelKey.Controls.Add(Me.ButtonKeyC)
        Me.PanelKey.Controls.Add(Me.ButtonKeyX)
        Me.PanelKey.Controls.Add(Me.ButtonKeyZ)
        Me.PanelKey.Controls.Add(Me.ButtonKeyL)
        Me.PanelKey.Controls.Add(Me.ButtonKeyK)
        Me.PanelKey.Controls.Add(Me.ButtonKeyJ)
        Me.PanelKey.Controls.Add(Me.ButtonKeyH)
        Me.PanelKey.Controls.Add(Me.ButtonKeyG)
        Me.PanelKey.Controls.Add(Me.ButtonKeyF)
        Me.PanelKey.Controls.Add(Me.ButtonKeyD)
        Me.PanelKey.Controls.Add(Me.ButtonKeyS)
        Me.PanelKey.Controls.Add(Me.ButtonKeyA)
        Me.PanelKey.Controls.Add(Me.ButtonKeyP)
        Me.PanelKey.Controls.Add(Me.ButtonKeyO)
        Me.PanelKey.Controls.Add(Me.ButtonKeyI)
        Me.PanelKey.Controls.Add(Me.ButtonKeyU)
        Me.PanelKey.Controls.Add(Me.ButtonKeyY)
        Me.PanelKey.Controls.Add(Me.ButtonKeyT)
        Me.PanelKey.Controls.Add(Me.ButtonKeyR)
        Me.PanelKey.Controls.Add(Me.ButtonKeyE)
        Me.PanelKey.Controls.Add(Me.ButtonKeyW)
        Me.PanelKey.Controls.Add(Me.ButtonKeyQ)
        Me.PanelKey.Controls.Add(Me.ButtonKey0)
        Me.PanelKey.Controls.Add(Me.ButtonKey9)
        Me.PanelKey.Controls.Add(Me.ButtonKey8)
        Me.PanelKey.Controls.Add(Me.ButtonKey7)
        Me.PanelKey.Controls.Add(Me.ButtonKey6)
        Me.PanelKey.Controls.Add(Me.ButtonKey5)
        Me.PanelKey.Controls.Add(Me.ButtonKey4)
        Me.PanelKey.Controls.Add(Me.ButtonKey3)
        Me.PanelKey.Controls.Add(Me.ButtonKey2)
        Me.PanelKey.Controls.Add(Me.ButtonKey1)
        Me.PanelKey.Location = New System.Drawing.Point(8, 472)
        Me.PanelKey.Name = "PanelKey"
        Me.PanelKey.Size = New System.Drawing.Size(744, 256)
        Me.PanelKey.TabIndex = 468
        Me.PanelKey.Visible = False

        'ButtonKeyEnter
        '
        Me.ButtonKeyEnter.BackColor = System.Drawing.Color.Silver
        Me.ButtonKeyEnter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyEnter.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyEnter.Location = New System.Drawing.Point(656, 104)
        Me.ButtonKeyEnter.Name = "ButtonKeyEnter"
        Me.ButtonKeyEnter.Size = New System.Drawing.Size(80, 48)
        Me.ButtonKeyEnter.TabIndex = 497
        Me.ButtonKeyEnter.Text = "Enter"
        Me.ButtonKeyEnter.UseVisualStyleBackColor = False

        'ButtonKeyESC
        '
        Me.ButtonKeyESC.BackColor = System.Drawing.Color.Silver
        Me.ButtonKeyESC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyESC.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyESC.Location = New System.Drawing.Point(8, 8)
        Me.ButtonKeyESC.Name = "ButtonKeyESC"
        Me.ButtonKeyESC.Size = New System.Drawing.Size(72, 48)
        Me.ButtonKeyESC.TabIndex = 496
        Me.ButtonKeyESC.Text = "ESC"
        Me.ButtonKeyESC.UseVisualStyleBackColor = False

        'ButtonKeyDel
        '
        Me.ButtonKeyDel.BackColor = System.Drawing.Color.Silver
        Me.ButtonKeyDel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyDel.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyDel.Location = New System.Drawing.Point(640, 8)
        Me.ButtonKeyDel.Name = "ButtonKeyDel"
        Me.ButtonKeyDel.Size = New System.Drawing.Size(96, 48)
        Me.ButtonKeyDel.TabIndex = 495
        Me.ButtonKeyDel.Text = "DEL"
        Me.ButtonKeyDel.UseVisualStyleBackColor = False

        'ButtonKeySpace
        '
        Me.ButtonKeySpace.BackColor = System.Drawing.Color.Silver
        Me.ButtonKeySpace.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeySpace.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeySpace.Location = New System.Drawing.Point(176, 208)
        Me.ButtonKeySpace.Name = "ButtonKeySpace"
        Me.ButtonKeySpace.Size = New System.Drawing.Size(392, 40)
        Me.ButtonKeySpace.TabIndex = 75
        Me.ButtonKeySpace.Text = "Space"
        Me.ButtonKeySpace.UseVisualStyleBackColor = False

        'ButtonKeyTab
        '
        Me.ButtonKeyTab.BackColor = System.Drawing.Color.White
        Me.ButtonKeyTab.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyTab.Font = New System.Drawing.Font("Tahoma", 18.0!)
        Me.ButtonKeyTab.Location = New System.Drawing.Point(40, 56)
        Me.ButtonKeyTab.Name = "ButtonKeyTab"
        Me.ButtonKeyTab.Size = New System.Drawing.Size(80, 48)
        Me.ButtonKeyTab.TabIndex = 74
        Me.ButtonKeyTab.Text = "Tab"
        Me.ButtonKeyTab.UseVisualStyleBackColor = False

        'ButtonKeyM
        '
        Me.ButtonKeyM.BackColor = System.Drawing.Color.White
        Me.ButtonKeyM.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyM.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyM.Location = New System.Drawing.Point(512, 152)
        Me.ButtonKeyM.Name = "ButtonKeyM"
        Me.ButtonKeyM.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyM.TabIndex = 73
        Me.ButtonKeyM.Text = "m"
        Me.ButtonKeyM.UseVisualStyleBackColor = False

        'ButtonKeyN
        '
        Me.ButtonKeyN.BackColor = System.Drawing.Color.White
        Me.ButtonKeyN.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyN.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyN.Location = New System.Drawing.Point(456, 152)
        Me.ButtonKeyN.Name = "ButtonKeyN"
        Me.ButtonKeyN.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyN.TabIndex = 72
        Me.ButtonKeyN.Text = "n"
        Me.ButtonKeyN.UseVisualStyleBackColor = False

        'ButtonKeyB
        '
        Me.ButtonKeyB.BackColor = System.Drawing.Color.White
        Me.ButtonKeyB.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyB.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyB.Location = New System.Drawing.Point(400, 152)
        Me.ButtonKeyB.Name = "ButtonKeyB"
        Me.ButtonKeyB.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyB.TabIndex = 71
        Me.ButtonKeyB.Text = "b"
        Me.ButtonKeyB.UseVisualStyleBackColor = False

        'ButtonKeyV
        '
        Me.ButtonKeyV.BackColor = System.Drawing.Color.White
        Me.ButtonKeyV.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyV.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyV.Location = New System.Drawing.Point(344, 152)
        Me.ButtonKeyV.Name = "ButtonKeyV"
        Me.ButtonKeyV.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyV.TabIndex = 70
        Me.ButtonKeyV.Text = "v"
        Me.ButtonKeyV.UseVisualStyleBackColor = False

        'ButtonKeyC
        '
        Me.ButtonKeyC.BackColor = System.Drawing.Color.White
        Me.ButtonKeyC.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyC.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyC.Location = New System.Drawing.Point(288, 152)
        Me.ButtonKeyC.Name = "ButtonKeyC"
        Me.ButtonKeyC.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyC.TabIndex = 69
        Me.ButtonKeyC.Text = "c"
        Me.ButtonKeyC.UseVisualStyleBackColor = False

        'ButtonKeyX
        '
        Me.ButtonKeyX.BackColor = System.Drawing.Color.White
        Me.ButtonKeyX.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyX.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyX.Location = New System.Drawing.Point(232, 152)
        Me.ButtonKeyX.Name = "ButtonKeyX"
        Me.ButtonKeyX.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyX.TabIndex = 68
        Me.ButtonKeyX.Text = "x"
        Me.ButtonKeyX.UseVisualStyleBackColor = False

        'ButtonKeyZ
        '
        Me.ButtonKeyZ.BackColor = System.Drawing.Color.White
        Me.ButtonKeyZ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyZ.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyZ.Location = New System.Drawing.Point(176, 152)
        Me.ButtonKeyZ.Name = "ButtonKeyZ"
        Me.ButtonKeyZ.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyZ.TabIndex = 67
        Me.ButtonKeyZ.Text = "z"
        Me.ButtonKeyZ.UseVisualStyleBackColor = False

        'ButtonKeyL
        '
        Me.ButtonKeyL.BackColor = System.Drawing.Color.White
        Me.ButtonKeyL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyL.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyL.Location = New System.Drawing.Point(600, 104)
        Me.ButtonKeyL.Name = "ButtonKeyL"
        Me.ButtonKeyL.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyL.TabIndex = 66
        Me.ButtonKeyL.Text = "l"
        Me.ButtonKeyL.UseVisualStyleBackColor = False

        'ButtonKeyK
        '
        Me.ButtonKeyK.BackColor = System.Drawing.Color.White
        Me.ButtonKeyK.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyK.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyK.Location = New System.Drawing.Point(544, 104)
        Me.ButtonKeyK.Name = "ButtonKeyK"
        Me.ButtonKeyK.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyK.TabIndex = 65
        Me.ButtonKeyK.Text = "k"
        Me.ButtonKeyK.UseVisualStyleBackColor = False

        'ButtonKeyJ
        '
        Me.ButtonKeyJ.BackColor = System.Drawing.Color.White
        Me.ButtonKeyJ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyJ.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyJ.Location = New System.Drawing.Point(488, 104)
        Me.ButtonKeyJ.Name = "ButtonKeyJ"
        Me.ButtonKeyJ.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyJ.TabIndex = 64
        Me.ButtonKeyJ.Text = "j"
        Me.ButtonKeyJ.UseVisualStyleBackColor = False

        'ButtonKeyH
        '
        Me.ButtonKeyH.BackColor = System.Drawing.Color.White
        Me.ButtonKeyH.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyH.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyH.Location = New System.Drawing.Point(432, 104)
        Me.ButtonKeyH.Name = "ButtonKeyH"
        Me.ButtonKeyH.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyH.TabIndex = 63
        Me.ButtonKeyH.Text = "h"
        Me.ButtonKeyH.UseVisualStyleBackColor = False

        'ButtonKeyG
        '
        Me.ButtonKeyG.BackColor = System.Drawing.Color.White
        Me.ButtonKeyG.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyG.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyG.Location = New System.Drawing.Point(376, 104)
        Me.ButtonKeyG.Name = "ButtonKeyG"
        Me.ButtonKeyG.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyG.TabIndex = 62
        Me.ButtonKeyG.Text = "g"
        Me.ButtonKeyG.UseVisualStyleBackColor = False

        'ButtonKeyF
        '
        Me.ButtonKeyF.BackColor = System.Drawing.Color.White
        Me.ButtonKeyF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyF.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyF.Location = New System.Drawing.Point(320, 104)
        Me.ButtonKeyF.Name = "ButtonKeyF"
        Me.ButtonKeyF.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyF.TabIndex = 61
        Me.ButtonKeyF.Text = "f"
        Me.ButtonKeyF.UseVisualStyleBackColor = False

        'ButtonKeyD
        '
        Me.ButtonKeyD.BackColor = System.Drawing.Color.White
        Me.ButtonKeyD.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyD.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyD.Location = New System.Drawing.Point(264, 104)
        Me.ButtonKeyD.Name = "ButtonKeyD"
        Me.ButtonKeyD.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyD.TabIndex = 60
        Me.ButtonKeyD.Text = "d"
        Me.ButtonKeyD.UseVisualStyleBackColor = False

        'ButtonKeyS
        '
        Me.ButtonKeyS.BackColor = System.Drawing.Color.White
        Me.ButtonKeyS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyS.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyS.Location = New System.Drawing.Point(208, 104)
        Me.ButtonKeyS.Name = "ButtonKeyS"
        Me.ButtonKeyS.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyS.TabIndex = 59
        Me.ButtonKeyS.Text = "s"
        Me.ButtonKeyS.UseVisualStyleBackColor = False

        'ButtonKeyA
        '
        Me.ButtonKeyA.BackColor = System.Drawing.Color.White
        Me.ButtonKeyA.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyA.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyA.Location = New System.Drawing.Point(152, 104)
        Me.ButtonKeyA.Name = "ButtonKeyA"
        Me.ButtonKeyA.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyA.TabIndex = 58
        Me.ButtonKeyA.Text = "a"
        Me.ButtonKeyA.UseVisualStyleBackColor = False

        'ButtonKeyP
        '
        Me.ButtonKeyP.BackColor = System.Drawing.Color.White
        Me.ButtonKeyP.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyP.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyP.Location = New System.Drawing.Point(624, 56)
        Me.ButtonKeyP.Name = "ButtonKeyP"
        Me.ButtonKeyP.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyP.TabIndex = 57
        Me.ButtonKeyP.Text = "p"
        Me.ButtonKeyP.UseVisualStyleBackColor = False

        'ButtonKeyO
        '
        Me.ButtonKeyO.BackColor = System.Drawing.Color.White
        Me.ButtonKeyO.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyO.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyO.Location = New System.Drawing.Point(568, 56)
        Me.ButtonKeyO.Name = "ButtonKeyO"
        Me.ButtonKeyO.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyO.TabIndex = 56
        Me.ButtonKeyO.Text = "o"
        Me.ButtonKeyO.UseVisualStyleBackColor = False

        'ButtonKeyI
        '
        Me.ButtonKeyI.BackColor = System.Drawing.Color.White
        Me.ButtonKeyI.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyI.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyI.Location = New System.Drawing.Point(512, 56)
        Me.ButtonKeyI.Name = "ButtonKeyI"
        Me.ButtonKeyI.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyI.TabIndex = 55
        Me.ButtonKeyI.Text = "i"
        Me.ButtonKeyI.UseVisualStyleBackColor = False

        'ButtonKeyU
        '
        Me.ButtonKeyU.BackColor = System.Drawing.Color.White
        Me.ButtonKeyU.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyU.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyU.Location = New System.Drawing.Point(456, 56)
        Me.ButtonKeyU.Name = "ButtonKeyU"
        Me.ButtonKeyU.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyU.TabIndex = 54
        Me.ButtonKeyU.Text = "u"
        Me.ButtonKeyU.UseVisualStyleBackColor = False

        'ButtonKeyY
        '
        Me.ButtonKeyY.BackColor = System.Drawing.Color.White
        Me.ButtonKeyY.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyY.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyY.Location = New System.Drawing.Point(400, 56)
        Me.ButtonKeyY.Name = "ButtonKeyY"
        Me.ButtonKeyY.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyY.TabIndex = 53
        Me.ButtonKeyY.Text = "y"
        Me.ButtonKeyY.UseVisualStyleBackColor = False

        'ButtonKeyT
        '
        Me.ButtonKeyT.BackColor = System.Drawing.Color.White
        Me.ButtonKeyT.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyT.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyT.Location = New System.Drawing.Point(344, 56)
        Me.ButtonKeyT.Name = "ButtonKeyT"
        Me.ButtonKeyT.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyT.TabIndex = 52
        Me.ButtonKeyT.Text = "t"
        Me.ButtonKeyT.UseVisualStyleBackColor = False

        'ButtonKeyR
        '
        Me.ButtonKeyR.BackColor = System.Drawing.Color.White
        Me.ButtonKeyR.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyR.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyR.Location = New System.Drawing.Point(288, 56)
        Me.ButtonKeyR.Name = "ButtonKeyR"
        Me.ButtonKeyR.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyR.TabIndex = 51
        Me.ButtonKeyR.Text = "r"
        Me.ButtonKeyR.UseVisualStyleBackColor = False

        'ButtonKeyE
        '
        Me.ButtonKeyE.BackColor = System.Drawing.Color.White
        Me.ButtonKeyE.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyE.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyE.Location = New System.Drawing.Point(232, 56)
        Me.ButtonKeyE.Name = "ButtonKeyE"
        Me.ButtonKeyE.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyE.TabIndex = 50
        Me.ButtonKeyE.Text = "e"
        Me.ButtonKeyE.UseVisualStyleBackColor = False

        'ButtonKeyW
        '
        Me.ButtonKeyW.BackColor = System.Drawing.Color.White
        Me.ButtonKeyW.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyW.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyW.Location = New System.Drawing.Point(176, 56)
        Me.ButtonKeyW.Name = "ButtonKeyW"
        Me.ButtonKeyW.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyW.TabIndex = 49
        Me.ButtonKeyW.Text = "w"
        Me.ButtonKeyW.UseVisualStyleBackColor = False

        'ButtonKeyQ
        '
        Me.ButtonKeyQ.BackColor = System.Drawing.Color.White
        Me.ButtonKeyQ.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKeyQ.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKeyQ.Location = New System.Drawing.Point(120, 56)
        Me.ButtonKeyQ.Name = "ButtonKeyQ"
        Me.ButtonKeyQ.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKeyQ.TabIndex = 48
        Me.ButtonKeyQ.Text = "q"
        Me.ButtonKeyQ.UseVisualStyleBackColor = False

        'ButtonKey0
        '
        Me.ButtonKey0.BackColor = System.Drawing.Color.White
        Me.ButtonKey0.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKey0.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKey0.Location = New System.Drawing.Point(584, 8)
        Me.ButtonKey0.Name = "ButtonKey0"
        Me.ButtonKey0.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKey0.TabIndex = 47
        Me.ButtonKey0.Text = "0"
        Me.ButtonKey0.UseVisualStyleBackColor = False

        'ButtonKey9
        '
        Me.ButtonKey9.BackColor = System.Drawing.Color.White
        Me.ButtonKey9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKey9.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKey9.Location = New System.Drawing.Point(528, 8)
        Me.ButtonKey9.Name = "ButtonKey9"
        Me.ButtonKey9.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKey9.TabIndex = 46
        Me.ButtonKey9.Text = "9"
        Me.ButtonKey9.UseVisualStyleBackColor = False

        'ButtonKey8
        '
        Me.ButtonKey8.BackColor = System.Drawing.Color.White
        Me.ButtonKey8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKey8.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKey8.Location = New System.Drawing.Point(472, 8)
        Me.ButtonKey8.Name = "ButtonKey8"
        Me.ButtonKey8.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKey8.TabIndex = 45
        Me.ButtonKey8.Text = "8"
        Me.ButtonKey8.UseVisualStyleBackColor = False

        'ButtonKey7
        '
        Me.ButtonKey7.BackColor = System.Drawing.Color.White
        Me.ButtonKey7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKey7.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKey7.Location = New System.Drawing.Point(416, 8)
        Me.ButtonKey7.Name = "ButtonKey7"
        Me.ButtonKey7.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKey7.TabIndex = 44
        Me.ButtonKey7.Text = "7"
        Me.ButtonKey7.UseVisualStyleBackColor = False

        'ButtonKey6
        '
        Me.ButtonKey6.BackColor = System.Drawing.Color.White
        Me.ButtonKey6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKey6.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKey6.Location = New System.Drawing.Point(360, 8)
        Me.ButtonKey6.Name = "ButtonKey6"
        Me.ButtonKey6.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKey6.TabIndex = 43
        Me.ButtonKey6.Text = "6"
        Me.ButtonKey6.UseVisualStyleBackColor = False

        'ButtonKey5
        '
        Me.ButtonKey5.BackColor = System.Drawing.Color.White
        Me.ButtonKey5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKey5.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKey5.Location = New System.Drawing.Point(304, 8)
        Me.ButtonKey5.Name = "ButtonKey5"
        Me.ButtonKey5.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKey5.TabIndex = 42
        Me.ButtonKey5.Text = "5"
        Me.ButtonKey5.UseVisualStyleBackColor = False

        'ButtonKey4
        '
        Me.ButtonKey4.BackColor = System.Drawing.Color.White
        Me.ButtonKey4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKey4.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKey4.Location = New System.Drawing.Point(248, 8)
        Me.ButtonKey4.Name = "ButtonKey4"
        Me.ButtonKey4.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKey4.TabIndex = 41
        Me.ButtonKey4.Text = "4"
        Me.ButtonKey4.UseVisualStyleBackColor = False

        'ButtonKey3
        '
        Me.ButtonKey3.BackColor = System.Drawing.Color.White
        Me.ButtonKey3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKey3.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKey3.Location = New System.Drawing.Point(192, 8)
        Me.ButtonKey3.Name = "ButtonKey3"
        Me.ButtonKey3.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKey3.TabIndex = 40
        Me.ButtonKey3.Text = "3"
        Me.ButtonKey3.UseVisualStyleBackColor = False

        'ButtonKey2
        '
        Me.ButtonKey2.BackColor = System.Drawing.Color.White
        Me.ButtonKey2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKey2.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKey2.Location = New System.Drawing.Point(136, 8)
        Me.ButtonKey2.Name = "ButtonKey2"
        Me.ButtonKey2.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKey2.TabIndex = 39
        Me.ButtonKey2.Text = "2"
        Me.ButtonKey2.UseVisualStyleBackColor = False

        'ButtonKey1
        '
        Me.ButtonKey1.BackColor = System.Drawing.Color.White
        Me.ButtonKey1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonKey1.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonKey1.Location = New System.Drawing.Point(80, 8)
        Me.ButtonKey1.Name = "ButtonKey1"
        Me.ButtonKey1.Size = New System.Drawing.Size(56, 48)
        Me.ButtonKey1.TabIndex = 38
        Me.ButtonKey1.Text = "1"
        Me.ButtonKey1.UseVisualStyleBackColor = False

        'PanelNotes
        '
        Me.PanelNotes.BackColor = System.Drawing.Color.FromArgb(CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.PanelNotes.Controls.Add(Me.TextNotes)
        Me.PanelNotes.ForeColor = System.Drawing.Color.White
        Me.PanelNotes.Location = New System.Drawing.Point(8, 432)
        Me.PanelNotes.Name = "PanelNotes"
        Me.PanelNotes.Size = New System.Drawing.Size(744, 41)
        Me.PanelNotes.TabIndex = 483
        Me.PanelNotes.Visible = False

        'TextNotes
        '
        Me.TextNotes.BackColor = System.Drawing.Color.Black
        Me.TextNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNotes.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNotes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextNotes.Location = New System.Drawing.Point(8, 8)
        Me.TextNotes.Name = "TextNotes"
        Me.TextNotes.Size = New System.Drawing.Size(728, 30)
        Me.TextNotes.TabIndex = 495
        Me.TextNotes.Text = "Bla Bla Bla"

        'PanelKasir
        '
        Me.PanelKasir.BackColor = System.Drawing.Color.FromArgb(CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.PanelKasir.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelKasir.Controls.Add(Me.PanelDenomination)
        Me.PanelKasir.Controls.Add(Me.PanelPromo)
        Me.PanelKasir.Controls.Add(Me.Panel4)
        Me.PanelKasir.Controls.Add(Me.TextTaxC)
        Me.PanelKasir.Controls.Add(Me.TextServiceC)
        Me.PanelKasir.Controls.Add(Me.PanelSplit)
        Me.PanelKasir.Controls.Add(Me.TextListID)
        Me.PanelKasir.Controls.Add(Me.LabelMejaC)
        Me.PanelKasir.Controls.Add(Me.ButtonJoinBill)
        Me.PanelKasir.Controls.Add(Me.DataGridList)
        Me.PanelKasir.Controls.Add(Me.Label27)
        Me.PanelKasir.Controls.Add(Me.TextKembaliC)
        Me.PanelKasir.Controls.Add(Me.Label28)
        Me.PanelKasir.Controls.Add(Me.TextBayarC)
        Me.PanelKasir.Controls.Add(Me.Label13)
        Me.PanelKasir.Controls.Add(Me.TextGrandTotalC)
        Me.PanelKasir.Controls.Add(Me.Label9)
        Me.PanelKasir.Controls.Add(Me.Label7)
        Me.PanelKasir.Controls.Add(Me.TextIDC)
        Me.PanelKasir.Controls.Add(Me.LabelStartC)
        Me.PanelKasir.Controls.Add(Me.Label23)
        Me.PanelKasir.Controls.Add(Me.TextTotalC)
        Me.PanelKasir.Controls.Add(Me.DataGridOrder)

    End Sub

#End Region

End Class
