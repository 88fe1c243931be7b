Option Strict Off
Option Explicit On
Imports ADODB
Imports System.Drawing.Font
Partial Public Class FormPenjualan
	Inherits System.Windows.Forms.Form
	
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
		
		'
		'ButtonFood9
		'
		Me.ButtonFood9.ForeColor = System.Drawing.Color.White
		Me.ButtonFood9.Location = New System.Drawing.Point(320, 104)
		Me.ButtonFood9.Name = "ButtonFood9"
		Me.ButtonFood9.Size = New System.Drawing.Size(96, 64)
		Me.ButtonFood9.TabIndex = 472
		Me.ButtonFood9.Text = "Button18"
		Me.ButtonFood9.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ButtonFood9.UseVisualStyleBackColor = False
		Me.ButtonFood9.Visible = False
		'
		'ButtonFood10
		'
		Me.ButtonFood10.BackColor = System.Drawing.Color.DimGray
		Me.ButtonFood10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonFood10.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.ButtonFood10.ForeColor = System.Drawing.Color.White
		Me.ButtonFood10.Location = New System.Drawing.Point(424, 104)
		Me.ButtonFood10.Name = "ButtonFood10"
		Me.ButtonFood10.Size = New System.Drawing.Size(96, 64)
		Me.ButtonFood10.TabIndex = 473
		Me.ButtonFood10.Text = "Button19"
		Me.ButtonFood10.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ButtonFood10.UseVisualStyleBackColor = False
		Me.ButtonFood10.Visible = False
		'
		'ButtonFood8
		'
		Me.ButtonFood8.BackColor = System.Drawing.Color.DimGray
		Me.ButtonFood8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonFood8.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.ButtonFood8.ForeColor = System.Drawing.Color.White
		Me.ButtonFood8.Location = New System.Drawing.Point(216, 104)
		Me.ButtonFood8.Name = "ButtonFood8"
		Me.ButtonFood8.Size = New System.Drawing.Size(96, 64)
		Me.ButtonFood8.TabIndex = 471
		Me.ButtonFood8.Text = "Button12"
		Me.ButtonFood8.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ButtonFood8.UseVisualStyleBackColor = False
		Me.ButtonFood8.Visible = False
		'
		'ButtonFood7
		'
		Me.ButtonFood7.BackColor = System.Drawing.Color.DimGray
		Me.ButtonFood7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonFood7.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.ButtonFood7.ForeColor = System.Drawing.Color.White
		Me.ButtonFood7.Location = New System.Drawing.Point(112, 104)
		Me.ButtonFood7.Name = "ButtonFood7"
		Me.ButtonFood7.Size = New System.Drawing.Size(96, 64)
		Me.ButtonFood7.TabIndex = 470
		Me.ButtonFood7.Text = "Button13"
		Me.ButtonFood7.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ButtonFood7.UseVisualStyleBackColor = False
		Me.ButtonFood7.Visible = False
		'
		'ButtonFood5
		'
		Me.ButtonFood5.BackColor = System.Drawing.Color.DimGray
		Me.ButtonFood5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonFood5.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.ButtonFood5.ForeColor = System.Drawing.Color.White
		Me.ButtonFood5.Location = New System.Drawing.Point(424, 32)
		Me.ButtonFood5.Name = "ButtonFood5"
		Me.ButtonFood5.Size = New System.Drawing.Size(96, 64)
		Me.ButtonFood5.TabIndex = 468
		Me.ButtonFood5.Text = "Button14"
		Me.ButtonFood5.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ButtonFood5.UseVisualStyleBackColor = False
		Me.ButtonFood5.Visible = False
		'
		'ButtonFood6
		'
		Me.ButtonFood6.BackColor = System.Drawing.Color.DimGray
		Me.ButtonFood6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonFood6.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.ButtonFood6.ForeColor = System.Drawing.Color.White
		Me.ButtonFood6.Location = New System.Drawing.Point(8, 104)
		Me.ButtonFood6.Name = "ButtonFood6"
		Me.ButtonFood6.Size = New System.Drawing.Size(96, 64)
		Me.ButtonFood6.TabIndex = 469
		Me.ButtonFood6.Text = "Button15"
		Me.ButtonFood6.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ButtonFood6.UseVisualStyleBackColor = False
		Me.ButtonFood6.Visible = False
		'
		'ButtonFood4
		'
		Me.ButtonFood4.BackColor = System.Drawing.Color.DimGray
		Me.ButtonFood4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonFood4.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.ButtonFood4.ForeColor = System.Drawing.Color.White
		Me.ButtonFood4.Location = New System.Drawing.Point(320, 32)
		Me.ButtonFood4.Name = "ButtonFood4"
		Me.ButtonFood4.Size = New System.Drawing.Size(96, 64)
		Me.ButtonFood4.TabIndex = 467
		Me.ButtonFood4.Text = "Button8"
		Me.ButtonFood4.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ButtonFood4.UseVisualStyleBackColor = False
		Me.ButtonFood4.Visible = False
		'
		'ButtonFood3
		'
		Me.ButtonFood3.BackColor = System.Drawing.Color.DimGray
		Me.ButtonFood3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.ButtonFood3.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.ButtonFood3.ForeColor = System.Drawing.Color.White
		Me.ButtonFood3.Location = New System.Drawing.Point(216, 32)
		Me.ButtonFood3.Name = "ButtonFood3"
		Me.ButtonFood3.Size = New System.Drawing.Size(96, 64)
		Me.ButtonFood3.TabIndex = 20
		Me.ButtonFood3.Text = "Button9"
		Me.ButtonFood3.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ButtonFood3.UseVisualStyleBackColor = False
		Me.ButtonFood3.Visible = False
		'
		'ButtonFood2
		'
		Me.ButtonFood2.BackColor = System.Drawing.Color.DimGray
		Me.ButtonFood2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonFood2.Font = New System.Drawing.Font("Tahoma", 8.25!)
		Me.ButtonFood2.ForeColor = System.Drawing.Color.White
		Me.ButtonFood2.Location = New System.Drawing.Point(112, 32)
		Me.ButtonFood2.Name = "ButtonFood2"
		Me.ButtonFood2.Size = New System.Drawing.Size(96, 64)
		Me.ButtonFood2.TabIndex = 19
		Me.ButtonFood2.Text = "Button11"
		Me.ButtonFood2.TextAlign = System.Drawing.ContentAlignment.TopLeft
		Me.ButtonFood2.UseVisualStyleBackColor = False
		Me.ButtonFood2.Visible = False
		'
		'Label32
		'
		Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
		Me.Label32.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label32.ForeColor = System.Drawing.Color.Black
		Me.Label32.Location = New System.Drawing.Point(0, 0)
		Me.Label32.Name = "Label32"
		Me.Label32.Size = New System.Drawing.Size(536, 24)
		Me.Label32.TabIndex = 509
		Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'Label53
		'
		Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
		Me.Label53.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label53.ForeColor = System.Drawing.Color.White
		Me.Label53.ImageAlign = System.Drawing.ContentAlignment.TopLeft
		Me.Label53.Location = New System.Drawing.Point(136, 0)
		Me.Label53.Name = "Label53"
		Me.Label53.Size = New System.Drawing.Size(80, 16)
		Me.Label53.TabIndex = 513
		Me.Label53.Text = "Name"
		'
		'ButtonFOC
		'
		Me.ButtonFOC.BackColor = System.Drawing.Color.Black
		Me.ButtonFOC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonFOC.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonFOC.ForeColor = System.Drawing.Color.Silver
		Me.ButtonFOC.Location = New System.Drawing.Point(104, 320)
		Me.ButtonFOC.Name = "ButtonFOC"
		Me.ButtonFOC.Size = New System.Drawing.Size(96, 40)
		Me.ButtonFOC.TabIndex = 509
		Me.ButtonFOC.Text = "F O C"
		Me.ButtonFOC.TextAlign = System.Drawing.ContentAlignment.BottomRight
		Me.ButtonFOC.UseVisualStyleBackColor = False
		'
		'DataGridTransaksi
		'
		Me.DataGridTransaksi.AllowSorting = False
		Me.DataGridTransaksi.AlternatingBackColor = System.Drawing.Color.WhiteSmoke
		Me.DataGridTransaksi.BackColor = System.Drawing.Color.Gainsboro
		Me.DataGridTransaksi.BackgroundColor = System.Drawing.Color.DarkGray
		Me.DataGridTransaksi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.DataGridTransaksi.CaptionBackColor = System.Drawing.Color.Black
		Me.DataGridTransaksi.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!)
		Me.DataGridTransaksi.CaptionForeColor = System.Drawing.Color.White
		Me.DataGridTransaksi.CaptionText = "Order"
		Me.DataGridTransaksi.DataMember = ""
		Me.DataGridTransaksi.FlatMode = True
		Me.DataGridTransaksi.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.DataGridTransaksi.ForeColor = System.Drawing.Color.Black
		Me.DataGridTransaksi.GridLineColor = System.Drawing.Color.Silver
		Me.DataGridTransaksi.HeaderBackColor = System.Drawing.Color.Black
		Me.DataGridTransaksi.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!)
		Me.DataGridTransaksi.HeaderForeColor = System.Drawing.Color.White
		Me.DataGridTransaksi.LinkColor = System.Drawing.Color.DarkSlateBlue
		Me.DataGridTransaksi.Location = New System.Drawing.Point(8, 72)
		Me.DataGridTransaksi.Name = "DataGridTransaksi"
		Me.DataGridTransaksi.ParentRowsBackColor = System.Drawing.Color.LightGray
		Me.DataGridTransaksi.ParentRowsForeColor = System.Drawing.Color.Black
		Me.DataGridTransaksi.SelectionBackColor = System.Drawing.Color.Firebrick
		Me.DataGridTransaksi.SelectionForeColor = System.Drawing.Color.White
		Me.DataGridTransaksi.Size = New System.Drawing.Size(416, 240)
		Me.DataGridTransaksi.TabIndex = 17
		'
		'LabelNama
		'
		Me.LabelNama.BackColor = System.Drawing.Color.Gray
		Me.LabelNama.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.LabelNama.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.LabelNama.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelNama.ForeColor = System.Drawing.Color.White
		Me.LabelNama.Location = New System.Drawing.Point(136, 0)
		Me.LabelNama.Name = "LabelNama"
		Me.LabelNama.Size = New System.Drawing.Size(291, 40)
		Me.LabelNama.TabIndex = 508
		Me.LabelNama.Text = "Nama"
		Me.LabelNama.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'LabelEditMode
		'
		Me.LabelEditMode.BackColor = System.Drawing.Color.SteelBlue
		Me.LabelEditMode.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelEditMode.ForeColor = System.Drawing.Color.White
		Me.LabelEditMode.Location = New System.Drawing.Point(432, 568)
		Me.LabelEditMode.Name = "LabelEditMode"
		Me.LabelEditMode.Size = New System.Drawing.Size(125, 24)
		Me.LabelEditMode.TabIndex = 506
		Me.LabelEditMode.Text = "Edit Mode"
		Me.LabelEditMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		Me.LabelEditMode.Visible = False
		'
		'TextID
		'
		Me.TextID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextID.Location = New System.Drawing.Point(424, 320)
		Me.TextID.Name = "TextID"
		Me.TextID.Size = New System.Drawing.Size(13, 22)
		Me.TextID.TabIndex = 503
		Me.TextID.Visible = False
		'
		'TextStart
		'
		Me.TextStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextStart.Location = New System.Drawing.Point(136, 40)
		Me.TextStart.Name = "TextStart"
		Me.TextStart.Size = New System.Drawing.Size(53, 22)
		Me.TextStart.TabIndex = 502
		Me.TextStart.Visible = False
		'
		'LabelJumlah
		'
		Me.LabelJumlah.BackColor = System.Drawing.Color.Black
		Me.LabelJumlah.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelJumlah.ForeColor = System.Drawing.Color.White
		Me.LabelJumlah.Location = New System.Drawing.Point(432, 568)
		Me.LabelJumlah.Name = "LabelJumlah"
		Me.LabelJumlah.Size = New System.Drawing.Size(64, 32)
		Me.LabelJumlah.TabIndex = 501
		Me.LabelJumlah.Text = "999x"
		Me.LabelJumlah.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.LabelJumlah.Visible = False
		'
		'TextJumlahPilih
		'
		Me.TextJumlahPilih.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextJumlahPilih.Location = New System.Drawing.Point(608, 584)
		Me.TextJumlahPilih.Name = "TextJumlahPilih"
		Me.TextJumlahPilih.Size = New System.Drawing.Size(48, 22)
		Me.TextJumlahPilih.TabIndex = 500
		Me.TextJumlahPilih.Visible = False
		'
		'TextFoodPilih
		'
		Me.TextFoodPilih.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextFoodPilih.Location = New System.Drawing.Point(736, 584)
		Me.TextFoodPilih.Name = "TextFoodPilih"
		Me.TextFoodPilih.Size = New System.Drawing.Size(13, 22)
		Me.TextFoodPilih.TabIndex = 499
		Me.TextFoodPilih.Visible = False
		'
		'TextKategoriPilih
		'
		Me.TextKategoriPilih.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextKategoriPilih.Location = New System.Drawing.Point(728, 584)
		Me.TextKategoriPilih.Name = "TextKategoriPilih"
		Me.TextKategoriPilih.Size = New System.Drawing.Size(13, 22)
		Me.TextKategoriPilih.TabIndex = 498
		Me.TextKategoriPilih.Visible = False
		'
		'TextLocationPilih
		'
		Me.TextLocationPilih.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextLocationPilih.Location = New System.Drawing.Point(720, 584)
		Me.TextLocationPilih.Name = "TextLocationPilih"
		Me.TextLocationPilih.Size = New System.Drawing.Size(13, 22)
		Me.TextLocationPilih.TabIndex = 497
		Me.TextLocationPilih.Visible = False
		'
		'LabelDuration
		'
		Me.LabelDuration.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelDuration.ForeColor = System.Drawing.Color.White
		Me.LabelDuration.Location = New System.Drawing.Point(368, 56)
		Me.LabelDuration.Name = "LabelDuration"
		Me.LabelDuration.Size = New System.Drawing.Size(57, 17)
		Me.LabelDuration.TabIndex = 496
		Me.LabelDuration.Text = "00:05:50"
		Me.LabelDuration.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'ButtonBatal
		'
		Me.ButtonBatal.BackColor = System.Drawing.Color.Black
		Me.ButtonBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonBatal.Font = New System.Drawing.Font("Tahoma", 14.25!)
		Me.ButtonBatal.ForeColor = System.Drawing.Color.White
		Me.ButtonBatal.Location = New System.Drawing.Point(920, 552)
		Me.ButtonBatal.Name = "ButtonBatal"
		Me.ButtonBatal.Size = New System.Drawing.Size(88, 32)
		Me.ButtonBatal.TabIndex = 4
		Me.ButtonBatal.TabStop = False
		Me.ButtonBatal.Text = "Clear"
		Me.ButtonBatal.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ButtonBatal.UseVisualStyleBackColor = False
		Me.ButtonBatal.Visible = False
		'
		'LabelStart
		'
		Me.LabelStart.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelStart.ForeColor = System.Drawing.Color.White
		Me.LabelStart.Location = New System.Drawing.Point(352, 40)
		Me.LabelStart.Name = "LabelStart"
		Me.LabelStart.Size = New System.Drawing.Size(73, 16)
		Me.LabelStart.TabIndex = 495
		Me.LabelStart.Text = "07:00:05"
		Me.LabelStart.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'ButtonMasuk
		'
		Me.ButtonMasuk.BackColor = System.Drawing.Color.Black
		Me.ButtonMasuk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonMasuk.Font = New System.Drawing.Font("Tahoma", 14.25!)
		Me.ButtonMasuk.ForeColor = System.Drawing.Color.White
		Me.ButtonMasuk.Location = New System.Drawing.Point(792, 552)
		Me.ButtonMasuk.Name = "ButtonMasuk"
		Me.ButtonMasuk.Size = New System.Drawing.Size(120, 32)
		Me.ButtonMasuk.TabIndex = 3
		Me.ButtonMasuk.TabStop = False
		Me.ButtonMasuk.Text = "Ok"
		Me.ButtonMasuk.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ButtonMasuk.UseVisualStyleBackColor = False
		Me.ButtonMasuk.Visible = False
		'
		'Label12
		'
		Me.Label12.AutoSize = True
		Me.Label12.ForeColor = System.Drawing.Color.White
		Me.Label12.Location = New System.Drawing.Point(304, 56)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(53, 14)
		Me.Label12.TabIndex = 494
		Me.Label12.Text = "Duration"
		'
		'Label11
		'
		Me.Label11.AutoSize = True
		Me.Label11.ForeColor = System.Drawing.Color.White
		Me.Label11.Location = New System.Drawing.Point(304, 40)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(34, 14)
		Me.Label11.TabIndex = 493
		Me.Label11.Text = "Start"
		'
		'ButtonVoid
		'
		Me.ButtonVoid.BackColor = System.Drawing.Color.Black
		Me.ButtonVoid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonVoid.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonVoid.ForeColor = System.Drawing.Color.Silver
		Me.ButtonVoid.Location = New System.Drawing.Point(8, 320)
		Me.ButtonVoid.Name = "ButtonVoid"
		Me.ButtonVoid.Size = New System.Drawing.Size(96, 40)
		Me.ButtonVoid.TabIndex = 490
		Me.ButtonVoid.Text = "Void"
		Me.ButtonVoid.TextAlign = System.Drawing.ContentAlignment.BottomRight
		Me.ButtonVoid.UseVisualStyleBackColor = False
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.ForeColor = System.Drawing.Color.White
		Me.Label6.Location = New System.Drawing.Point(312, 344)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(35, 14)
		Me.Label6.TabIndex = 487
		Me.Label6.Text = "Total"
		'
		'TextTotalRupiah
		'
		Me.TextTotalRupiah.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextTotalRupiah.Location = New System.Drawing.Point(352, 344)
		Me.TextTotalRupiah.Name = "TextTotalRupiah"
		Me.TextTotalRupiah.ReadOnly = True
		Me.TextTotalRupiah.Size = New System.Drawing.Size(72, 22)
		Me.TextTotalRupiah.TabIndex = 486
		Me.TextTotalRupiah.Text = "500,000"
		'
		'TextTotalItem
		'
		Me.TextTotalItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextTotalItem.Location = New System.Drawing.Point(352, 320)
		Me.TextTotalItem.Name = "TextTotalItem"
		Me.TextTotalItem.ReadOnly = True
		Me.TextTotalItem.Size = New System.Drawing.Size(72, 22)
		Me.TextTotalItem.TabIndex = 485
		Me.TextTotalItem.Text = "7"
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.ForeColor = System.Drawing.Color.White
		Me.Label4.Location = New System.Drawing.Point(312, 320)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(33, 14)
		Me.Label4.TabIndex = 484
		Me.Label4.Text = "Item"
		'
		'Panel7
		'
		Me.Panel7.BackColor = System.Drawing.Color.Black
		Me.Panel7.Controls.Add(Me.ButtonKasir)
		Me.Panel7.Controls.Add(Me.TextNotesPilih)
		Me.Panel7.Controls.Add(Me.ButtonNotes)
		Me.Panel7.Controls.Add(Me.ButtonClose)
		Me.Panel7.Controls.Add(Me.ButtonPrint)
		Me.Panel7.Location = New System.Drawing.Point(432, 608)
		Me.Panel7.Name = "Panel7"
		Me.Panel7.Size = New System.Drawing.Size(576, 56)
		Me.Panel7.TabIndex = 483
		'
		'ButtonKasir
		'
		Me.ButtonKasir.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ButtonKasir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonKasir.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonKasir.ForeColor = System.Drawing.Color.Black
		Me.ButtonKasir.Location = New System.Drawing.Point(8, 8)
		Me.ButtonKasir.Name = "ButtonKasir"
		Me.ButtonKasir.Size = New System.Drawing.Size(128, 40)
		Me.ButtonKasir.TabIndex = 502
		Me.ButtonKasir.Text = "Cashier"
		Me.ButtonKasir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.ButtonKasir.UseVisualStyleBackColor = False
		'
		'TextNotesPilih
		'
		Me.TextNotesPilih.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextNotesPilih.Location = New System.Drawing.Point(432, 8)
		Me.TextNotesPilih.Name = "TextNotesPilih"
		Me.TextNotesPilih.Size = New System.Drawing.Size(13, 22)
		Me.TextNotesPilih.TabIndex = 501
		Me.TextNotesPilih.Visible = False
		'
		'ButtonNotes
		'
		Me.ButtonNotes.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ButtonNotes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonNotes.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonNotes.ForeColor = System.Drawing.Color.Black
		Me.ButtonNotes.Location = New System.Drawing.Point(312, 8)
		Me.ButtonNotes.Name = "ButtonNotes"
		Me.ButtonNotes.Size = New System.Drawing.Size(128, 40)
		Me.ButtonNotes.TabIndex = 468
		Me.ButtonNotes.Text = "Notes"
		Me.ButtonNotes.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.ButtonNotes.UseVisualStyleBackColor = False
		'
		'ButtonClose
		'
		Me.ButtonClose.BackColor = System.Drawing.Color.RosyBrown
		Me.ButtonClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonClose.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonClose.ForeColor = System.Drawing.Color.Black
		Me.ButtonClose.Location = New System.Drawing.Point(448, 8)
		Me.ButtonClose.Name = "ButtonClose"
		Me.ButtonClose.Size = New System.Drawing.Size(120, 40)
		Me.ButtonClose.TabIndex = 467
		Me.ButtonClose.Text = "Close"
		Me.ButtonClose.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.ButtonClose.UseVisualStyleBackColor = False
		'
		'ButtonPrint
		'
		Me.ButtonPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ButtonPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonPrint.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonPrint.ForeColor = System.Drawing.Color.Black
		Me.ButtonPrint.Location = New System.Drawing.Point(144, 8)
		Me.ButtonPrint.Name = "ButtonPrint"
		Me.ButtonPrint.Size = New System.Drawing.Size(128, 40)
		Me.ButtonPrint.TabIndex = 18
		Me.ButtonPrint.Text = "Print"
		Me.ButtonPrint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.ButtonPrint.UseVisualStyleBackColor = False
		Me.ButtonPrint.Visible = False
		'
		'PanelKategori
		'
		Me.PanelKategori.BackColor = System.Drawing.Color.Black
		Me.PanelKategori.Controls.Add(Me.ButtonKategori8)
		Me.PanelKategori.Controls.Add(Me.ButtonKategori7)
		Me.PanelKategori.Controls.Add(Me.ButtonKategori5)
		Me.PanelKategori.Controls.Add(Me.ButtonKategori6)
		Me.PanelKategori.Controls.Add(Me.Label2)
		Me.PanelKategori.Controls.Add(Me.ButtonNextKategori)
		Me.PanelKategori.Controls.Add(Me.TextKategori)
		Me.PanelKategori.Controls.Add(Me.ButtonKategori4)
		Me.PanelKategori.Controls.Add(Me.ButtonKategori3)
		Me.PanelKategori.Controls.Add(Me.ButtonKategori1)
		Me.PanelKategori.Controls.Add(Me.ButtonKategori2)
		Me.PanelKategori.Controls.Add(Me.Label31)
		Me.PanelKategori.Location = New System.Drawing.Point(432, 8)
		Me.PanelKategori.Name = "PanelKategori"
		Me.PanelKategori.Size = New System.Drawing.Size(576, 112)
		Me.PanelKategori.TabIndex = 22
		Me.PanelKategori.Visible = False
		'
		'ButtonKategori8
		'
		Me.ButtonKategori8.BackColor = System.Drawing.Color.DarkOrange
		Me.ButtonKategori8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonKategori8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonKategori8.ForeColor = System.Drawing.Color.White
		Me.ButtonKategori8.Location = New System.Drawing.Point(400, 70)
		Me.ButtonKategori8.Name = "ButtonKategori8"
		Me.ButtonKategori8.Size = New System.Drawing.Size(120, 40)
		Me.ButtonKategori8.TabIndex = 504
		Me.ButtonKategori8.Text = "Button4"
		Me.ButtonKategori8.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ButtonKategori8.UseVisualStyleBackColor = False
		Me.ButtonKategori8.Visible = False
		'
		'ButtonKategori7
		'
		Me.ButtonKategori7.BackColor = System.Drawing.Color.DarkOrange
		Me.ButtonKategori7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.ButtonKategori7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonKategori7.ForeColor = System.Drawing.Color.White
		Me.ButtonKategori7.Location = New System.Drawing.Point(272, 70)
		Me.ButtonKategori7.Name = "ButtonKategori7"
		Me.ButtonKategori7.Size = New System.Drawing.Size(120, 40)
		Me.ButtonKategori7.TabIndex = 503
		Me.ButtonKategori7.Text = "Button4"
		Me.ButtonKategori7.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ButtonKategori7.UseVisualStyleBackColor = False
		Me.ButtonKategori7.Visible = False
		'
		'ButtonKategori5
		'
		Me.ButtonKategori5.BackColor = System.Drawing.Color.DarkOrange
		Me.ButtonKategori5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonKategori5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonKategori5.ForeColor = System.Drawing.Color.White
		Me.ButtonKategori5.Location = New System.Drawing.Point(8, 70)
		Me.ButtonKategori5.Name = "ButtonKategori5"
		Me.ButtonKategori5.Size = New System.Drawing.Size(128, 40)
		Me.ButtonKategori5.TabIndex = 501
		Me.ButtonKategori5.Text = "Button5"
		Me.ButtonKategori5.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ButtonKategori5.UseVisualStyleBackColor = False
		Me.ButtonKategori5.Visible = False
		'
		'ButtonKategori6
		'
		Me.ButtonKategori6.BackColor = System.Drawing.Color.DarkOrange
		Me.ButtonKategori6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonKategori6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonKategori6.ForeColor = System.Drawing.Color.White
		Me.ButtonKategori6.Location = New System.Drawing.Point(144, 70)
		Me.ButtonKategori6.Name = "ButtonKategori6"
		Me.ButtonKategori6.Size = New System.Drawing.Size(120, 40)
		Me.ButtonKategori6.TabIndex = 502
		Me.ButtonKategori6.Text = "TEST SET ETSET SETSETESTSE"
		Me.ButtonKategori6.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ButtonKategori6.UseVisualStyleBackColor = False
		Me.ButtonKategori6.Visible = False
		'
		'Label2
		'
		Me.Label2.BackColor = System.Drawing.Color.Black
		Me.Label2.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.ForeColor = System.Drawing.Color.LightSteelBlue
		Me.Label2.Location = New System.Drawing.Point(496, 0)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(80, 24)
		Me.Label2.TabIndex = 499
		Me.Label2.Text = "Grup"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'ButtonNextKategori
		'
		Me.ButtonNextKategori.BackColor = System.Drawing.Color.Black
		Me.ButtonNextKategori.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonNextKategori.Font = New System.Drawing.Font("Tahoma", 9.75!)
		Me.ButtonNextKategori.ForeColor = System.Drawing.Color.White
		Me.ButtonNextKategori.Location = New System.Drawing.Point(544, 32)
		Me.ButtonNextKategori.Name = "ButtonNextKategori"
		Me.ButtonNextKategori.Size = New System.Drawing.Size(24, 24)
		Me.ButtonNextKategori.TabIndex = 480
		Me.ButtonNextKategori.Text = ">"
		Me.ButtonNextKategori.UseVisualStyleBackColor = False
		Me.ButtonNextKategori.Visible = False
		'
		'TextKategori
		'
		Me.TextKategori.BackColor = System.Drawing.Color.Black
		Me.TextKategori.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextKategori.ForeColor = System.Drawing.Color.White
		Me.TextKategori.Location = New System.Drawing.Point(8, 0)
		Me.TextKategori.Name = "TextKategori"
		Me.TextKategori.Size = New System.Drawing.Size(48, 22)
		Me.TextKategori.TabIndex = 498
		Me.TextKategori.Text = "0"
		Me.TextKategori.Visible = False
		'
		'ButtonKategori4
		'
		Me.ButtonKategori4.BackColor = System.Drawing.Color.DarkOrange
		Me.ButtonKategori4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonKategori4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonKategori4.ForeColor = System.Drawing.Color.White
		Me.ButtonKategori4.Location = New System.Drawing.Point(400, 28)
		Me.ButtonKategori4.Name = "ButtonKategori4"
		Me.ButtonKategori4.Size = New System.Drawing.Size(120, 40)
		Me.ButtonKategori4.TabIndex = 467
		Me.ButtonKategori4.Text = "Button7"
		Me.ButtonKategori4.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ButtonKategori4.UseVisualStyleBackColor = False
		Me.ButtonKategori4.Visible = False
		'
		'ButtonKategori3
		'
		Me.ButtonKategori3.BackColor = System.Drawing.Color.DarkOrange
		Me.ButtonKategori3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonKategori3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonKategori3.ForeColor = System.Drawing.Color.White
		Me.ButtonKategori3.Location = New System.Drawing.Point(272, 28)
		Me.ButtonKategori3.Name = "ButtonKategori3"
		Me.ButtonKategori3.Size = New System.Drawing.Size(120, 40)
		Me.ButtonKategori3.TabIndex = 20
		Me.ButtonKategori3.Text = "Button4"
		Me.ButtonKategori3.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ButtonKategori3.UseVisualStyleBackColor = False
		Me.ButtonKategori3.Visible = False
		'
		'ButtonKategori1
		'
		Me.ButtonKategori1.BackColor = System.Drawing.Color.DarkOrange
		Me.ButtonKategori1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonKategori1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonKategori1.ForeColor = System.Drawing.Color.White
		Me.ButtonKategori1.Location = New System.Drawing.Point(8, 28)
		Me.ButtonKategori1.Name = "ButtonKategori1"
		Me.ButtonKategori1.Size = New System.Drawing.Size(128, 40)
		Me.ButtonKategori1.TabIndex = 18
		Me.ButtonKategori1.Text = "Button5"
		Me.ButtonKategori1.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ButtonKategori1.UseVisualStyleBackColor = False
		Me.ButtonKategori1.Visible = False
		'
		'ButtonKategori2
		'
		Me.ButtonKategori2.BackColor = System.Drawing.Color.DarkOrange
		Me.ButtonKategori2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonKategori2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonKategori2.ForeColor = System.Drawing.Color.White
		Me.ButtonKategori2.Location = New System.Drawing.Point(144, 28)
		Me.ButtonKategori2.Name = "ButtonKategori2"
		Me.ButtonKategori2.Size = New System.Drawing.Size(120, 40)
		Me.ButtonKategori2.TabIndex = 19
		Me.ButtonKategori2.Text = "Button6"
		Me.ButtonKategori2.TextAlign = System.Drawing.ContentAlignment.TopRight
		Me.ButtonKategori2.UseVisualStyleBackColor = False
		Me.ButtonKategori2.Visible = False
		'
		'Label31
		'
		Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
		Me.Label31.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label31.ForeColor = System.Drawing.Color.Black
		Me.Label31.Location = New System.Drawing.Point(0, 0)
		Me.Label31.Name = "Label31"
		Me.Label31.Size = New System.Drawing.Size(544, 24)
		Me.Label31.TabIndex = 500
		Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'PanelLocation
		'
		Me.PanelLocation.BackColor = System.Drawing.Color.Black
		Me.PanelLocation.Controls.Add(Me.ButtonLocation4)
		Me.PanelLocation.Controls.Add(Me.TextLocation)
		Me.PanelLocation.Controls.Add(Me.Label1)
		Me.PanelLocation.Controls.Add(Me.ButtonLocation3)
		Me.PanelLocation.Controls.Add(Me.ButtonLocation1)
		Me.PanelLocation.Controls.Add(Me.ButtonLocation2)
		Me.PanelLocation.Controls.Add(Me.ButtonNextLocation)
		Me.PanelLocation.Controls.Add(Me.Label30)
		Me.PanelLocation.Location = New System.Drawing.Point(232, 192)
		Me.PanelLocation.Name = "PanelLocation"
		Me.PanelLocation.Size = New System.Drawing.Size(16, 88)
		Me.PanelLocation.TabIndex = 21
		Me.PanelLocation.Visible = False
		'
		'ButtonLocation4
		'
		Me.ButtonLocation4.BackColor = System.Drawing.Color.SteelBlue
		Me.ButtonLocation4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonLocation4.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonLocation4.ForeColor = System.Drawing.Color.White
		Me.ButtonLocation4.Location = New System.Drawing.Point(392, 32)
		Me.ButtonLocation4.Name = "ButtonLocation4"
		Me.ButtonLocation4.Size = New System.Drawing.Size(128, 32)
		Me.ButtonLocation4.TabIndex = 499
		Me.ButtonLocation4.Text = "Button2"
		Me.ButtonLocation4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.ButtonLocation4.UseVisualStyleBackColor = False
		Me.ButtonLocation4.Visible = False
		'
		'TextLocation
		'
		Me.TextLocation.BackColor = System.Drawing.Color.Black
		Me.TextLocation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextLocation.ForeColor = System.Drawing.Color.White
		Me.TextLocation.Location = New System.Drawing.Point(520, 0)
		Me.TextLocation.Name = "TextLocation"
		Me.TextLocation.Size = New System.Drawing.Size(48, 22)
		Me.TextLocation.TabIndex = 497
		Me.TextLocation.Text = "0"
		Me.TextLocation.Visible = False
		'
		'Label1
		'
		Me.Label1.BackColor = System.Drawing.Color.Black
		Me.Label1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.ForeColor = System.Drawing.Color.LightSteelBlue
		Me.Label1.Location = New System.Drawing.Point(0, 0)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(168, 24)
		Me.Label1.TabIndex = 466
		Me.Label1.Text = "Location"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'ButtonLocation3
		'
		Me.ButtonLocation3.BackColor = System.Drawing.Color.SteelBlue
		Me.ButtonLocation3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonLocation3.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonLocation3.ForeColor = System.Drawing.Color.White
		Me.ButtonLocation3.Location = New System.Drawing.Point(264, 32)
		Me.ButtonLocation3.Name = "ButtonLocation3"
		Me.ButtonLocation3.Size = New System.Drawing.Size(128, 32)
		Me.ButtonLocation3.TabIndex = 20
		Me.ButtonLocation3.Text = "Button3"
		Me.ButtonLocation3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.ButtonLocation3.UseVisualStyleBackColor = False
		Me.ButtonLocation3.Visible = False
		'
		'ButtonLocation1
		'
		Me.ButtonLocation1.BackColor = System.Drawing.Color.SteelBlue
		Me.ButtonLocation1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonLocation1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonLocation1.ForeColor = System.Drawing.Color.White
		Me.ButtonLocation1.Location = New System.Drawing.Point(8, 32)
		Me.ButtonLocation1.Name = "ButtonLocation1"
		Me.ButtonLocation1.Size = New System.Drawing.Size(128, 32)
		Me.ButtonLocation1.TabIndex = 18
		Me.ButtonLocation1.Text = "Button1"
		Me.ButtonLocation1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.ButtonLocation1.UseVisualStyleBackColor = False
		Me.ButtonLocation1.Visible = False
		'
		'ButtonLocation2
		'
		Me.ButtonLocation2.BackColor = System.Drawing.Color.SteelBlue
		Me.ButtonLocation2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
		Me.ButtonLocation2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ButtonLocation2.ForeColor = System.Drawing.Color.White
		Me.ButtonLocation2.Location = New System.Drawing.Point(136, 32)
		Me.ButtonLocation2.Name = "ButtonLocation2"
		Me.ButtonLocation2.Size = New System.Drawing.Size(128, 32)
		Me.ButtonLocation2.TabIndex = 19
		Me.ButtonLocation2.Text = "Button2"
		Me.ButtonLocation2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		Me.ButtonLocation2.UseVisualStyleBackColor = False
		Me.ButtonLocation2.Visible = False
		'
		'ButtonNextLocation
		'
		Me.ButtonNextLocation.BackColor = System.Drawing.Color.Black
		Me.ButtonNextLocation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonNextLocation.Font = New System.Drawing.Font("Tahoma", 9.75!)
		Me.ButtonNextLocation.ForeColor = System.Drawing.Color.White
		Me.ButtonNextLocation.Location = New System.Drawing.Point(544, 32)
		Me.ButtonNextLocation.Name = "ButtonNextLocation"
		Me.ButtonNextLocation.Size = New System.Drawing.Size(24, 24)
		Me.ButtonNextLocation.TabIndex = 481
		Me.ButtonNextLocation.Text = ">"
		Me.ButtonNextLocation.UseVisualStyleBackColor = False
		Me.ButtonNextLocation.Visible = False
		'
		'Label30
		'
		Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer), CType(CType(90, Byte), Integer))
		Me.Label30.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label30.ForeColor = System.Drawing.Color.Black
		Me.Label30.Location = New System.Drawing.Point(112, 0)
		Me.Label30.Name = "Label30"
		Me.Label30.Size = New System.Drawing.Size(464, 24)
		Me.Label30.TabIndex = 498
		Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
		'
		'LabelHarga
		'
		Me.LabelHarga.BackColor = System.Drawing.Color.Black
		Me.LabelHarga.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelHarga.ForeColor = System.Drawing.Color.White
		Me.LabelHarga.Location = New System.Drawing.Point(432, 560)
		Me.LabelHarga.Name = "LabelHarga"
		Me.LabelHarga.Size = New System.Drawing.Size(352, 24)
		Me.LabelHarga.TabIndex = 488
		Me.LabelHarga.Text = "52,500"
		Me.LabelHarga.TextAlign = System.Drawing.ContentAlignment.BottomRight
		Me.LabelHarga.Visible = False
		'
		'LabelPilihan
		'
		Me.LabelPilihan.BackColor = System.Drawing.Color.Black
		Me.LabelPilihan.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelPilihan.ForeColor = System.Drawing.Color.White
		Me.LabelPilihan.Location = New System.Drawing.Point(496, 560)
		Me.LabelPilihan.Name = "LabelPilihan"
		Me.LabelPilihan.Size = New System.Drawing.Size(288, 32)
		Me.LabelPilihan.TabIndex = 468
		Me.LabelPilihan.Text = "Pork Parmigiana"
		Me.LabelPilihan.Visible = False
		'
		'ButtonCancel
		'
		Me.ButtonCancel.BackColor = System.Drawing.Color.Black
		Me.ButtonCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonCancel.Font = New System.Drawing.Font("Tahoma", 14.25!)
		Me.ButtonCancel.ForeColor = System.Drawing.Color.White
		Me.ButtonCancel.Location = New System.Drawing.Point(920, 560)
		Me.ButtonCancel.Name = "ButtonCancel"
		Me.ButtonCancel.Size = New System.Drawing.Size(88, 24)
		Me.ButtonCancel.TabIndex = 505
		Me.ButtonCancel.TabStop = False
		Me.ButtonCancel.Text = "Cancel"
		Me.ButtonCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ButtonCancel.UseVisualStyleBackColor = False
		Me.ButtonCancel.Visible = False
		'
		'ButtonUbah
		'
		Me.ButtonUbah.BackColor = System.Drawing.Color.Black
		Me.ButtonUbah.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonUbah.Font = New System.Drawing.Font("Tahoma", 14.25!)
		Me.ButtonUbah.ForeColor = System.Drawing.Color.White
		Me.ButtonUbah.Location = New System.Drawing.Point(792, 560)
		Me.ButtonUbah.Name = "ButtonUbah"
		Me.ButtonUbah.Size = New System.Drawing.Size(120, 24)
		Me.ButtonUbah.TabIndex = 504
		Me.ButtonUbah.TabStop = False
		Me.ButtonUbah.Text = "Edit"
		Me.ButtonUbah.TextAlign = System.Drawing.ContentAlignment.BottomCenter
		Me.ButtonUbah.UseVisualStyleBackColor = False
		Me.ButtonUbah.Visible = False
		'
		'PanelDigit
		'
		Me.PanelDigit.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
		Me.PanelDigit.Controls.Add(Me.LabelJumlahPilih)
		Me.PanelDigit.Controls.Add(Me.Button3Digit)
		Me.PanelDigit.Controls.Add(Me.Button2Digit)
		Me.PanelDigit.ForeColor = System.Drawing.Color.White
		Me.PanelDigit.Location = New System.Drawing.Point(256, 383)
		Me.PanelDigit.Name = "PanelDigit"
		Me.PanelDigit.Size = New System.Drawing.Size(136, 288)
		Me.PanelDigit.TabIndex = 510
		Me.PanelDigit.Visible = False
		'
		'LabelJumlahPilih
		'
		Me.LabelJumlahPilih.Font = New System.Drawing.Font("Tahoma", 21.75!)
		Me.LabelJumlahPilih.ForeColor = System.Drawing.Color.Silver
		Me.LabelJumlahPilih.Location = New System.Drawing.Point(8, 152)
		Me.LabelJumlahPilih.Name = "LabelJumlahPilih"
		Me.LabelJumlahPilih.Size = New System.Drawing.Size(112, 64)
		Me.LabelJumlahPilih.TabIndex = 508
		Me.LabelJumlahPilih.Text = "1"
		Me.LabelJumlahPilih.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Button3Digit
		'
		Me.Button3Digit.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
		Me.Button3Digit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button3Digit.Font = New System.Drawing.Font("Tahoma", 21.75!)
		Me.Button3Digit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Button3Digit.Location = New System.Drawing.Point(8, 80)
		Me.Button3Digit.Name = "Button3Digit"
		Me.Button3Digit.Size = New System.Drawing.Size(112, 64)
		Me.Button3Digit.TabIndex = 424
		Me.Button3Digit.TabStop = False
		Me.Button3Digit.Text = "###"
		Me.Button3Digit.UseVisualStyleBackColor = False
		'
		'Button2Digit
		'
		Me.Button2Digit.BackColor = System.Drawing.Color.FromArgb(CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer), CType(CType(13, Byte), Integer))
		Me.Button2Digit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button2Digit.Font = New System.Drawing.Font("Tahoma", 21.75!)
		Me.Button2Digit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(186, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.Button2Digit.Location = New System.Drawing.Point(8, 16)
		Me.Button2Digit.Name = "Button2Digit"
		Me.Button2Digit.Size = New System.Drawing.Size(112, 64)
		Me.Button2Digit.TabIndex = 423
		Me.Button2Digit.TabStop = False
		Me.Button2Digit.Text = "##"
		Me.Button2Digit.UseVisualStyleBackColor = False
		'
		'LabelIDHariMeja
		'
		Me.LabelIDHariMeja.Font = New System.Drawing.Font("Tahoma", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelIDHariMeja.ForeColor = System.Drawing.Color.Silver
		Me.LabelIDHariMeja.Location = New System.Drawing.Point(-8, 0)
		Me.LabelIDHariMeja.Name = "LabelIDHariMeja"
		Me.LabelIDHariMeja.Size = New System.Drawing.Size(144, 80)
		Me.LabelIDHariMeja.TabIndex = 512
		Me.LabelIDHariMeja.Text = "M1"
		'
		'LabelMeja
		'
		Me.LabelMeja.Font = New System.Drawing.Font("Tahoma", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LabelMeja.ForeColor = System.Drawing.Color.DarkGray
		Me.LabelMeja.Location = New System.Drawing.Point(160, 36)
		Me.LabelMeja.Name = "LabelMeja"
		Me.LabelMeja.Size = New System.Drawing.Size(144, 64)
		Me.LabelMeja.TabIndex = 507
		Me.LabelMeja.Text = "M1"
		Me.LabelMeja.TextAlign = System.Drawing.ContentAlignment.TopRight
		'
		'PanelPrint
		'
		Me.PanelPrint.BackColor = System.Drawing.Color.Black
		Me.PanelPrint.Controls.Add(Me.TextIDPrint)
		Me.PanelPrint.Controls.Add(Me.TextTipePrint)
		Me.PanelPrint.Controls.Add(Me.ButtonCloseBon)
		Me.PanelPrint.Controls.Add(Me.ButtonCetakBon)
		Me.PanelPrint.Controls.Add(Me.CRViewer1)
		Me.PanelPrint.Controls.Add(Me.ComboBon)
		Me.PanelPrint.Location = New System.Drawing.Point(8, 88)
		Me.PanelPrint.Name = "PanelPrint"
		Me.PanelPrint.Size = New System.Drawing.Size(720, 648)
		Me.PanelPrint.TabIndex = 508
		Me.PanelPrint.Visible = False
		'
		'TextIDPrint
		'
		Me.TextIDPrint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextIDPrint.Location = New System.Drawing.Point(208, 600)
		Me.TextIDPrint.Name = "TextIDPrint"
		Me.TextIDPrint.Size = New System.Drawing.Size(13, 21)
		Me.TextIDPrint.TabIndex = 536
		Me.TextIDPrint.Visible = False
		'
		'TextTipePrint
		'
		Me.TextTipePrint.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.TextTipePrint.Location = New System.Drawing.Point(192, 600)
		Me.TextTipePrint.Name = "TextTipePrint"
		Me.TextTipePrint.Size = New System.Drawing.Size(13, 21)
		Me.TextTipePrint.TabIndex = 535
		Me.TextTipePrint.Visible = False
		'
		'ButtonCloseBon
		'
		Me.ButtonCloseBon.BackColor = System.Drawing.Color.DarkOrange
		Me.ButtonCloseBon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonCloseBon.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
		Me.ButtonCloseBon.ForeColor = System.Drawing.Color.White
		Me.ButtonCloseBon.Location = New System.Drawing.Point(592, 600)
		Me.ButtonCloseBon.Name = "ButtonCloseBon"
		Me.ButtonCloseBon.Size = New System.Drawing.Size(120, 40)
		Me.ButtonCloseBon.TabIndex = 509
		Me.ButtonCloseBon.Text = "Close"
		Me.ButtonCloseBon.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		Me.ButtonCloseBon.UseVisualStyleBackColor = False
		'
		'ButtonCetakBon
		'
		Me.ButtonCetakBon.BackColor = System.Drawing.Color.DarkOrange
		Me.ButtonCetakBon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ButtonCetakBon.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold)
		Me.ButtonCetakBon.ForeColor = System.Drawing.Color.White
		Me.ButtonCetakBon.Location = New System.Drawing.Point(8, 600)
		Me.ButtonCetakBon.Name = "ButtonCetakBon"
		Me.ButtonCetakBon.Size = New System.Drawing.Size(176, 40)
		Me.ButtonCetakBon.TabIndex = 508
		Me.ButtonCetakBon.Text = "Cetak"
		Me.ButtonCetakBon.TextAlign = System.Drawing.ContentAlignment.BottomLeft
		Me.ButtonCetakBon.UseVisualStyleBackColor = False
		Me.ButtonCetakBon.Visible = False
		'
		'CRViewer1
		'
		Me.CRViewer1.ActiveViewIndex = -1
		Me.CRViewer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.CRViewer1.DisplayGroupTree = False
		Me.CRViewer1.Location = New System.Drawing.Point(8, 8)
		Me.CRViewer1.Name = "CRViewer1"
		Me.CRViewer1.SelectionFormula = ""
		Me.CRViewer1.ShowCloseButton = False
		Me.CRViewer1.ShowGroupTreeButton = False
		Me.CRViewer1.ShowRefreshButton = False
		Me.CRViewer1.Size = New System.Drawing.Size(704, 584)
		Me.CRViewer1.TabIndex = 507
		Me.CRViewer1.ViewTimeSelectionFormula = ""
		'
		'ComboBon
		'
		Me.ComboBon.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.ComboBon.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.ComboBon.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.ComboBon.FormattingEnabled = True
		Me.ComboBon.Location = New System.Drawing.Point(8, 608)
		Me.ComboBon.MaxDropDownItems = 50
		Me.ComboBon.Name = "ComboBon"
		Me.ComboBon.Size = New System.Drawing.Size(176, 31)
		Me.ComboBon.TabIndex = 510
		Me.ComboBon.Visible = False
		'
		'PanelNumpad
		'
		Me.PanelNumpad.BackColor = System.Drawing.Color.FromArgb(CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer), CType(CType(20, Byte), Integer))
		Me.PanelNumpad.Controls.Add(Me.ButtonNum00)
		Me.PanelNumpad.Controls.Add(Me.ButtonNumDel)
		Me.PanelNumpad.Controls.Add(Me.ButtonNum4)
	End Sub
#End Region 
End Class
