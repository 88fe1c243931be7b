Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart7()
        Me.LabelMejaC.Name = "LabelMejaC"
        Me.LabelMejaC.Size = New System.Drawing.Size(152, 40)
        Me.LabelMejaC.TabIndex = 553
        Me.LabelMejaC.Text = "M1"
        '
        'ButtonJoinBill
        '
        Me.ButtonJoinBill.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonJoinBill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonJoinBill.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonJoinBill.ForeColor = System.Drawing.Color.Black
        Me.ButtonJoinBill.Location = New System.Drawing.Point(8, 352)
        Me.ButtonJoinBill.Name = "ButtonJoinBill"
        Me.ButtonJoinBill.Size = New System.Drawing.Size(256, 40)
        Me.ButtonJoinBill.TabIndex = 554
        Me.ButtonJoinBill.Text = "Join Bill"
        Me.ButtonJoinBill.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonJoinBill.UseVisualStyleBackColor = False
        '
        'DataGridList
        '
        Me.DataGridList.AllowSorting = False
        Me.DataGridList.AlternatingBackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridList.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridList.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridList.CaptionBackColor = System.Drawing.Color.Black
        Me.DataGridList.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridList.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridList.CaptionText = "Open Bill"
        Me.DataGridList.DataMember = ""
        Me.DataGridList.FlatMode = True
        Me.DataGridList.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridList.ForeColor = System.Drawing.Color.Black
        Me.DataGridList.GridLineColor = System.Drawing.Color.Silver
        Me.DataGridList.HeaderBackColor = System.Drawing.Color.Black
        Me.DataGridList.HeaderFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridList.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridList.LinkColor = System.Drawing.Color.DarkSlateBlue
        Me.DataGridList.Location = New System.Drawing.Point(8, 88)
        Me.DataGridList.Name = "DataGridList"
        Me.DataGridList.ParentRowsBackColor = System.Drawing.Color.LightGray
        Me.DataGridList.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataGridList.ReadOnly = True
        Me.DataGridList.SelectionBackColor = System.Drawing.Color.Firebrick
        Me.DataGridList.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridList.Size = New System.Drawing.Size(256, 256)
        Me.DataGridList.TabIndex = 555
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(840, 530)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(55, 16)
        Me.Label27.TabIndex = 556
        Me.Label27.Text = "Change"
        '
        'TextKembaliC
        '
        Me.TextKembaliC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextKembaliC.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextKembaliC.Location = New System.Drawing.Point(840, 548)
        Me.TextKembaliC.Name = "TextKembaliC"
        Me.TextKembaliC.ReadOnly = True
        Me.TextKembaliC.Size = New System.Drawing.Size(168, 27)
        Me.TextKembaliC.TabIndex = 557
        Me.TextKembaliC.Text = "500,000"
        Me.TextKembaliC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(840, 478)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(30, 16)
        Me.Label28.TabIndex = 558
        Me.Label28.Text = "Paid"
        '
        'TextBayarC
        '
        Me.TextBayarC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBayarC.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextBayarC.Location = New System.Drawing.Point(840, 496)
        Me.TextBayarC.Name = "TextBayarC"
        Me.TextBayarC.ReadOnly = True
        Me.TextBayarC.Size = New System.Drawing.Size(168, 27)
        Me.TextBayarC.TabIndex = 559
        Me.TextBayarC.Text = "500,000"
        Me.TextBayarC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(840, 420)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(79, 16)
        Me.Label13.TabIndex = 560
        Me.Label13.Text = "Grand Total"
        '
        'TextGrandTotalC
        '
        Me.TextGrandTotalC.BackColor = System.Drawing.Color.Black
        Me.TextGrandTotalC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextGrandTotalC.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextGrandTotalC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TextGrandTotalC.Location = New System.Drawing.Point(840, 438)
        Me.TextGrandTotalC.Name = "TextGrandTotalC"
        Me.TextGrandTotalC.ReadOnly = True
        Me.TextGrandTotalC.Size = New System.Drawing.Size(168, 33)
        Me.TextGrandTotalC.TabIndex = 561
        Me.TextGrandTotalC.Text = "500,000"
        Me.TextGrandTotalC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(288, 560)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 16)
        Me.Label9.TabIndex = 562
        Me.Label9.Text = "Service % / Tax %"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(704, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(34, 14)
        Me.Label7.TabIndex = 563
        Me.Label7.Text = "Start"
        '
        'TextIDC
        '
        Me.TextIDC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextIDC.Location = New System.Drawing.Point(248, 48)
        Me.TextIDC.Name = "TextIDC"
        Me.TextIDC.Size = New System.Drawing.Size(13, 22)
        Me.TextIDC.TabIndex = 564
        Me.TextIDC.Visible = False
        '
        'LabelStartC
        '
        Me.LabelStartC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStartC.ForeColor = System.Drawing.Color.White
        Me.LabelStartC.Location = New System.Drawing.Point(744, 16)
        Me.LabelStartC.Name = "LabelStartC"
        Me.LabelStartC.Size = New System.Drawing.Size(73, 16)
        Me.LabelStartC.TabIndex = 565
        Me.LabelStartC.Text = "07:00:05"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(840, 368)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 16)
        Me.Label23.TabIndex = 566
        Me.Label23.Text = "Sub Total"
        '
        'TextTotalC
        '
        Me.TextTotalC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTotalC.Font = New System.Drawing.Font("Tahoma", 12.0!)
        Me.TextTotalC.Location = New System.Drawing.Point(840, 386)
        Me.TextTotalC.Name = "TextTotalC"
        Me.TextTotalC.ReadOnly = True
        Me.TextTotalC.Size = New System.Drawing.Size(168, 27)
        Me.TextTotalC.TabIndex = 567
        Me.TextTotalC.Text = "500,000"
        Me.TextTotalC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'DataGridOrder
        '
        Me.DataGridOrder.AllowSorting = False
        Me.DataGridOrder.AlternatingBackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridOrder.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridOrder.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridOrder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridOrder.CaptionBackColor = System.Drawing.Color.Black
        Me.DataGridOrder.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridOrder.CaptionForeColor = System.Drawing.Color.White
        Me.DataGridOrder.CaptionText = "Order"
        Me.DataGridOrder.DataMember = ""
        Me.DataGridOrder.FlatMode = True
        Me.DataGridOrder.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridOrder.ForeColor = System.Drawing.Color.Black
        Me.DataGridOrder.GridLineColor = System.Drawing.Color.Silver
        Me.DataGridOrder.HeaderBackColor = System.Drawing.Color.Black
        Me.DataGridOrder.HeaderFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridOrder.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridOrder.LinkColor = System.Drawing.Color.DarkSlateBlue
        Me.DataGridOrder.Location = New System.Drawing.Point(272, 48)
        Me.DataGridOrder.Name = "DataGridOrder"
        Me.DataGridOrder.ParentRowsBackColor = System.Drawing.Color.LightGray
        Me.DataGridOrder.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataGridOrder.SelectionBackColor = System.Drawing.Color.Firebrick
        Me.DataGridOrder.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridOrder.Size = New System.Drawing.Size(736, 224)
        Me.DataGridOrder.TabIndex = 568
        '
        'LabelNamaC
        '
        Me.LabelNamaC.BackColor = System.Drawing.Color.Gray
        Me.LabelNamaC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelNamaC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.LabelNamaC.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelNamaC.ForeColor = System.Drawing.Color.White
        Me.LabelNamaC.Location = New System.Drawing.Point(272, 4)
        Me.LabelNamaC.Name = "LabelNamaC"
        Me.LabelNamaC.Size = New System.Drawing.Size(416, 40)
        Me.LabelNamaC.TabIndex = 569
        Me.LabelNamaC.Text = "Nama"
        Me.LabelNamaC.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ButtonBack)
        Me.Panel1.Controls.Add(Me.ButtonBayarC)
        Me.Panel1.Controls.Add(Me.ButtonCloseC)
        Me.Panel1.Controls.Add(Me.ButtonPrintC)
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.Location = New System.Drawing.Point(272, 616)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(736, 48)
        Me.Panel1.TabIndex = 570
        '
        'ButtonBack
        '
        Me.ButtonBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonBack.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBack.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBack.ForeColor = System.Drawing.Color.Black
        Me.ButtonBack.Location = New System.Drawing.Point(8, 4)
        Me.ButtonBack.Name = "ButtonBack"
        Me.ButtonBack.Size = New System.Drawing.Size(128, 40)
        Me.ButtonBack.TabIndex = 571
        Me.ButtonBack.Text = "Back"
        Me.ButtonBack.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonBack.UseVisualStyleBackColor = False
        '
        'ButtonBayarC
        '
        Me.ButtonBayarC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonBayarC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBayarC.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBayarC.ForeColor = System.Drawing.Color.Black
        Me.ButtonBayarC.Location = New System.Drawing.Point(144, 4)
        Me.ButtonBayarC.Name = "ButtonBayarC"
        Me.ButtonBayarC.Size = New System.Drawing.Size(128, 40)
        Me.ButtonBayarC.TabIndex = 572
        Me.ButtonBayarC.Text = "Pay"
        Me.ButtonBayarC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonBayarC.UseVisualStyleBackColor = False
        '
        'ButtonCloseC
        '
        Me.ButtonCloseC.BackColor = System.Drawing.Color.RosyBrown
        Me.ButtonCloseC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCloseC.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCloseC.ForeColor = System.Drawing.Color.Black
        Me.ButtonCloseC.Location = New System.Drawing.Point(608, 4)
        Me.ButtonCloseC.Name = "ButtonCloseC"
        Me.ButtonCloseC.Size = New System.Drawing.Size(120, 40)
        Me.ButtonCloseC.TabIndex = 573
        Me.ButtonCloseC.Text = "Close"
        Me.ButtonCloseC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonCloseC.UseVisualStyleBackColor = False
        '
        'ButtonPrintC
        '
        Me.ButtonPrintC.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ButtonPrintC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrintC.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPrintC.ForeColor = System.Drawing.Color.Black
        Me.ButtonPrintC.Location = New System.Drawing.Point(280, 4)
        Me.ButtonPrintC.Name = "ButtonPrintC"
        Me.ButtonPrintC.Size = New System.Drawing.Size(128, 40)
        Me.ButtonPrintC.TabIndex = 574
        Me.ButtonPrintC.Text = "Print Bill"
        Me.ButtonPrintC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ButtonPrintC.UseVisualStyleBackColor = False
        '
        'LabelIDHariKasir
        '
        Me.LabelIDHariKasir.Font = New System.Drawing.Font("Tahoma", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelIDHariKasir.ForeColor = System.Drawing.Color.Silver
        Me.LabelIDHariKasir.Location = New System.Drawing.Point(-8, 0)
        Me.LabelIDHariKasir.Name = "LabelIDHariKasir"
        Me.LabelIDHariKasir.Size = New System.Drawing.Size(120, 80)
        Me.LabelIDHariKasir.TabIndex = 575
        Me.LabelIDHariKasir.Text = "M1"
        '
        'LabelVer
        '
        Me.LabelVer.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LabelVer.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelVer.ForeColor = System.Drawing.Color.White
        Me.LabelVer.Location = New System.Drawing.Point(880, 20)
        Me.LabelVer.Name = "LabelVer"
        Me.LabelVer.Size = New System.Drawing.Size(136, 16)
        Me.LabelVer.TabIndex = 576
        Me.LabelVer.Text = "1.0.0"
        Me.LabelVer.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 1000
        '
        'FormPenjualan
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(1024, 768)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.LabelVer)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PanelMenu)
        Me.Controls.Add(Me.PanelPrint)
        Me.Controls.Add(Me.PanelNumpad)
        Me.Controls.Add(Me.PanelLevel)
        Me.Controls.Add(Me.PanelKasirMenu)
        Me.Controls.Add(Me.PanelInfoBaru)
        Me.Controls.Add(Me.PanelKey)
        Me.Controls.Add(Me.PanelNotes)
        Me.Controls.Add(Me.PanelKasir)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormPenjualan"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FormPenjualan"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.PanelMenu.ResumeLayout(False)
        Me.PanelMenu.PerformLayout()
        Me.PanelPaket.ResumeLayout(False)
        Me.PanelPaket.PerformLayout()
        Me.PanelFood.ResumeLayout(False)
        Me.PanelFood.PerformLayout()
        CType(Me.DataGridTransaksi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.PanelKategori.ResumeLayout(False)
        Me.PanelKategori.PerformLayout()
        Me.PanelLocation.ResumeLayout(False)
        Me.PanelLocation.PerformLayout()
        Me.PanelDigit.ResumeLayout(False)
        Me.PanelPrint.ResumeLayout(False)
        Me.PanelPrint.PerformLayout()
        Me.PanelNumpad.ResumeLayout(False)
        Me.PanelLevel.ResumeLayout(False)
        Me.PanelOption.ResumeLayout(False)
        Me.PanelPilih.ResumeLayout(False)
        Me.PanelLantai.ResumeLayout(False)
        Me.PanelLantai.PerformLayout()
        Me.PanelMeja.ResumeLayout(False)
        Me.PanelAktif.ResumeLayout(False)
        Me.PanelAktif.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.PanelKasirMenu.ResumeLayout(False)
        Me.PanelKasirMenu.PerformLayout()
        Me.PanelZ.ResumeLayout(False)
        Me.PanelZ.PerformLayout()
        CType(Me.DataGridZ, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelOpening.ResumeLayout(False)
        Me.PanelOpening.PerformLayout()
        Me.PanelInfoBaru.ResumeLayout(False)
        Me.PanelInfoBaru.PerformLayout()
        Me.PanelTable.ResumeLayout(False)
        Me.PanelTable.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.PanelKey.ResumeLayout(False)
        Me.PanelNotes.ResumeLayout(False)
        Me.PanelNotes.PerformLayout()
        Me.PanelKasir.ResumeLayout(False)
        Me.PanelKasir.PerformLayout()
        Me.PanelDenomination.ResumeLayout(False)
        Me.PanelPromo.ResumeLayout(False)
        Me.PanelPromo.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.DataGridPembayaran, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelSplit.ResumeLayout(False)
        CType(Me.DataGridList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
