Partial Class FormSynchron
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents DataGridLog As MyDataGrid

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormSynchron))
        Me.DataGridLog = New MyDataGrid
        Me.ButtonSend = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        Me.DateSampai = New System.Windows.Forms.DateTimePicker
        Me.DateDari = New System.Windows.Forms.DateTimePicker
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.DataGridLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridLog
        '
        Me.DataGridLog.AlternatingBackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridLog.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridLog.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridLog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridLog.CaptionBackColor = System.Drawing.Color.Orange
        Me.DataGridLog.CaptionFont = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGridLog.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridLog.CaptionVisible = False
        Me.DataGridLog.DataMember = ""
        Me.DataGridLog.FlatMode = True
        Me.DataGridLog.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.DataGridLog.ForeColor = System.Drawing.Color.Black
        Me.DataGridLog.GridLineColor = System.Drawing.Color.Silver
        Me.DataGridLog.HeaderBackColor = System.Drawing.Color.Black
        Me.DataGridLog.HeaderFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridLog.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridLog.LinkColor = System.Drawing.Color.DarkSlateBlue
        Me.DataGridLog.Location = New System.Drawing.Point(8, 112)
        Me.DataGridLog.Name = "DataGridLog"
        Me.DataGridLog.ParentRowsBackColor = System.Drawing.Color.LightGray
        Me.DataGridLog.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataGridLog.ReadOnly = True
        Me.DataGridLog.SelectionBackColor = System.Drawing.Color.Firebrick
        Me.DataGridLog.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridLog.Size = New System.Drawing.Size(704, 392)
        Me.DataGridLog.TabIndex = 2
        Me.DataGridLog.TabStop = False
        '
        'ButtonSend
        '
        Me.ButtonSend.BackColor = System.Drawing.Color.Black
        Me.ButtonSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonSend.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonSend.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ButtonSend.Location = New System.Drawing.Point(8, 56)
        Me.ButtonSend.Name = "ButtonSend"
        Me.ButtonSend.Size = New System.Drawing.Size(704, 48)
        Me.ButtonSend.TabIndex = 144
        Me.ButtonSend.Text = "SYNCHRON"
        Me.ButtonSend.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(520, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(185, 24)
        Me.Label39.TabIndex = 1050
        Me.Label39.Text = "Synchron Data"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Black
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(416, 8)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(297, 40)
        Me.Label47.TabIndex = 1049
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'DateSampai
        '
        Me.DateSampai.CalendarFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateSampai.CalendarTitleBackColor = System.Drawing.Color.CornflowerBlue
        Me.DateSampai.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.DateSampai.Location = New System.Drawing.Point(104, 32)
        Me.DateSampai.Name = "DateSampai"
        Me.DateSampai.Size = New System.Drawing.Size(264, 21)
        Me.DateSampai.TabIndex = 1054
        '
        'DateDari
        '
        Me.DateDari.CalendarFont = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DateDari.CalendarTitleBackColor = System.Drawing.Color.CornflowerBlue
        Me.DateDari.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.DateDari.Location = New System.Drawing.Point(104, 8)
        Me.DateDari.Name = "DateDari"
        Me.DateDari.Size = New System.Drawing.Size(264, 21)
        Me.DateDari.TabIndex = 1053
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 24)
        Me.Label5.TabIndex = 1052
        Me.Label5.Text = "To"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 24)
        Me.Label4.TabIndex = 1051
        Me.Label4.Text = "From"
        '
        'FormSynchron
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(722, 514)
        Me.Controls.Add(Me.DateSampai)
        Me.Controls.Add(Me.DateDari)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.DataGridLog)
        Me.Controls.Add(Me.ButtonSend)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormSynchron"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Synchron Data"
        CType(Me.DataGridLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ButtonSend As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents DateSampai As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateDari As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
