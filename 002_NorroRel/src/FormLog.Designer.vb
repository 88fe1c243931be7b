Partial Public Class FormLog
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormLog))
        Me.DataGridLog = New MyDataGrid
        Me.ButtonTutup = New System.Windows.Forms.Button
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label47 = New System.Windows.Forms.Label
        CType(Me.DataGridLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridLog
        '
        Me.DataGridLog.AlternatingBackColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridLog.BackColor = System.Drawing.Color.Gainsboro
        Me.DataGridLog.BackgroundColor = System.Drawing.Color.DarkGray
        Me.DataGridLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridLog.CaptionBackColor = System.Drawing.Color.Orange
        Me.DataGridLog.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridLog.CaptionVisible = False
        Me.DataGridLog.DataMember = ""
        Me.DataGridLog.FlatMode = True
        Me.DataGridLog.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.DataGridLog.ForeColor = System.Drawing.Color.Black
        Me.DataGridLog.GridLineColor = System.Drawing.Color.Silver
        Me.DataGridLog.HeaderBackColor = System.Drawing.Color.Black
        Me.DataGridLog.HeaderFont = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridLog.HeaderForeColor = System.Drawing.Color.White
        Me.DataGridLog.LinkColor = System.Drawing.Color.DarkSlateBlue
        Me.DataGridLog.Location = New System.Drawing.Point(8, 8)
        Me.DataGridLog.Name = "DataGridLog"
        Me.DataGridLog.ParentRowsBackColor = System.Drawing.Color.LightGray
        Me.DataGridLog.ParentRowsForeColor = System.Drawing.Color.Black
        Me.DataGridLog.ReadOnly = True
        Me.DataGridLog.SelectionBackColor = System.Drawing.Color.Firebrick
        Me.DataGridLog.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridLog.Size = New System.Drawing.Size(520, 192)
        Me.DataGridLog.TabIndex = 0
        '
        'ButtonTutup
        '
        Me.ButtonTutup.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.ButtonTutup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTutup.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTutup.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.ButtonTutup.Location = New System.Drawing.Point(336, 208)
        Me.ButtonTutup.Name = "ButtonTutup"
        Me.ButtonTutup.Size = New System.Drawing.Size(192, 32)
        Me.ButtonTutup.TabIndex = 1
        Me.ButtonTutup.Text = "Close"
        Me.ButtonTutup.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonTutup.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(88, 216)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(136, 24)
        Me.Label39.TabIndex = 1046
        Me.Label39.Text = "LOG"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(8, 208)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(224, 40)
        Me.Label47.TabIndex = 1045
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FormLog
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(537, 256)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.ButtonTutup)
        Me.Controls.Add(Me.DataGridLog)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormLog"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Log"
        CType(Me.DataGridLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ButtonTutup As System.Windows.Forms.Button
    Friend WithEvents DataGridLog As MyDataGrid
End Class
