Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Data.Odbc
Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart2()
        Me.ButtonP2_2.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP2_2.TabIndex = 29
        Me.ButtonP2_2.Text = "Button6"
        Me.ButtonP2_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP2_2.UseVisualStyleBackColor = False
        Me.ButtonP2_2.Visible = False
        '
        'ButtonP2_1
        '
        Me.ButtonP2_1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP2_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP2_1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP2_1.ForeColor = System.Drawing.Color.White
        Me.ButtonP2_1.Location = New System.Drawing.Point(104, 152)
        Me.ButtonP2_1.Name = "ButtonP2_1"
        Me.ButtonP2_1.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP2_1.TabIndex = 28
        Me.ButtonP2_1.Text = "Button6"
        Me.ButtonP2_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP2_1.UseVisualStyleBackColor = False
        Me.ButtonP2_1.Visible = False
        '
        'ButtonP1_6
        '
        Me.ButtonP1_6.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP1_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP1_6.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP1_6.ForeColor = System.Drawing.Color.White
        Me.ButtonP1_6.Location = New System.Drawing.Point(296, 104)
        Me.ButtonP1_6.Name = "ButtonP1_6"
        Me.ButtonP1_6.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP1_6.TabIndex = 27
        Me.ButtonP1_6.Text = "Button6"
        Me.ButtonP1_6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP1_6.UseVisualStyleBackColor = False
        Me.ButtonP1_6.Visible = False
        '
        'ButtonP1_5
        '
        Me.ButtonP1_5.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP1_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP1_5.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP1_5.ForeColor = System.Drawing.Color.White
        Me.ButtonP1_5.Location = New System.Drawing.Point(200, 104)
        Me.ButtonP1_5.Name = "ButtonP1_5"
        Me.ButtonP1_5.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP1_5.TabIndex = 26
        Me.ButtonP1_5.Text = "Button6"
        Me.ButtonP1_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP1_5.UseVisualStyleBackColor = False
        Me.ButtonP1_5.Visible = False
        '
        'ButtonP1_4
        '
        Me.ButtonP1_4.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP1_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP1_4.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP1_4.ForeColor = System.Drawing.Color.White
        Me.ButtonP1_4.Location = New System.Drawing.Point(104, 104)
        Me.ButtonP1_4.Name = "ButtonP1_4"
        Me.ButtonP1_4.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP1_4.TabIndex = 25
        Me.ButtonP1_4.Text = "Button6"
        Me.ButtonP1_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP1_4.UseVisualStyleBackColor = False
        Me.ButtonP1_4.Visible = False
        '
        'ButtonP1_3
        '
        Me.ButtonP1_3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP1_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP1_3.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP1_3.ForeColor = System.Drawing.Color.White
        Me.ButtonP1_3.Location = New System.Drawing.Point(296, 72)
        Me.ButtonP1_3.Name = "ButtonP1_3"
        Me.ButtonP1_3.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP1_3.TabIndex = 24
        Me.ButtonP1_3.Text = "Button6"
        Me.ButtonP1_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP1_3.UseVisualStyleBackColor = False
        Me.ButtonP1_3.Visible = False
        '
        'ButtonP1_2
        '
        Me.ButtonP1_2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP1_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP1_2.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP1_2.ForeColor = System.Drawing.Color.White
        Me.ButtonP1_2.Location = New System.Drawing.Point(200, 72)
        Me.ButtonP1_2.Name = "ButtonP1_2"
        Me.ButtonP1_2.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP1_2.TabIndex = 23
        Me.ButtonP1_2.Text = "Button6"
        Me.ButtonP1_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP1_2.UseVisualStyleBackColor = False
        Me.ButtonP1_2.Visible = False
        '
        'ButtonP1_1
        '
        Me.ButtonP1_1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.ButtonP1_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonP1_1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonP1_1.ForeColor = System.Drawing.Color.White
        Me.ButtonP1_1.Location = New System.Drawing.Point(104, 72)
        Me.ButtonP1_1.Name = "ButtonP1_1"
        Me.ButtonP1_1.Size = New System.Drawing.Size(88, 24)
        Me.ButtonP1_1.TabIndex = 22
        Me.ButtonP1_1.Text = "Button6"
        Me.ButtonP1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonP1_1.UseVisualStyleBackColor = False
        Me.ButtonP1_1.Visible = False
        '
        'ButtonUtama2
        '
        Me.ButtonUtama2.BackColor = System.Drawing.Color.DarkOrange
        Me.ButtonUtama2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonUtama2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ButtonUtama2.ForeColor = System.Drawing.Color.White
        Me.ButtonUtama2.Location = New System.Drawing.Point(264, 8)
        Me.ButtonUtama2.Name = "ButtonUtama2"
        Me.ButtonUtama2.Size = New System.Drawing.Size(152, 40)
        Me.ButtonUtama2.TabIndex = 21
        Me.ButtonUtama2.Text = "[L] Brown Rice Tea with Rock Salt and Cheese"
        Me.ButtonUtama2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonUtama2.UseVisualStyleBackColor = False
        Me.ButtonUtama2.Visible = False
        '
        'ButtonUtama1
        '
        Me.ButtonUtama1.BackColor = System.Drawing.Color.DarkOrange
        Me.ButtonUtama1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonUtama1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonUtama1.ForeColor = System.Drawing.Color.White
        Me.ButtonUtama1.Location = New System.Drawing.Point(104, 8)
        Me.ButtonUtama1.Name = "ButtonUtama1"
        Me.ButtonUtama1.Size = New System.Drawing.Size(152, 40)
        Me.ButtonUtama1.TabIndex = 20
        Me.ButtonUtama1.Text = "[R] Brown Rice Tea with Rock Salt and Cheese"
        Me.ButtonUtama1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ButtonUtama1.UseVisualStyleBackColor = False
        Me.ButtonUtama1.Visible = False
        '
        'LabelP1
        '
        Me.LabelP1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelP1.ForeColor = System.Drawing.Color.White
        Me.LabelP1.Location = New System.Drawing.Point(352, 56)
        Me.LabelP1.Name = "LabelP1"
        Me.LabelP1.Size = New System.Drawing.Size(72, 24)
        Me.LabelP1.TabIndex = 489
        Me.LabelP1.Text = "Topping"
        Me.LabelP1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelP1.Visible = False
        '
        'LabelGaris3
        '
        Me.LabelGaris3.BackColor = System.Drawing.Color.White
        Me.LabelGaris3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelGaris3.ForeColor = System.Drawing.Color.White
        Me.LabelGaris3.Location = New System.Drawing.Point(8, 224)
        Me.LabelGaris3.Name = "LabelGaris3"
        Me.LabelGaris3.Size = New System.Drawing.Size(344, 1)
        Me.LabelGaris3.TabIndex = 492
        Me.LabelGaris3.Visible = False
        '
        'LabelP3
        '
        Me.LabelP3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelP3.ForeColor = System.Drawing.Color.White
        Me.LabelP3.Location = New System.Drawing.Point(360, 216)
        Me.LabelP3.Name = "LabelP3"
        Me.LabelP3.Size = New System.Drawing.Size(64, 24)
        Me.LabelP3.TabIndex = 493
        Me.LabelP3.Text = "Topping"
        Me.LabelP3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelP3.Visible = False
        '
        'LabelP2
        '
        Me.LabelP2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelP2.ForeColor = System.Drawing.Color.White
        Me.LabelP2.Location = New System.Drawing.Point(352, 136)
        Me.LabelP2.Name = "LabelP2"
        Me.LabelP2.Size = New System.Drawing.Size(72, 24)
        Me.LabelP2.TabIndex = 491
        Me.LabelP2.Text = "Topping"
        Me.LabelP2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LabelP2.Visible = False
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.BackColor = System.Drawing.Color.Gray
        Me.ButtonRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRefresh.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRefresh.ForeColor = System.Drawing.Color.White
        Me.ButtonRefresh.Location = New System.Drawing.Point(352, 72)
        Me.ButtonRefresh.Name = "ButtonRefresh"
        Me.ButtonRefresh.Size = New System.Drawing.Size(72, 24)
        Me.ButtonRefresh.TabIndex = 514
        Me.ButtonRefresh.Text = "Refresh"
        Me.ButtonRefresh.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonRefresh.UseVisualStyleBackColor = False
        Me.ButtonRefresh.Visible = False
        '
        'PanelFood
        '
        Me.PanelFood.BackColor = System.Drawing.Color.Black
        Me.PanelFood.Controls.Add(Me.LabelInfo1)
        Me.PanelFood.Controls.Add(Me.ButtonFood1)
        Me.PanelFood.Controls.Add(Me.LabelInfo30)
        Me.PanelFood.Controls.Add(Me.LabelInfo29)
        Me.PanelFood.Controls.Add(Me.LabelInfo28)
        Me.PanelFood.Controls.Add(Me.LabelInfo27)
        Me.PanelFood.Controls.Add(Me.LabelInfo26)
        Me.PanelFood.Controls.Add(Me.LabelInfo25)
        Me.PanelFood.Controls.Add(Me.LabelInfo24)
        Me.PanelFood.Controls.Add(Me.LabelInfo23)
        Me.PanelFood.Controls.Add(Me.LabelInfo22)
        Me.PanelFood.Controls.Add(Me.LabelInfo21)
        Me.PanelFood.Controls.Add(Me.LabelInfo20)
        Me.PanelFood.Controls.Add(Me.LabelInfo19)
        Me.PanelFood.Controls.Add(Me.LabelInfo18)
        Me.PanelFood.Controls.Add(Me.LabelInfo17)
        Me.PanelFood.Controls.Add(Me.LabelInfo16)
        Me.PanelFood.Controls.Add(Me.LabelInfo15)
        Me.PanelFood.Controls.Add(Me.LabelInfo14)
        Me.PanelFood.Controls.Add(Me.LabelInfo13)
        Me.PanelFood.Controls.Add(Me.LabelInfo12)
        Me.PanelFood.Controls.Add(Me.LabelInfo11)
        Me.PanelFood.Controls.Add(Me.LabelInfo10)
        Me.PanelFood.Controls.Add(Me.LabelInfo9)
        Me.PanelFood.Controls.Add(Me.LabelInfo8)
        Me.PanelFood.Controls.Add(Me.LabelInfo7)
        Me.PanelFood.Controls.Add(Me.LabelInfo6)
        Me.PanelFood.Controls.Add(Me.LabelInfo5)
        Me.PanelFood.Controls.Add(Me.LabelInfo4)
        Me.PanelFood.Controls.Add(Me.LabelInfo3)
        Me.PanelFood.Controls.Add(Me.LabelInfo2)
        Me.PanelFood.Controls.Add(Me.ButtonFood30)
        Me.PanelFood.Controls.Add(Me.ButtonFood25)
        Me.PanelFood.Controls.Add(Me.Label3)
        Me.PanelFood.Controls.Add(Me.ButtonFood29)
        Me.PanelFood.Controls.Add(Me.ButtonFood28)
        Me.PanelFood.Controls.Add(Me.ButtonFood26)
        Me.PanelFood.Controls.Add(Me.ButtonFood27)
        Me.PanelFood.Controls.Add(Me.ButtonFood24)
        Me.PanelFood.Controls.Add(Me.ButtonFood23)
        Me.PanelFood.Controls.Add(Me.ButtonFood21)
        Me.PanelFood.Controls.Add(Me.ButtonFood22)
        Me.PanelFood.Controls.Add(Me.TextFood)
        Me.PanelFood.Controls.Add(Me.ButtonFood20)
        Me.PanelFood.Controls.Add(Me.ButtonFood19)
        Me.PanelFood.Controls.Add(Me.ButtonFood17)
        Me.PanelFood.Controls.Add(Me.ButtonFood18)
        Me.PanelFood.Controls.Add(Me.ButtonNextFood)
        Me.PanelFood.Controls.Add(Me.ButtonPrevFood)
        Me.PanelFood.Controls.Add(Me.ButtonFood16)
        Me.PanelFood.Controls.Add(Me.ButtonFood15)
        Me.PanelFood.Controls.Add(Me.ButtonFood13)
        Me.PanelFood.Controls.Add(Me.ButtonFood14)
        Me.PanelFood.Controls.Add(Me.ButtonFood12)
        Me.PanelFood.Controls.Add(Me.ButtonFood11)
        Me.PanelFood.Controls.Add(Me.ButtonFood9)
        Me.PanelFood.Controls.Add(Me.ButtonFood10)
        Me.PanelFood.Controls.Add(Me.ButtonFood8)
        Me.PanelFood.Controls.Add(Me.ButtonFood7)
        Me.PanelFood.Controls.Add(Me.ButtonFood5)
        Me.PanelFood.Controls.Add(Me.ButtonFood6)
        Me.PanelFood.Controls.Add(Me.ButtonFood4)
        Me.PanelFood.Controls.Add(Me.ButtonFood3)
        Me.PanelFood.Controls.Add(Me.ButtonFood2)
        Me.PanelFood.Controls.Add(Me.Label32)
        Me.PanelFood.Location = New System.Drawing.Point(432, 136)
        Me.PanelFood.Name = "PanelFood"
        Me.PanelFood.Size = New System.Drawing.Size(576, 464)
        Me.PanelFood.TabIndex = 23
        Me.PanelFood.Visible = False
        '
        'LabelInfo1
        '
        Me.LabelInfo1.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo1.ForeColor = System.Drawing.Color.White
        Me.LabelInfo1.Location = New System.Drawing.Point(72, 80)
        Me.LabelInfo1.Name = "LabelInfo1"
        Me.LabelInfo1.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo1.TabIndex = 522
        Me.LabelInfo1.Text = "20"
        Me.LabelInfo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo1.Visible = False
        '
        'ButtonFood1
        '
        Me.ButtonFood1.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood1.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood1.ForeColor = System.Drawing.Color.White
        Me.ButtonFood1.Location = New System.Drawing.Point(8, 32)
        Me.ButtonFood1.Name = "ButtonFood1"
        Me.ButtonFood1.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood1.TabIndex = 18
        Me.ButtonFood1.Text = "Button10"
        Me.ButtonFood1.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood1.UseVisualStyleBackColor = False
        Me.ButtonFood1.Visible = False
        '
        'LabelInfo30
        '
        Me.LabelInfo30.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo30.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo30.ForeColor = System.Drawing.Color.White
        Me.LabelInfo30.Location = New System.Drawing.Point(488, 440)
        Me.LabelInfo30.Name = "LabelInfo30"
        Me.LabelInfo30.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo30.TabIndex = 551
        Me.LabelInfo30.Text = "200"
        Me.LabelInfo30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo30.Visible = False
        '
        'LabelInfo29
        '
        Me.LabelInfo29.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo29.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo29.ForeColor = System.Drawing.Color.White
        Me.LabelInfo29.Location = New System.Drawing.Point(384, 440)
        Me.LabelInfo29.Name = "LabelInfo29"
        Me.LabelInfo29.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo29.TabIndex = 550
        Me.LabelInfo29.Text = "200"
        Me.LabelInfo29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo29.Visible = False
        '
        'LabelInfo28
        '
        Me.LabelInfo28.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo28.ForeColor = System.Drawing.Color.White
        Me.LabelInfo28.Location = New System.Drawing.Point(280, 440)
        Me.LabelInfo28.Name = "LabelInfo28"
        Me.LabelInfo28.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo28.TabIndex = 549
        Me.LabelInfo28.Text = "200"
        Me.LabelInfo28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo28.Visible = False
        '
        'LabelInfo27
        '
        Me.LabelInfo27.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo27.ForeColor = System.Drawing.Color.White
        Me.LabelInfo27.Location = New System.Drawing.Point(176, 440)
        Me.LabelInfo27.Name = "LabelInfo27"
        Me.LabelInfo27.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo27.TabIndex = 548
        Me.LabelInfo27.Text = "20"
        Me.LabelInfo27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo27.Visible = False
        '
        'LabelInfo26
        '
        Me.LabelInfo26.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo26.ForeColor = System.Drawing.Color.White
        Me.LabelInfo26.Location = New System.Drawing.Point(72, 440)
        Me.LabelInfo26.Name = "LabelInfo26"
        Me.LabelInfo26.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo26.TabIndex = 547
        Me.LabelInfo26.Text = "20"
        Me.LabelInfo26.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo26.Visible = False
        '
        'LabelInfo25
        '
        Me.LabelInfo25.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo25.ForeColor = System.Drawing.Color.White
        Me.LabelInfo25.Location = New System.Drawing.Point(488, 368)
        Me.LabelInfo25.Name = "LabelInfo25"
        Me.LabelInfo25.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo25.TabIndex = 546
        Me.LabelInfo25.Text = "200"
        Me.LabelInfo25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo25.Visible = False
        '
        'LabelInfo24
        '
        Me.LabelInfo24.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo24.ForeColor = System.Drawing.Color.White
        Me.LabelInfo24.Location = New System.Drawing.Point(384, 368)
        Me.LabelInfo24.Name = "LabelInfo24"
        Me.LabelInfo24.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo24.TabIndex = 545
        Me.LabelInfo24.Text = "200"
        Me.LabelInfo24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo24.Visible = False
        '
        'LabelInfo23
        '
        Me.LabelInfo23.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo23.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo23.ForeColor = System.Drawing.Color.White
        Me.LabelInfo23.Location = New System.Drawing.Point(280, 368)
        Me.LabelInfo23.Name = "LabelInfo23"
        Me.LabelInfo23.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo23.TabIndex = 544
        Me.LabelInfo23.Text = "200"
        Me.LabelInfo23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo23.Visible = False
        '
        'LabelInfo22
        '
        Me.LabelInfo22.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo22.ForeColor = System.Drawing.Color.White
        Me.LabelInfo22.Location = New System.Drawing.Point(176, 368)
        Me.LabelInfo22.Name = "LabelInfo22"
        Me.LabelInfo22.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo22.TabIndex = 543
        Me.LabelInfo22.Text = "20"
        Me.LabelInfo22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo22.Visible = False
        '
        'LabelInfo21
        '
        Me.LabelInfo21.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo21.ForeColor = System.Drawing.Color.White
        Me.LabelInfo21.Location = New System.Drawing.Point(72, 368)
        Me.LabelInfo21.Name = "LabelInfo21"
        Me.LabelInfo21.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo21.TabIndex = 542
        Me.LabelInfo21.Text = "20"
        Me.LabelInfo21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo21.Visible = False
        '
        'LabelInfo20
        '
        Me.LabelInfo20.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo20.ForeColor = System.Drawing.Color.White
        Me.LabelInfo20.Location = New System.Drawing.Point(488, 296)
        Me.LabelInfo20.Name = "LabelInfo20"
        Me.LabelInfo20.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo20.TabIndex = 541
        Me.LabelInfo20.Text = "200"
        Me.LabelInfo20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo20.Visible = False
        '
        'LabelInfo19
        '
        Me.LabelInfo19.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo19.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo19.ForeColor = System.Drawing.Color.White
        Me.LabelInfo19.Location = New System.Drawing.Point(384, 296)
        Me.LabelInfo19.Name = "LabelInfo19"
        Me.LabelInfo19.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo19.TabIndex = 540
        Me.LabelInfo19.Text = "200"
        Me.LabelInfo19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo19.Visible = False
        '
        'LabelInfo18
        '
        Me.LabelInfo18.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo18.ForeColor = System.Drawing.Color.White
        Me.LabelInfo18.Location = New System.Drawing.Point(280, 296)
        Me.LabelInfo18.Name = "LabelInfo18"
        Me.LabelInfo18.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo18.TabIndex = 539
        Me.LabelInfo18.Text = "200"
        Me.LabelInfo18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo18.Visible = False
        '
        'LabelInfo17
        '
        Me.LabelInfo17.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo17.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo17.ForeColor = System.Drawing.Color.White
        Me.LabelInfo17.Location = New System.Drawing.Point(176, 296)
        Me.LabelInfo17.Name = "LabelInfo17"
        Me.LabelInfo17.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo17.TabIndex = 538
        Me.LabelInfo17.Text = "20"
        Me.LabelInfo17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo17.Visible = False
        '
        'LabelInfo16
        '
        Me.LabelInfo16.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo16.ForeColor = System.Drawing.Color.White
        Me.LabelInfo16.Location = New System.Drawing.Point(72, 296)
        Me.LabelInfo16.Name = "LabelInfo16"
        Me.LabelInfo16.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo16.TabIndex = 537
        Me.LabelInfo16.Text = "20"
        Me.LabelInfo16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo16.Visible = False
        '
        'LabelInfo15
        '
        Me.LabelInfo15.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo15.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo15.ForeColor = System.Drawing.Color.White
        Me.LabelInfo15.Location = New System.Drawing.Point(488, 224)
        Me.LabelInfo15.Name = "LabelInfo15"
        Me.LabelInfo15.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo15.TabIndex = 536
        Me.LabelInfo15.Text = "200"
        Me.LabelInfo15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo15.Visible = False
        '
        'LabelInfo14
        '
        Me.LabelInfo14.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo14.ForeColor = System.Drawing.Color.White
        Me.LabelInfo14.Location = New System.Drawing.Point(384, 224)
        Me.LabelInfo14.Name = "LabelInfo14"
        Me.LabelInfo14.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo14.TabIndex = 535
        Me.LabelInfo14.Text = "200"
        Me.LabelInfo14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo14.Visible = False
        '
        'LabelInfo13
        '
        Me.LabelInfo13.BackColor = System.Drawing.Color.Firebrick
        Me.LabelInfo13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo13.ForeColor = System.Drawing.Color.White
        Me.LabelInfo13.Location = New System.Drawing.Point(280, 224)
        Me.LabelInfo13.Name = "LabelInfo13"
        Me.LabelInfo13.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo13.TabIndex = 534
        Me.LabelInfo13.Text = "200"
        Me.LabelInfo13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo13.Visible = False
        '
        'LabelInfo12
        '
        Me.LabelInfo12.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo12.ForeColor = System.Drawing.Color.White
        Me.LabelInfo12.Location = New System.Drawing.Point(176, 224)
        Me.LabelInfo12.Name = "LabelInfo12"
        Me.LabelInfo12.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo12.TabIndex = 533
        Me.LabelInfo12.Text = "20"
        Me.LabelInfo12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo12.Visible = False
        '
        'LabelInfo11
        '
        Me.LabelInfo11.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo11.ForeColor = System.Drawing.Color.White
        Me.LabelInfo11.Location = New System.Drawing.Point(72, 224)
        Me.LabelInfo11.Name = "LabelInfo11"
        Me.LabelInfo11.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo11.TabIndex = 532
        Me.LabelInfo11.Text = "20"
        Me.LabelInfo11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo11.Visible = False
        '
        'LabelInfo10
        '
        Me.LabelInfo10.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo10.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo10.ForeColor = System.Drawing.Color.White
        Me.LabelInfo10.Location = New System.Drawing.Point(488, 152)
        Me.LabelInfo10.Name = "LabelInfo10"
        Me.LabelInfo10.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo10.TabIndex = 531
        Me.LabelInfo10.Text = "200"
        Me.LabelInfo10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo10.Visible = False
        '
        'LabelInfo9
        '
        Me.LabelInfo9.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo9.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo9.ForeColor = System.Drawing.Color.White
        Me.LabelInfo9.Location = New System.Drawing.Point(384, 152)
        Me.LabelInfo9.Name = "LabelInfo9"
        Me.LabelInfo9.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo9.TabIndex = 530
        Me.LabelInfo9.Text = "200"
        Me.LabelInfo9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo9.Visible = False
        '
        'LabelInfo8
        '
        Me.LabelInfo8.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo8.ForeColor = System.Drawing.Color.White
        Me.LabelInfo8.Location = New System.Drawing.Point(280, 152)
        Me.LabelInfo8.Name = "LabelInfo8"
        Me.LabelInfo8.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo8.TabIndex = 529
        Me.LabelInfo8.Text = "200"
        Me.LabelInfo8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo8.Visible = False
        '
        'LabelInfo7
        '
        Me.LabelInfo7.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo7.ForeColor = System.Drawing.Color.White
        Me.LabelInfo7.Location = New System.Drawing.Point(176, 152)
        Me.LabelInfo7.Name = "LabelInfo7"
        Me.LabelInfo7.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo7.TabIndex = 528
        Me.LabelInfo7.Text = "20"
        Me.LabelInfo7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo7.Visible = False
        '
        'LabelInfo6
        '
        Me.LabelInfo6.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo6.ForeColor = System.Drawing.Color.White
        Me.LabelInfo6.Location = New System.Drawing.Point(72, 152)
        Me.LabelInfo6.Name = "LabelInfo6"
        Me.LabelInfo6.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo6.TabIndex = 527
        Me.LabelInfo6.Text = "20"
        Me.LabelInfo6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo6.Visible = False
        '
        'LabelInfo5
        '
        Me.LabelInfo5.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo5.ForeColor = System.Drawing.Color.White
        Me.LabelInfo5.Location = New System.Drawing.Point(488, 80)
        Me.LabelInfo5.Name = "LabelInfo5"
        Me.LabelInfo5.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo5.TabIndex = 526
        Me.LabelInfo5.Text = "20"
        Me.LabelInfo5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo5.Visible = False
        '
        'LabelInfo4
        '
        Me.LabelInfo4.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo4.ForeColor = System.Drawing.Color.White
        Me.LabelInfo4.Location = New System.Drawing.Point(384, 80)
        Me.LabelInfo4.Name = "LabelInfo4"
        Me.LabelInfo4.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo4.TabIndex = 525
        Me.LabelInfo4.Text = "20"
        Me.LabelInfo4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo4.Visible = False
        '
        'LabelInfo3
        '
        Me.LabelInfo3.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo3.ForeColor = System.Drawing.Color.White
        Me.LabelInfo3.Location = New System.Drawing.Point(280, 80)
        Me.LabelInfo3.Name = "LabelInfo3"
        Me.LabelInfo3.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo3.TabIndex = 524
        Me.LabelInfo3.Text = "20"
        Me.LabelInfo3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo3.Visible = False
        '
        'LabelInfo2
        '
        Me.LabelInfo2.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelInfo2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelInfo2.ForeColor = System.Drawing.Color.White
        Me.LabelInfo2.Location = New System.Drawing.Point(176, 80)
        Me.LabelInfo2.Name = "LabelInfo2"
        Me.LabelInfo2.Size = New System.Drawing.Size(32, 16)
        Me.LabelInfo2.TabIndex = 523
        Me.LabelInfo2.Text = "20"
        Me.LabelInfo2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelInfo2.Visible = False
        '
        'ButtonFood30
        '
        Me.ButtonFood30.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood30.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood30.ForeColor = System.Drawing.Color.White
        Me.ButtonFood30.Location = New System.Drawing.Point(424, 392)
        Me.ButtonFood30.Name = "ButtonFood30"
        Me.ButtonFood30.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood30.TabIndex = 511
        Me.ButtonFood30.Text = "Button20"
        Me.ButtonFood30.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood30.UseVisualStyleBackColor = False
        Me.ButtonFood30.Visible = False
        '
        'ButtonFood25
        '
        Me.ButtonFood25.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood25.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood25.ForeColor = System.Drawing.Color.White
        Me.ButtonFood25.Location = New System.Drawing.Point(424, 320)
        Me.ButtonFood25.Name = "ButtonFood25"
        Me.ButtonFood25.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood25.TabIndex = 510
        Me.ButtonFood25.Text = "Button20"
        Me.ButtonFood25.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood25.UseVisualStyleBackColor = False
        Me.ButtonFood25.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Black
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.LightSteelBlue
        Me.Label3.Location = New System.Drawing.Point(496, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 508
        Me.Label3.Text = "Item"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ButtonFood29
        '
        Me.ButtonFood29.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood29.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood29.ForeColor = System.Drawing.Color.White
        Me.ButtonFood29.Location = New System.Drawing.Point(320, 392)
        Me.ButtonFood29.Name = "ButtonFood29"
        Me.ButtonFood29.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood29.TabIndex = 507
        Me.ButtonFood29.Text = "Button20"
        Me.ButtonFood29.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood29.UseVisualStyleBackColor = False
        Me.ButtonFood29.Visible = False
        '
        'ButtonFood28
        '
        Me.ButtonFood28.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood28.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood28.ForeColor = System.Drawing.Color.White
        Me.ButtonFood28.Location = New System.Drawing.Point(216, 392)
        Me.ButtonFood28.Name = "ButtonFood28"
        Me.ButtonFood28.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood28.TabIndex = 506
        Me.ButtonFood28.Text = "Button21"
        Me.ButtonFood28.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood28.UseVisualStyleBackColor = False
        Me.ButtonFood28.Visible = False
        '
        'ButtonFood26
        '
        Me.ButtonFood26.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood26.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood26.ForeColor = System.Drawing.Color.White
        Me.ButtonFood26.Location = New System.Drawing.Point(8, 392)
        Me.ButtonFood26.Name = "ButtonFood26"
        Me.ButtonFood26.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood26.TabIndex = 504
        Me.ButtonFood26.Text = "Button22"
        Me.ButtonFood26.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood26.UseVisualStyleBackColor = False
        Me.ButtonFood26.Visible = False
        '
        'ButtonFood27
        '
        Me.ButtonFood27.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood27.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood27.ForeColor = System.Drawing.Color.White
        Me.ButtonFood27.Location = New System.Drawing.Point(112, 392)
        Me.ButtonFood27.Name = "ButtonFood27"
        Me.ButtonFood27.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood27.TabIndex = 505
        Me.ButtonFood27.Text = "Button23"
        Me.ButtonFood27.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood27.UseVisualStyleBackColor = False
        Me.ButtonFood27.Visible = False
        '
        'ButtonFood24
        '
        Me.ButtonFood24.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood24.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood24.ForeColor = System.Drawing.Color.White
        Me.ButtonFood24.Location = New System.Drawing.Point(320, 320)
        Me.ButtonFood24.Name = "ButtonFood24"
        Me.ButtonFood24.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood24.TabIndex = 503
        Me.ButtonFood24.Text = "Button20"
        Me.ButtonFood24.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood24.UseVisualStyleBackColor = False
        Me.ButtonFood24.Visible = False
        '
        'ButtonFood23
        '
        Me.ButtonFood23.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood23.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood23.ForeColor = System.Drawing.Color.White
        Me.ButtonFood23.Location = New System.Drawing.Point(216, 320)
        Me.ButtonFood23.Name = "ButtonFood23"
        Me.ButtonFood23.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood23.TabIndex = 502
        Me.ButtonFood23.Text = "Button21"
        Me.ButtonFood23.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood23.UseVisualStyleBackColor = False
        Me.ButtonFood23.Visible = False
        '
        'ButtonFood21
        '
        Me.ButtonFood21.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood21.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood21.ForeColor = System.Drawing.Color.White
        Me.ButtonFood21.Location = New System.Drawing.Point(8, 320)
        Me.ButtonFood21.Name = "ButtonFood21"
        Me.ButtonFood21.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood21.TabIndex = 500
        Me.ButtonFood21.Text = "Button22"
        Me.ButtonFood21.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood21.UseVisualStyleBackColor = False
        Me.ButtonFood21.Visible = False
        '
        'ButtonFood22
        '
        Me.ButtonFood22.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood22.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood22.ForeColor = System.Drawing.Color.White
        Me.ButtonFood22.Location = New System.Drawing.Point(112, 320)
        Me.ButtonFood22.Name = "ButtonFood22"
        Me.ButtonFood22.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood22.TabIndex = 501
        Me.ButtonFood22.Text = "Button23"
        Me.ButtonFood22.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood22.UseVisualStyleBackColor = False
        Me.ButtonFood22.Visible = False
        '
        'TextFood
        '
        Me.TextFood.BackColor = System.Drawing.Color.Black
        Me.TextFood.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextFood.ForeColor = System.Drawing.Color.White
        Me.TextFood.Location = New System.Drawing.Point(448, 0)
        Me.TextFood.Name = "TextFood"
        Me.TextFood.Size = New System.Drawing.Size(16, 22)
        Me.TextFood.TabIndex = 499
        Me.TextFood.Text = "0"
        Me.TextFood.Visible = False
        '
        'ButtonFood20
        '
        Me.ButtonFood20.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood20.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood20.ForeColor = System.Drawing.Color.White
        Me.ButtonFood20.Location = New System.Drawing.Point(424, 248)
        Me.ButtonFood20.Name = "ButtonFood20"
        Me.ButtonFood20.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood20.TabIndex = 486
        Me.ButtonFood20.Text = "Button28"
        Me.ButtonFood20.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood20.UseVisualStyleBackColor = False
        Me.ButtonFood20.Visible = False
        '
        'ButtonFood19
        '
        Me.ButtonFood19.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood19.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood19.ForeColor = System.Drawing.Color.White
        Me.ButtonFood19.Location = New System.Drawing.Point(320, 248)
        Me.ButtonFood19.Name = "ButtonFood19"
        Me.ButtonFood19.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood19.TabIndex = 485
        Me.ButtonFood19.Text = "Pork Parmigiana Makanan Mahal Banget"
        Me.ButtonFood19.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood19.UseVisualStyleBackColor = False
        Me.ButtonFood19.Visible = False
        '
        'ButtonFood17
        '
        Me.ButtonFood17.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood17.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood17.ForeColor = System.Drawing.Color.White
        Me.ButtonFood17.Location = New System.Drawing.Point(112, 248)
        Me.ButtonFood17.Name = "ButtonFood17"
        Me.ButtonFood17.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood17.TabIndex = 483
        Me.ButtonFood17.Text = "Button30"
        Me.ButtonFood17.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood17.UseVisualStyleBackColor = False
        Me.ButtonFood17.Visible = False
        '
        'ButtonFood18
        '
        Me.ButtonFood18.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood18.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood18.ForeColor = System.Drawing.Color.White
        Me.ButtonFood18.Location = New System.Drawing.Point(216, 248)
        Me.ButtonFood18.Name = "ButtonFood18"
        Me.ButtonFood18.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood18.TabIndex = 484
        Me.ButtonFood18.Text = "Brown Rice Tea with Rock Salt and Cheese"
        Me.ButtonFood18.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood18.UseVisualStyleBackColor = False
        Me.ButtonFood18.Visible = False
        '
        'ButtonNextFood
        '
        Me.ButtonNextFood.BackColor = System.Drawing.Color.Black
        Me.ButtonNextFood.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNextFood.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonNextFood.ForeColor = System.Drawing.Color.White
        Me.ButtonNextFood.Location = New System.Drawing.Point(544, 72)
        Me.ButtonNextFood.Name = "ButtonNextFood"
        Me.ButtonNextFood.Size = New System.Drawing.Size(24, 24)
        Me.ButtonNextFood.TabIndex = 482
        Me.ButtonNextFood.Text = ">"
        Me.ButtonNextFood.UseVisualStyleBackColor = False
        Me.ButtonNextFood.Visible = False
        '
        'ButtonPrevFood
        '
        Me.ButtonPrevFood.BackColor = System.Drawing.Color.Black
        Me.ButtonPrevFood.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonPrevFood.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonPrevFood.ForeColor = System.Drawing.Color.White
        Me.ButtonPrevFood.Location = New System.Drawing.Point(544, 32)
        Me.ButtonPrevFood.Name = "ButtonPrevFood"
        Me.ButtonPrevFood.Size = New System.Drawing.Size(24, 24)
        Me.ButtonPrevFood.TabIndex = 481
        Me.ButtonPrevFood.Text = "<"
        Me.ButtonPrevFood.UseVisualStyleBackColor = False
        Me.ButtonPrevFood.Visible = False
        '
        'ButtonFood16
        '
        Me.ButtonFood16.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood16.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood16.ForeColor = System.Drawing.Color.White
        Me.ButtonFood16.Location = New System.Drawing.Point(8, 248)
        Me.ButtonFood16.Name = "ButtonFood16"
        Me.ButtonFood16.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood16.TabIndex = 479
        Me.ButtonFood16.Text = "Button20"
        Me.ButtonFood16.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood16.UseVisualStyleBackColor = False
        Me.ButtonFood16.Visible = False
        '
        'ButtonFood15
        '
        Me.ButtonFood15.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood15.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood15.ForeColor = System.Drawing.Color.White
        Me.ButtonFood15.Location = New System.Drawing.Point(424, 176)
        Me.ButtonFood15.Name = "ButtonFood15"
        Me.ButtonFood15.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood15.TabIndex = 478
        Me.ButtonFood15.Text = "Button21"
        Me.ButtonFood15.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood15.UseVisualStyleBackColor = False
        Me.ButtonFood15.Visible = False
        '
        'ButtonFood13
        '
        Me.ButtonFood13.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood13.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood13.ForeColor = System.Drawing.Color.White
        Me.ButtonFood13.Location = New System.Drawing.Point(216, 176)
        Me.ButtonFood13.Name = "ButtonFood13"
        Me.ButtonFood13.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood13.TabIndex = 476
        Me.ButtonFood13.Text = "Button22"
        Me.ButtonFood13.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood13.UseVisualStyleBackColor = False
        Me.ButtonFood13.Visible = False
        '
        'ButtonFood14
        '
        Me.ButtonFood14.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood14.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood14.ForeColor = System.Drawing.Color.White
        Me.ButtonFood14.Location = New System.Drawing.Point(320, 176)
        Me.ButtonFood14.Name = "ButtonFood14"
        Me.ButtonFood14.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood14.TabIndex = 477
        Me.ButtonFood14.Text = "Button23"
        Me.ButtonFood14.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood14.UseVisualStyleBackColor = False
        Me.ButtonFood14.Visible = False
        '
        'ButtonFood12
        '
        Me.ButtonFood12.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood12.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood12.ForeColor = System.Drawing.Color.White
        Me.ButtonFood12.Location = New System.Drawing.Point(112, 176)
        Me.ButtonFood12.Name = "ButtonFood12"
        Me.ButtonFood12.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood12.TabIndex = 475
        Me.ButtonFood12.Text = "Button16"
        Me.ButtonFood12.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood12.UseVisualStyleBackColor = False
        Me.ButtonFood12.Visible = False
        '
        'ButtonFood11
        '
        Me.ButtonFood11.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood11.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonFood11.ForeColor = System.Drawing.Color.White
        Me.ButtonFood11.Location = New System.Drawing.Point(8, 176)
        Me.ButtonFood11.Name = "ButtonFood11"
        Me.ButtonFood11.Size = New System.Drawing.Size(96, 64)
        Me.ButtonFood11.TabIndex = 474
        Me.ButtonFood11.Text = "Button17"
        Me.ButtonFood11.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.ButtonFood11.UseVisualStyleBackColor = False
        Me.ButtonFood11.Visible = False
        '
        'ButtonFood9
        '
        Me.ButtonFood9.BackColor = System.Drawing.Color.DimGray
        Me.ButtonFood9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonFood9.Font = New System.Drawing.Font("Tahoma", 8.25!)

    End Sub

End Class
