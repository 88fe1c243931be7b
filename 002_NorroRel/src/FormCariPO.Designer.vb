Partial Public Class FormCariPO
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents DataSet As System.Data.DataSet
    Friend WithEvents ButtonBatal As System.Windows.Forms.Button
    Friend WithEvents ComboTahun As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBulan As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonCari As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboSupplier As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextID As System.Windows.Forms.TextBox
    Friend WithEvents DataGridPODetail As MyDataGrid
    Friend WithEvents DataGridPO As MyDataGrid
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormCariPO))
        Me.DataSet = New System.Data.DataSet
        Me.ButtonBatal = New System.Windows.Forms.Button
        Me.ComboTahun = New System.Windows.Forms.ComboBox
        Me.ComboBulan = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.ButtonCari = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.ComboSupplier = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TextID = New System.Windows.Forms.TextBox
        Me.DataGridPODetail = New MyDataGrid
        Me.DataGridPO = New MyDataGrid
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridPODetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridPO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataSet
        '
        Me.DataSet.DataSetName = "NewDataSet"
        Me.DataSet.Locale = New System.Globalization.CultureInfo("id-ID")
        '
        'ButtonBatal
        '
        Me.ButtonBatal.BackColor = System.Drawing.Color.Black
        Me.ButtonBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonBatal.Location = New System.Drawing.Point(472, 440)
        Me.ButtonBatal.Name = "ButtonBatal"
        Me.ButtonBatal.Size = New System.Drawing.Size(144, 32)
        Me.ButtonBatal.TabIndex = 8
        Me.ButtonBatal.Text = "Cancel/Back"
        Me.ButtonBatal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBatal.UseVisualStyleBackColor = False
        '
        'ComboTahun
        '
        Me.ComboTahun.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTahun.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboTahun.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboTahun.ForeColor = System.Drawing.Color.Black
        Me.ComboTahun.Location = New System.Drawing.Point(88, 32)
        Me.ComboTahun.Name = "ComboTahun"
        Me.ComboTahun.Size = New System.Drawing.Size(264, 22)
        Me.ComboTahun.TabIndex = 2
        '
        'ComboBulan
        '
        Me.ComboBulan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBulan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBulan.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboBulan.ForeColor = System.Drawing.Color.Black
        Me.ComboBulan.Location = New System.Drawing.Point(88, 8)
        Me.ComboBulan.Name = "ComboBulan"
        Me.ComboBulan.Size = New System.Drawing.Size(264, 22)
        Me.ComboBulan.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(8, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 16)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "Year"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Month"
        '
        'ButtonCari
        '
        Me.ButtonCari.BackColor = System.Drawing.Color.Black
        Me.ButtonCari.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCari.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonCari.ForeColor = System.Drawing.Color.White
        Me.ButtonCari.Location = New System.Drawing.Point(360, 8)
        Me.ButtonCari.Name = "ButtonCari"
        Me.ButtonCari.Size = New System.Drawing.Size(96, 32)
        Me.ButtonCari.TabIndex = 5
        Me.ButtonCari.Text = "Search"
        Me.ButtonCari.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonCari.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(8, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 30
        Me.Label1.Text = "Name"
        '
        'ComboSupplier
        '
        Me.ComboSupplier.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboSupplier.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ComboSupplier.ForeColor = System.Drawing.Color.Black
        Me.ComboSupplier.Location = New System.Drawing.Point(88, 56)
        Me.ComboSupplier.Name = "ComboSupplier"
        Me.ComboSupplier.Size = New System.Drawing.Size(264, 22)
        Me.ComboSupplier.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(8, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "ID"
        '
        'TextID
        '
        Me.TextID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextID.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextID.Location = New System.Drawing.Point(88, 80)
        Me.TextID.Name = "TextID"
        Me.TextID.Size = New System.Drawing.Size(264, 22)
        Me.TextID.TabIndex = 4
        '
        'DataGridPODetail
        '
        Me.DataGridPODetail.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridPODetail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPODetail.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridPODetail.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridPODetail.CaptionText = "PO Detail"
        Me.DataGridPODetail.CaptionVisible = False
        Me.DataGridPODetail.DataMember = ""
        Me.DataGridPODetail.FlatMode = True
        Me.DataGridPODetail.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGridPODetail.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPODetail.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPODetail.Location = New System.Drawing.Point(8, 280)
        Me.DataGridPODetail.Name = "DataGridPODetail"
        Me.DataGridPODetail.ReadOnly = True
        Me.DataGridPODetail.Size = New System.Drawing.Size(608, 152)
        Me.DataGridPODetail.TabIndex = 7
        '
        'DataGridPO
        '
        Me.DataGridPO.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridPO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridPO.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridPO.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridPO.CaptionText = "PO"
        Me.DataGridPO.CaptionVisible = False
        Me.DataGridPO.DataMember = ""
        Me.DataGridPO.FlatMode = True
        Me.DataGridPO.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGridPO.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridPO.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridPO.Location = New System.Drawing.Point(8, 104)
        Me.DataGridPO.Name = "DataGridPO"
        Me.DataGridPO.ReadOnly = True
        Me.DataGridPO.Size = New System.Drawing.Size(608, 176)
        Me.DataGridPO.TabIndex = 6
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(88, 448)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(136, 24)
        Me.Label39.TabIndex = 1046
        Me.Label39.Text = "Search PO"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(8, 440)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(224, 40)
        Me.Label47.TabIndex = 1045
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FormCariPO
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(623, 488)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.DataGridPODetail)
        Me.Controls.Add(Me.DataGridPO)
        Me.Controls.Add(Me.TextID)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboSupplier)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ButtonCari)
        Me.Controls.Add(Me.ComboTahun)
        Me.Controls.Add(Me.ComboBulan)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ButtonBatal)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormCariPO"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridPODetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridPO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
