Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart6()
        Me.PanelKasir.Controls.Add(Me.LabelNamaC)
        Me.PanelKasir.Controls.Add(Me.Panel1)
        Me.PanelKasir.Controls.Add(Me.LabelIDHariKasir)
        Me.PanelKasir.Font = New System.Drawing.Font("Tahoma", 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelKasir.Location = New System.Drawing.Point(8, 64)
        Me.PanelKasir.Name = "PanelKasir"
        Me.PanelKasir.Size = New System.Drawing.Size(1016, 672)
        Me.PanelKasir.TabIndex = 509
        Me.PanelKasir.Visible = False
        '
        'PanelDenomination
        '
        Me.PanelDenomination.BackColor = System.Drawing.Color.Black
        Me.PanelDenomination.Controls.Add(Me.ButtonOther)
        Me.PanelDenomination.Controls.Add(Me.ButtonCash10)
        Me.PanelDenomination.Controls.Add(Me.ButtonCash9)
        Me.PanelDenomination.Controls.Add(Me.ButtonCash8)
        Me.PanelDenomination.Controls.Add(Me.ButtonCash7)
        Me.PanelDenomination.Controls.Add(Me.ButtonCash6)
        Me.PanelDenomination.Controls.Add(Me.ButtonCash5)
        Me.PanelDenomination.Controls.Add(Me.ButtonCash4)
        Me.PanelDenomination.Controls.Add(Me.ButtonCash3)
        Me.PanelDenomination.Controls.Add(Me.ButtonCash2)
        Me.PanelDenomination.Controls.Add(Me.ButtonCash1)
        Me.PanelDenomination.Controls.Add(Me.Label52)
        Me.PanelDenomination.Location = New System.Drawing.Point(8, 400)
        Me.PanelDenomination.Name = "PanelDenomination"
        Me.PanelDenomination.Size = New System.Drawing.Size(256, 272)
        Me.PanelDenomination.TabIndex = 551
        '
        'ButtonOther
        '
        Me.ButtonOther.BackColor = System.Drawing.Color.SteelBlue
        Me.ButtonOther.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonOther.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonOther.ForeColor = System.Drawing.Color.White
        Me.ButtonOther.Location = New System.Drawing.Point(8, 232)
        Me.ButtonOther.Name = "ButtonOther"
        Me.ButtonOther.Size = New System.Drawing.Size(240, 32)
        Me.ButtonOther.TabIndex = 552
        Me.ButtonOther.Text = "Other Amount"
        Me.ButtonOther.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonOther.UseVisualStyleBackColor = False
        '
        'ButtonCash10
        '
        Me.ButtonCash10.BackColor = System.Drawing.Color.Black
        Me.ButtonCash10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCash10.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCash10.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonCash10.Location = New System.Drawing.Point(136, 192)
        Me.ButtonCash10.Name = "ButtonCash10"
        Me.ButtonCash10.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCash10.TabIndex = 551
        Me.ButtonCash10.Text = "100,000"
        Me.ButtonCash10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonCash10.UseVisualStyleBackColor = False
        Me.ButtonCash10.Visible = False
        '
        'ButtonCash9
        '
        Me.ButtonCash9.BackColor = System.Drawing.Color.Black
        Me.ButtonCash9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCash9.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCash9.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonCash9.Location = New System.Drawing.Point(8, 192)
        Me.ButtonCash9.Name = "ButtonCash9"
        Me.ButtonCash9.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCash9.TabIndex = 550
        Me.ButtonCash9.Text = "100,000"
        Me.ButtonCash9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonCash9.UseVisualStyleBackColor = False
        Me.ButtonCash9.Visible = False
        '
        'ButtonCash8
        '
        Me.ButtonCash8.BackColor = System.Drawing.Color.Black
        Me.ButtonCash8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCash8.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCash8.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonCash8.Location = New System.Drawing.Point(136, 152)
        Me.ButtonCash8.Name = "ButtonCash8"
        Me.ButtonCash8.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCash8.TabIndex = 549
        Me.ButtonCash8.Text = "100,000"
        Me.ButtonCash8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonCash8.UseVisualStyleBackColor = False
        Me.ButtonCash8.Visible = False
        '
        'ButtonCash7
        '
        Me.ButtonCash7.BackColor = System.Drawing.Color.Black
        Me.ButtonCash7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCash7.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCash7.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonCash7.Location = New System.Drawing.Point(8, 152)
        Me.ButtonCash7.Name = "ButtonCash7"
        Me.ButtonCash7.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCash7.TabIndex = 548
        Me.ButtonCash7.Text = "100,000"
        Me.ButtonCash7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonCash7.UseVisualStyleBackColor = False
        Me.ButtonCash7.Visible = False
        '
        'ButtonCash6
        '
        Me.ButtonCash6.BackColor = System.Drawing.Color.Black
        Me.ButtonCash6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCash6.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCash6.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonCash6.Location = New System.Drawing.Point(136, 112)
        Me.ButtonCash6.Name = "ButtonCash6"
        Me.ButtonCash6.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCash6.TabIndex = 547
        Me.ButtonCash6.Text = "100,000"
        Me.ButtonCash6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonCash6.UseVisualStyleBackColor = False
        Me.ButtonCash6.Visible = False
        '
        'ButtonCash5
        '
        Me.ButtonCash5.BackColor = System.Drawing.Color.Black
        Me.ButtonCash5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCash5.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCash5.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonCash5.Location = New System.Drawing.Point(8, 112)
        Me.ButtonCash5.Name = "ButtonCash5"
        Me.ButtonCash5.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCash5.TabIndex = 546
        Me.ButtonCash5.Text = "100,000"
        Me.ButtonCash5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonCash5.UseVisualStyleBackColor = False
        Me.ButtonCash5.Visible = False
        '
        'ButtonCash4
        '
        Me.ButtonCash4.BackColor = System.Drawing.Color.Black
        Me.ButtonCash4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCash4.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCash4.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonCash4.Location = New System.Drawing.Point(136, 72)
        Me.ButtonCash4.Name = "ButtonCash4"
        Me.ButtonCash4.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCash4.TabIndex = 545
        Me.ButtonCash4.Text = "100,000"
        Me.ButtonCash4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonCash4.UseVisualStyleBackColor = False
        Me.ButtonCash4.Visible = False
        '
        'ButtonCash3
        '
        Me.ButtonCash3.BackColor = System.Drawing.Color.Black
        Me.ButtonCash3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCash3.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCash3.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonCash3.Location = New System.Drawing.Point(8, 72)
        Me.ButtonCash3.Name = "ButtonCash3"
        Me.ButtonCash3.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCash3.TabIndex = 544
        Me.ButtonCash3.Text = "100,000"
        Me.ButtonCash3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonCash3.UseVisualStyleBackColor = False
        Me.ButtonCash3.Visible = False
        '
        'ButtonCash2
        '
        Me.ButtonCash2.BackColor = System.Drawing.Color.Black
        Me.ButtonCash2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ButtonCash2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCash2.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonCash2.Location = New System.Drawing.Point(136, 32)
        Me.ButtonCash2.Name = "ButtonCash2"
        Me.ButtonCash2.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCash2.TabIndex = 543
        Me.ButtonCash2.Text = "100,000"
        Me.ButtonCash2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonCash2.UseVisualStyleBackColor = False
        Me.ButtonCash2.Visible = False
        '
        'ButtonCash1
        '
        Me.ButtonCash1.BackColor = System.Drawing.Color.Black
        Me.ButtonCash1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCash1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCash1.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonCash1.Location = New System.Drawing.Point(8, 32)
        Me.ButtonCash1.Name = "ButtonCash1"
        Me.ButtonCash1.Size = New System.Drawing.Size(112, 32)
        Me.ButtonCash1.TabIndex = 542
        Me.ButtonCash1.Text = "100,000"
        Me.ButtonCash1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonCash1.UseVisualStyleBackColor = False
        Me.ButtonCash1.Visible = False
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Black
        Me.Label52.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label52.Location = New System.Drawing.Point(0, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(128, 24)
        Me.Label52.TabIndex = 513
        Me.Label52.Text = "Cash Denomination"
        '
        'PanelPromo
        '
        Me.PanelPromo.BackColor = System.Drawing.Color.Black
        Me.PanelPromo.Controls.Add(Me.TextOtorisasi)
        Me.PanelPromo.Controls.Add(Me.TextPromoPilih)
        Me.PanelPromo.Controls.Add(Me.TextPromo)
        Me.PanelPromo.Controls.Add(Me.ButtonPromo5)
        Me.PanelPromo.Controls.Add(Me.ButtonNextPromo)
        Me.PanelPromo.Controls.Add(Me.ButtonPromo2)
        Me.PanelPromo.Controls.Add(Me.ButtonPromo4)
        Me.PanelPromo.Controls.Add(Me.ButtonPromo1)
        Me.PanelPromo.Controls.Add(Me.ButtonPromo3)
        Me.PanelPromo.Controls.Add(Me.ButtonPromo6)
        Me.PanelPromo.Controls.Add(Me.Label25)
        Me.PanelPromo.Controls.Add(Me.ComboPromo)
        Me.PanelPromo.Location = New System.Drawing.Point(280, 368)
        Me.PanelPromo.Name = "PanelPromo"
        Me.PanelPromo.Size = New System.Drawing.Size(208, 148)
        Me.PanelPromo.TabIndex = 549
        '
        'TextOtorisasi
        '
        Me.TextOtorisasi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextOtorisasi.Location = New System.Drawing.Point(176, 120)
        Me.TextOtorisasi.Name = "TextOtorisasi"
        Me.TextOtorisasi.Size = New System.Drawing.Size(32, 22)
        Me.TextOtorisasi.TabIndex = 551
        Me.TextOtorisasi.Visible = False
        '
        'TextPromoPilih
        '
        Me.TextPromoPilih.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPromoPilih.Location = New System.Drawing.Point(176, 72)
        Me.TextPromoPilih.Name = "TextPromoPilih"
        Me.TextPromoPilih.Size = New System.Drawing.Size(13, 22)
        Me.TextPromoPilih.TabIndex = 550
        Me.TextPromoPilih.Visible = False
        '
        'TextPromo
        '
        Me.TextPromo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPromo.Location = New System.Drawing.Point(184, 72)
        Me.TextPromo.Name = "TextPromo"
        Me.TextPromo.Size = New System.Drawing.Size(13, 22)
        Me.TextPromo.TabIndex = 549
        Me.TextPromo.Visible = False
        '
        'ButtonPromo5
        '
        Me.ButtonPromo5.BackColor = System.Drawing.Color.LightSlateGray
        Me.ButtonPromo5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPromo5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonPromo5.ForeColor = System.Drawing.Color.White
        Me.ButtonPromo5.Location = New System.Drawing.Point(8, 104)
        Me.ButtonPromo5.Name = "ButtonPromo5"
        Me.ButtonPromo5.Size = New System.Drawing.Size(80, 40)
        Me.ButtonPromo5.TabIndex = 548
        Me.ButtonPromo5.Text = "Button8"
        Me.ButtonPromo5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonPromo5.UseVisualStyleBackColor = False
        Me.ButtonPromo5.Visible = False
        '
        'ButtonNextPromo
        '
        Me.ButtonNextPromo.BackColor = System.Drawing.Color.Black
        Me.ButtonNextPromo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNextPromo.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ButtonNextPromo.ForeColor = System.Drawing.Color.White
        Me.ButtonNextPromo.Location = New System.Drawing.Point(176, 24)
        Me.ButtonNextPromo.Name = "ButtonNextPromo"
        Me.ButtonNextPromo.Size = New System.Drawing.Size(24, 24)
        Me.ButtonNextPromo.TabIndex = 543
        Me.ButtonNextPromo.Text = ">"
        Me.ButtonNextPromo.UseVisualStyleBackColor = False
        Me.ButtonNextPromo.Visible = False
        '
        'ButtonPromo2
        '
        Me.ButtonPromo2.BackColor = System.Drawing.Color.LightSlateGray
        Me.ButtonPromo2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPromo2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonPromo2.ForeColor = System.Drawing.Color.White
        Me.ButtonPromo2.Location = New System.Drawing.Point(88, 24)
        Me.ButtonPromo2.Name = "ButtonPromo2"
        Me.ButtonPromo2.Size = New System.Drawing.Size(80, 40)
        Me.ButtonPromo2.TabIndex = 544
        Me.ButtonPromo2.Text = "Button4"
        Me.ButtonPromo2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonPromo2.UseVisualStyleBackColor = False
        Me.ButtonPromo2.Visible = False
        '
        'ButtonPromo4
        '
        Me.ButtonPromo4.BackColor = System.Drawing.Color.LightSlateGray
        Me.ButtonPromo4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPromo4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonPromo4.ForeColor = System.Drawing.Color.White
        Me.ButtonPromo4.Location = New System.Drawing.Point(88, 64)
        Me.ButtonPromo4.Name = "ButtonPromo4"
        Me.ButtonPromo4.Size = New System.Drawing.Size(80, 40)
        Me.ButtonPromo4.TabIndex = 547
        Me.ButtonPromo4.Text = "Button4"
        Me.ButtonPromo4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonPromo4.UseVisualStyleBackColor = False
        Me.ButtonPromo4.Visible = False
        '
        'ButtonPromo1
        '
        Me.ButtonPromo1.BackColor = System.Drawing.Color.LightSlateGray
        Me.ButtonPromo1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPromo1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonPromo1.ForeColor = System.Drawing.Color.White
        Me.ButtonPromo1.Location = New System.Drawing.Point(8, 24)
        Me.ButtonPromo1.Name = "ButtonPromo1"
        Me.ButtonPromo1.Size = New System.Drawing.Size(80, 40)
        Me.ButtonPromo1.TabIndex = 542
        Me.ButtonPromo1.Text = "Button7"
        Me.ButtonPromo1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonPromo1.UseVisualStyleBackColor = False
        Me.ButtonPromo1.Visible = False
        '
        'ButtonPromo3
        '
        Me.ButtonPromo3.BackColor = System.Drawing.Color.LightSlateGray
        Me.ButtonPromo3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPromo3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonPromo3.ForeColor = System.Drawing.Color.White
        Me.ButtonPromo3.Location = New System.Drawing.Point(8, 64)
        Me.ButtonPromo3.Name = "ButtonPromo3"
        Me.ButtonPromo3.Size = New System.Drawing.Size(80, 40)
        Me.ButtonPromo3.TabIndex = 546
        Me.ButtonPromo3.Text = "Button10"
        Me.ButtonPromo3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonPromo3.UseVisualStyleBackColor = False
        Me.ButtonPromo3.Visible = False
        '
        'ButtonPromo6
        '
        Me.ButtonPromo6.BackColor = System.Drawing.Color.LightSlateGray
        Me.ButtonPromo6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPromo6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonPromo6.ForeColor = System.Drawing.Color.White
        Me.ButtonPromo6.Location = New System.Drawing.Point(88, 104)
        Me.ButtonPromo6.Name = "ButtonPromo6"
        Me.ButtonPromo6.Size = New System.Drawing.Size(80, 40)
        Me.ButtonPromo6.TabIndex = 545
        Me.ButtonPromo6.Text = "FREE TOPPING"
        Me.ButtonPromo6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonPromo6.UseVisualStyleBackColor = False
        Me.ButtonPromo6.Visible = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Black
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label25.Location = New System.Drawing.Point(0, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(128, 24)
        Me.Label25.TabIndex = 513
        Me.Label25.Text = "Programme Promo"
        '
        'ComboPromo
        '
        Me.ComboPromo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboPromo.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboPromo.FormattingEnabled = True
        Me.ComboPromo.Location = New System.Drawing.Point(128, 0)
        Me.ComboPromo.MaxDropDownItems = 50
        Me.ComboPromo.Name = "ComboPromo"
        Me.ComboPromo.Size = New System.Drawing.Size(72, 27)
        Me.ComboPromo.TabIndex = 510
        Me.ComboPromo.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Black
        Me.Panel4.Controls.Add(Me.TextPayPilih)
        Me.Panel4.Controls.Add(Me.TextPay)
        Me.Panel4.Controls.Add(Me.DataGridPembayaran)
        Me.Panel4.Controls.Add(Me.ComboBayar)
        Me.Panel4.Controls.Add(Me.ButtonPay6)
        Me.Panel4.Controls.Add(Me.ButtonPay5)
        Me.Panel4.Controls.Add(Me.ButtonPay4)
        Me.Panel4.Controls.Add(Me.ButtonPay3)
        Me.Panel4.Controls.Add(Me.ButtonPay2)
        Me.Panel4.Controls.Add(Me.ButtonNextPay)
        Me.Panel4.Controls.Add(Me.ButtonPay1)
        Me.Panel4.Controls.Add(Me.TextPosPembayaran)
        Me.Panel4.Controls.Add(Me.TextBayar)
        Me.Panel4.Controls.Add(Me.TextPembayaranID)
        Me.Panel4.Controls.Add(Me.ButtonAddBayar)
        Me.Panel4.Controls.Add(Me.Label46)
        Me.Panel4.Controls.Add(Me.Label45)
        Me.Panel4.Controls.Add(Me.ButtonVoidPembayaran)
        Me.Panel4.Controls.Add(Me.TextNotesBayar)
        Me.Panel4.Controls.Add(Me.TextTotalBayar)
        Me.Panel4.Controls.Add(Me.ButtonEditBayar)
        Me.Panel4.Location = New System.Drawing.Point(496, 368)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(336, 248)
        Me.Panel4.TabIndex = 532
        '
        'TextPayPilih
        '
        Me.TextPayPilih.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPayPilih.Location = New System.Drawing.Point(296, 120)
        Me.TextPayPilih.Name = "TextPayPilih"
        Me.TextPayPilih.Size = New System.Drawing.Size(13, 22)
        Me.TextPayPilih.TabIndex = 551
        Me.TextPayPilih.Visible = False
        '
        'TextPay
        '
        Me.TextPay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPay.Location = New System.Drawing.Point(288, 120)
        Me.TextPay.Name = "TextPay"
        Me.TextPay.Size = New System.Drawing.Size(13, 22)
        Me.TextPay.TabIndex = 550
        Me.TextPay.Visible = False
        '
        'DataGridPembayaran
        '
        Me.DataGridPembayaran.AllowSorting = False
        Me.DataGridPembayaran.AlternatingBackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridPembayaran.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridPembayaran.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridPembayaran.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPembayaran.CaptionBackColor = System.Drawing.Color.Black
        Me.DataGridPembayaran.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridPembayaran.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridPembayaran.CaptionText = "Payment List"
        Me.DataGridPembayaran.DataMember = ""
        Me.DataGridPembayaran.FlatMode = True
        Me.DataGridPembayaran.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridPembayaran.ForeColor = System.Drawing.Color.Black
        Me.DataGridPembayaran.GridLineColor = System.Drawing.Color.Silver
        Me.DataGridPembayaran.HeaderBackColor = System.Drawing.Color.Black
        Me.DataGridPembayaran.HeaderFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPembayaran.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridPembayaran.LinkColor = System.Drawing.Color.DarkSlateBlue
        Me.DataGridPembayaran.Location = New System.Drawing.Point(8, 4)
        Me.DataGridPembayaran.Name = "DataGridPembayaran"
        Me.DataGridPembayaran.ParentRowsBackColor = System.Drawing.Color.LightGray
        Me.DataGridPembayaran.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataGridPembayaran.ReadOnly = True
        Me.DataGridPembayaran.SelectionBackColor = System.Drawing.Color.Firebrick
        Me.DataGridPembayaran.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridPembayaran.Size = New System.Drawing.Size(240, 104)
        Me.DataGridPembayaran.TabIndex = 100
        '
        'ComboBayar
        '
        Me.ComboBayar.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBayar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBayar.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ComboBayar.FormattingEnabled = True
        Me.ComboBayar.Items.AddRange(New Object() {"TUNAI", "KREDIT CARD", "DEBIT CARD", "VOUCHER"})
        Me.ComboBayar.Location = New System.Drawing.Point(256, 80)
        Me.ComboBayar.MaxDropDownItems = 50
        Me.ComboBayar.Name = "ComboBayar"
        Me.ComboBayar.Size = New System.Drawing.Size(24, 27)
        Me.ComboBayar.TabIndex = 101
        Me.ComboBayar.Visible = False
        '
        'ButtonPay6
        '
        Me.ButtonPay6.BackColor = System.Drawing.Color.DarkOrange
        Me.ButtonPay6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPay6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPay6.ForeColor = System.Drawing.Color.White
        Me.ButtonPay6.Location = New System.Drawing.Point(168, 152)
        Me.ButtonPay6.Name = "ButtonPay6"
        Me.ButtonPay6.Size = New System.Drawing.Size(80, 40)
        Me.ButtonPay6.TabIndex = 541
        Me.ButtonPay6.Text = "Button5"
        Me.ButtonPay6.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonPay6.UseVisualStyleBackColor = False
        Me.ButtonPay6.Visible = False
        '
        'ButtonPay5
        '
        Me.ButtonPay5.BackColor = System.Drawing.Color.DarkOrange
        Me.ButtonPay5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPay5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPay5.ForeColor = System.Drawing.Color.White
        Me.ButtonPay5.Location = New System.Drawing.Point(88, 152)
        Me.ButtonPay5.Name = "ButtonPay5"
        Me.ButtonPay5.Size = New System.Drawing.Size(80, 40)
        Me.ButtonPay5.TabIndex = 540
        Me.ButtonPay5.Text = "Button4"
        Me.ButtonPay5.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonPay5.UseVisualStyleBackColor = False
        Me.ButtonPay5.Visible = False
        '
        'ButtonPay4
        '
        Me.ButtonPay4.BackColor = System.Drawing.Color.DarkOrange
        Me.ButtonPay4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPay4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPay4.ForeColor = System.Drawing.Color.White
        Me.ButtonPay4.Location = New System.Drawing.Point(8, 152)
        Me.ButtonPay4.Name = "ButtonPay4"
        Me.ButtonPay4.Size = New System.Drawing.Size(80, 40)
        Me.ButtonPay4.TabIndex = 539
        Me.ButtonPay4.Text = "FOC ENTERTAIN"
        Me.ButtonPay4.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonPay4.UseVisualStyleBackColor = False
        Me.ButtonPay4.Visible = False
        '
        'ButtonPay3
        '
        Me.ButtonPay3.BackColor = System.Drawing.Color.DarkOrange
        Me.ButtonPay3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPay3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPay3.ForeColor = System.Drawing.Color.White
        Me.ButtonPay3.Location = New System.Drawing.Point(168, 112)
        Me.ButtonPay3.Name = "ButtonPay3"
        Me.ButtonPay3.Size = New System.Drawing.Size(80, 40)
        Me.ButtonPay3.TabIndex = 538
        Me.ButtonPay3.Text = "Button4"
        Me.ButtonPay3.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonPay3.UseVisualStyleBackColor = False
        Me.ButtonPay3.Visible = False
        '
        'ButtonPay2
        '
        Me.ButtonPay2.BackColor = System.Drawing.Color.DarkOrange
        Me.ButtonPay2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPay2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPay2.ForeColor = System.Drawing.Color.White
        Me.ButtonPay2.Location = New System.Drawing.Point(88, 112)
        Me.ButtonPay2.Name = "ButtonPay2"
        Me.ButtonPay2.Size = New System.Drawing.Size(80, 40)
        Me.ButtonPay2.TabIndex = 537
        Me.ButtonPay2.Text = "Button4"
        Me.ButtonPay2.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonPay2.UseVisualStyleBackColor = False
        Me.ButtonPay2.Visible = False
        '
        'ButtonNextPay
        '
        Me.ButtonNextPay.BackColor = System.Drawing.Color.Black
        Me.ButtonNextPay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNextPay.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.ButtonNextPay.ForeColor = System.Drawing.Color.White
        Me.ButtonNextPay.Location = New System.Drawing.Point(256, 112)
        Me.ButtonNextPay.Name = "ButtonNextPay"
        Me.ButtonNextPay.Size = New System.Drawing.Size(24, 24)
        Me.ButtonNextPay.TabIndex = 536
        Me.ButtonNextPay.Text = ">"
        Me.ButtonNextPay.UseVisualStyleBackColor = False
        Me.ButtonNextPay.Visible = False
        '
        'ButtonPay1
        '
        Me.ButtonPay1.BackColor = System.Drawing.Color.DarkOrange
        Me.ButtonPay1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPay1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPay1.ForeColor = System.Drawing.Color.White
        Me.ButtonPay1.Location = New System.Drawing.Point(8, 112)
        Me.ButtonPay1.Name = "ButtonPay1"
        Me.ButtonPay1.Size = New System.Drawing.Size(80, 40)
        Me.ButtonPay1.TabIndex = 535
        Me.ButtonPay1.Text = "Button7"
        Me.ButtonPay1.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonPay1.UseVisualStyleBackColor = False
        Me.ButtonPay1.Visible = False
        '
        'TextPosPembayaran
        '
        Me.TextPosPembayaran.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPosPembayaran.Location = New System.Drawing.Point(312, 64)
        Me.TextPosPembayaran.Name = "TextPosPembayaran"
        Me.TextPosPembayaran.Size = New System.Drawing.Size(13, 22)
        Me.TextPosPembayaran.TabIndex = 534
        Me.TextPosPembayaran.Visible = False
        '
        'TextBayar
        '
        Me.TextBayar.BackColor = System.Drawing.Color.Black
        Me.TextBayar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBayar.Font = New System.Drawing.Font("Tahoma", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBayar.ForeColor = System.Drawing.Color.Gray
        Me.TextBayar.Location = New System.Drawing.Point(128, 32)
        Me.TextBayar.Name = "TextBayar"
        Me.TextBayar.Size = New System.Drawing.Size(72, 78)
        Me.TextBayar.TabIndex = 533
        Me.TextBayar.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextPembayaranID
        '
        Me.TextPembayaranID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPembayaranID.Location = New System.Drawing.Point(304, 64)
        Me.TextPembayaranID.Name = "TextPembayaranID"
        Me.TextPembayaranID.Size = New System.Drawing.Size(13, 22)
        Me.TextPembayaranID.TabIndex = 532
        Me.TextPembayaranID.Visible = False
        '
        'ButtonAddBayar
        '
        Me.ButtonAddBayar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonAddBayar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAddBayar.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ButtonAddBayar.ForeColor = System.Drawing.Color.Black
        Me.ButtonAddBayar.Location = New System.Drawing.Point(256, 192)
        Me.ButtonAddBayar.Name = "ButtonAddBayar"
        Me.ButtonAddBayar.Size = New System.Drawing.Size(72, 40)
        Me.ButtonAddBayar.TabIndex = 105
        Me.ButtonAddBayar.Text = "Settle"
        Me.ButtonAddBayar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonAddBayar.UseVisualStyleBackColor = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label46.ForeColor = System.Drawing.Color.White
        Me.Label46.Location = New System.Drawing.Point(8, 222)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(40, 16)
        Me.Label46.TabIndex = 525
        Me.Label46.Text = "Notes"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label45.ForeColor = System.Drawing.Color.White
        Me.Label45.Location = New System.Drawing.Point(8, 192)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(52, 16)
        Me.Label45.TabIndex = 524
        Me.Label45.Text = "Amount"
        '
        'ButtonVoidPembayaran
        '
        Me.ButtonVoidPembayaran.BackColor = System.Drawing.Color.Black
        Me.ButtonVoidPembayaran.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonVoidPembayaran.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonVoidPembayaran.ForeColor = System.Drawing.Color.White
        Me.ButtonVoidPembayaran.Location = New System.Drawing.Point(256, 4)
        Me.ButtonVoidPembayaran.Name = "ButtonVoidPembayaran"
        Me.ButtonVoidPembayaran.Size = New System.Drawing.Size(72, 48)
        Me.ButtonVoidPembayaran.TabIndex = 104
        Me.ButtonVoidPembayaran.TabStop = False
        Me.ButtonVoidPembayaran.Text = "Void"
        Me.ButtonVoidPembayaran.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonVoidPembayaran.UseVisualStyleBackColor = False
        '
        'TextNotesBayar
        '
        Me.TextNotesBayar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNotesBayar.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.TextNotesBayar.Location = New System.Drawing.Point(72, 222)
        Me.TextNotesBayar.Name = "TextNotesBayar"
        Me.TextNotesBayar.ReadOnly = True
        Me.TextNotesBayar.Size = New System.Drawing.Size(176, 23)
        Me.TextNotesBayar.TabIndex = 103
        '
        'TextTotalBayar
        '
        Me.TextTotalBayar.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTotalBayar.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTotalBayar.Location = New System.Drawing.Point(72, 194)
        Me.TextTotalBayar.Name = "TextTotalBayar"
        Me.TextTotalBayar.ReadOnly = True
        Me.TextTotalBayar.Size = New System.Drawing.Size(176, 27)
        Me.TextTotalBayar.TabIndex = 102
        '
        'ButtonEditBayar
        '
        Me.ButtonEditBayar.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonEditBayar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonEditBayar.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.ButtonEditBayar.ForeColor = System.Drawing.Color.Black
        Me.ButtonEditBayar.Location = New System.Drawing.Point(256, 192)
        Me.ButtonEditBayar.Name = "ButtonEditBayar"
        Me.ButtonEditBayar.Size = New System.Drawing.Size(72, 40)
        Me.ButtonEditBayar.TabIndex = 533
        Me.ButtonEditBayar.Text = "Edit"
        Me.ButtonEditBayar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ButtonEditBayar.UseVisualStyleBackColor = False
        Me.ButtonEditBayar.Visible = False
        '
        'TextTaxC
        '
        Me.TextTaxC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTaxC.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextTaxC.Location = New System.Drawing.Point(392, 584)
        Me.TextTaxC.Name = "TextTaxC"
        Me.TextTaxC.ReadOnly = True
        Me.TextTaxC.Size = New System.Drawing.Size(88, 27)
        Me.TextTaxC.TabIndex = 508
        Me.TextTaxC.Text = "500,000"
        Me.TextTaxC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextServiceC
        '
        Me.TextServiceC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextServiceC.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextServiceC.Location = New System.Drawing.Point(288, 584)
        Me.TextServiceC.Name = "TextServiceC"
        Me.TextServiceC.ReadOnly = True
        Me.TextServiceC.Size = New System.Drawing.Size(96, 27)
        Me.TextServiceC.TabIndex = 506
        Me.TextServiceC.Text = "500,000"
        Me.TextServiceC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PanelSplit
        '
        Me.PanelSplit.BackColor = System.Drawing.Color.DimGray
        Me.PanelSplit.Controls.Add(Me.Label43)
        Me.PanelSplit.Controls.Add(Me.LabelUnGrup)
        Me.PanelSplit.Controls.Add(Me.LabelAll)
        Me.PanelSplit.Controls.Add(Me.LabelInfoBill7)
        Me.PanelSplit.Controls.Add(Me.LabelInfoBill6)
        Me.PanelSplit.Controls.Add(Me.LabelInfoBill5)
        Me.PanelSplit.Controls.Add(Me.LabelInfoBill4)
        Me.PanelSplit.Controls.Add(Me.LabelInfoBill3)
        Me.PanelSplit.Controls.Add(Me.ButtonBill7)
        Me.PanelSplit.Controls.Add(Me.ButtonBill6)
        Me.PanelSplit.Controls.Add(Me.ButtonBill5)
        Me.PanelSplit.Controls.Add(Me.ButtonBill4)
        Me.PanelSplit.Controls.Add(Me.LabelInfoBill2)
        Me.PanelSplit.Controls.Add(Me.ButtonUnGrup)
        Me.PanelSplit.Controls.Add(Me.LabelInfoBill1)
        Me.PanelSplit.Controls.Add(Me.ButtonBill3)
        Me.PanelSplit.Controls.Add(Me.ButtonBill2)
        Me.PanelSplit.Controls.Add(Me.ButtonBill1)
        Me.PanelSplit.Controls.Add(Me.ButtonAll)
        Me.PanelSplit.Location = New System.Drawing.Point(272, 280)
        Me.PanelSplit.Name = "PanelSplit"
        Me.PanelSplit.Size = New System.Drawing.Size(736, 80)
        Me.PanelSplit.TabIndex = 530
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.White
        Me.Label43.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(0, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(736, 16)
        Me.Label43.TabIndex = 501
        Me.Label43.Text = "Split Bill"
        '
        'LabelUnGrup
        '
        Me.LabelUnGrup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelUnGrup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelUnGrup.Location = New System.Drawing.Point(112, 64)
        Me.LabelUnGrup.Name = "LabelUnGrup"
        Me.LabelUnGrup.Size = New System.Drawing.Size(64, 25)
        Me.LabelUnGrup.TabIndex = 500
        Me.LabelUnGrup.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelAll
        '
        Me.LabelAll.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelAll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelAll.Location = New System.Drawing.Point(24, 64)
        Me.LabelAll.Name = "LabelAll"
        Me.LabelAll.Size = New System.Drawing.Size(64, 25)
        Me.LabelAll.TabIndex = 499
        Me.LabelAll.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelInfoBill7
        '
        Me.LabelInfoBill7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfoBill7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelInfoBill7.Location = New System.Drawing.Point(664, 64)
        Me.LabelInfoBill7.Name = "LabelInfoBill7"
        Me.LabelInfoBill7.Size = New System.Drawing.Size(64, 25)
        Me.LabelInfoBill7.TabIndex = 498
        Me.LabelInfoBill7.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelInfoBill7.Visible = False
        '
        'LabelInfoBill6
        '
        Me.LabelInfoBill6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfoBill6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelInfoBill6.Location = New System.Drawing.Point(592, 64)
        Me.LabelInfoBill6.Name = "LabelInfoBill6"
        Me.LabelInfoBill6.Size = New System.Drawing.Size(64, 25)
        Me.LabelInfoBill6.TabIndex = 497
        Me.LabelInfoBill6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelInfoBill6.Visible = False
        '
        'LabelInfoBill5
        '
        Me.LabelInfoBill5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfoBill5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelInfoBill5.Location = New System.Drawing.Point(520, 64)
        Me.LabelInfoBill5.Name = "LabelInfoBill5"
        Me.LabelInfoBill5.Size = New System.Drawing.Size(64, 25)
        Me.LabelInfoBill5.TabIndex = 496
        Me.LabelInfoBill5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelInfoBill5.Visible = False
        '
        'LabelInfoBill4
        '
        Me.LabelInfoBill4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfoBill4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelInfoBill4.Location = New System.Drawing.Point(448, 64)
        Me.LabelInfoBill4.Name = "LabelInfoBill4"
        Me.LabelInfoBill4.Size = New System.Drawing.Size(64, 25)
        Me.LabelInfoBill4.TabIndex = 495
        Me.LabelInfoBill4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelInfoBill4.Visible = False
        '
        'LabelInfoBill3
        '
        Me.LabelInfoBill3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfoBill3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelInfoBill3.Location = New System.Drawing.Point(376, 64)
        Me.LabelInfoBill3.Name = "LabelInfoBill3"
        Me.LabelInfoBill3.Size = New System.Drawing.Size(64, 25)
        Me.LabelInfoBill3.TabIndex = 494
        Me.LabelInfoBill3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelInfoBill3.Visible = False
        '
        'ButtonBill7
        '
        Me.ButtonBill7.AllowDrop = True
        Me.ButtonBill7.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonBill7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBill7.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBill7.ForeColor = System.Drawing.Color.White
        Me.ButtonBill7.Location = New System.Drawing.Point(664, 24)
        Me.ButtonBill7.Name = "ButtonBill7"
        Me.ButtonBill7.Size = New System.Drawing.Size(64, 40)
        Me.ButtonBill7.TabIndex = 493
        Me.ButtonBill7.Text = "7"
        Me.ButtonBill7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonBill7.UseVisualStyleBackColor = False
        Me.ButtonBill7.Visible = False
        '
        'ButtonBill6
        '
        Me.ButtonBill6.AllowDrop = True
        Me.ButtonBill6.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonBill6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBill6.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBill6.ForeColor = System.Drawing.Color.White
        Me.ButtonBill6.Location = New System.Drawing.Point(592, 24)
        Me.ButtonBill6.Name = "ButtonBill6"
        Me.ButtonBill6.Size = New System.Drawing.Size(64, 40)
        Me.ButtonBill6.TabIndex = 492
        Me.ButtonBill6.Text = "6"
        Me.ButtonBill6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonBill6.UseVisualStyleBackColor = False
        Me.ButtonBill6.Visible = False
        '
        'ButtonBill5
        '
        Me.ButtonBill5.AllowDrop = True
        Me.ButtonBill5.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonBill5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBill5.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBill5.ForeColor = System.Drawing.Color.White
        Me.ButtonBill5.Location = New System.Drawing.Point(520, 24)
        Me.ButtonBill5.Name = "ButtonBill5"
        Me.ButtonBill5.Size = New System.Drawing.Size(64, 40)
        Me.ButtonBill5.TabIndex = 491
        Me.ButtonBill5.Text = "5"
        Me.ButtonBill5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonBill5.UseVisualStyleBackColor = False
        Me.ButtonBill5.Visible = False
        '
        'ButtonBill4
        '
        Me.ButtonBill4.AllowDrop = True
        Me.ButtonBill4.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonBill4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBill4.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBill4.ForeColor = System.Drawing.Color.White
        Me.ButtonBill4.Location = New System.Drawing.Point(448, 24)
        Me.ButtonBill4.Name = "ButtonBill4"
        Me.ButtonBill4.Size = New System.Drawing.Size(64, 40)
        Me.ButtonBill4.TabIndex = 490
        Me.ButtonBill4.Text = "4"
        Me.ButtonBill4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonBill4.UseVisualStyleBackColor = False
        Me.ButtonBill4.Visible = False
        '
        'LabelInfoBill2
        '
        Me.LabelInfoBill2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfoBill2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelInfoBill2.Location = New System.Drawing.Point(304, 64)
        Me.LabelInfoBill2.Name = "LabelInfoBill2"
        Me.LabelInfoBill2.Size = New System.Drawing.Size(64, 25)
        Me.LabelInfoBill2.TabIndex = 489
        Me.LabelInfoBill2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelInfoBill2.Visible = False
        '
        'ButtonUnGrup
        '
        Me.ButtonUnGrup.AllowDrop = True
        Me.ButtonUnGrup.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonUnGrup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonUnGrup.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonUnGrup.ForeColor = System.Drawing.Color.Black
        Me.ButtonUnGrup.Location = New System.Drawing.Point(96, 24)
        Me.ButtonUnGrup.Name = "ButtonUnGrup"
        Me.ButtonUnGrup.Size = New System.Drawing.Size(80, 40)
        Me.ButtonUnGrup.TabIndex = 488
        Me.ButtonUnGrup.Text = "Un-Grup"
        Me.ButtonUnGrup.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonUnGrup.UseVisualStyleBackColor = False
        '
        'LabelInfoBill1
        '
        Me.LabelInfoBill1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfoBill1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.LabelInfoBill1.Location = New System.Drawing.Point(232, 64)
        Me.LabelInfoBill1.Name = "LabelInfoBill1"
        Me.LabelInfoBill1.Size = New System.Drawing.Size(64, 25)
        Me.LabelInfoBill1.TabIndex = 487
        Me.LabelInfoBill1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ButtonBill3
        '
        Me.ButtonBill3.AllowDrop = True
        Me.ButtonBill3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonBill3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBill3.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBill3.ForeColor = System.Drawing.Color.White
        Me.ButtonBill3.Location = New System.Drawing.Point(376, 24)
        Me.ButtonBill3.Name = "ButtonBill3"
        Me.ButtonBill3.Size = New System.Drawing.Size(64, 40)
        Me.ButtonBill3.TabIndex = 486
        Me.ButtonBill3.Text = "3"
        Me.ButtonBill3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonBill3.UseVisualStyleBackColor = False
        Me.ButtonBill3.Visible = False
        '
        'ButtonBill2
        '
        Me.ButtonBill2.AllowDrop = True
        Me.ButtonBill2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonBill2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBill2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBill2.ForeColor = System.Drawing.Color.White
        Me.ButtonBill2.Location = New System.Drawing.Point(304, 24)
        Me.ButtonBill2.Name = "ButtonBill2"
        Me.ButtonBill2.Size = New System.Drawing.Size(64, 40)
        Me.ButtonBill2.TabIndex = 485
        Me.ButtonBill2.Text = "2"
        Me.ButtonBill2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonBill2.UseVisualStyleBackColor = False
        Me.ButtonBill2.Visible = False
        '
        'ButtonBill1
        '
        Me.ButtonBill1.AllowDrop = True
        Me.ButtonBill1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonBill1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBill1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBill1.ForeColor = System.Drawing.Color.White
        Me.ButtonBill1.Location = New System.Drawing.Point(232, 24)
        Me.ButtonBill1.Name = "ButtonBill1"
        Me.ButtonBill1.Size = New System.Drawing.Size(64, 40)
        Me.ButtonBill1.TabIndex = 484
        Me.ButtonBill1.Text = "1"
        Me.ButtonBill1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonBill1.UseVisualStyleBackColor = False
        '
        'ButtonAll
        '
        Me.ButtonAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAll.Font = New System.Drawing.Font("Tahoma", 14.25!)
        Me.ButtonAll.ForeColor = System.Drawing.Color.Black
        Me.ButtonAll.Location = New System.Drawing.Point(8, 24)
        Me.ButtonAll.Name = "ButtonAll"
        Me.ButtonAll.Size = New System.Drawing.Size(80, 40)
        Me.ButtonAll.TabIndex = 19
        Me.ButtonAll.Text = "All"
        Me.ButtonAll.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.ButtonAll.UseVisualStyleBackColor = False
        '
        'TextListID
        '
        Me.TextListID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextListID.Location = New System.Drawing.Point(248, 72)
        Me.TextListID.Name = "TextListID"
        Me.TextListID.Size = New System.Drawing.Size(13, 22)
        Me.TextListID.TabIndex = 524
        Me.TextListID.Visible = False
        '
        'LabelMejaC
        '
        Me.LabelMejaC.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMejaC.ForeColor = System.Drawing.Color.Gray
        Me.LabelMejaC.Location = New System.Drawing.Point(112, 8)

    End Sub

#End Region

End Class
