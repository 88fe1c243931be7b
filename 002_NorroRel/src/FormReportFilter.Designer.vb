Partial Public Class FormReportFilter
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
    Friend WithEvents LabelDari As System.Windows.Forms.Label
    Friend WithEvents DateDari As System.Windows.Forms.DateTimePicker
    Friend WithEvents LabelSampai As System.Windows.Forms.Label
    Friend WithEvents DateSampai As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Combo1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Combo2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Combo3 As System.Windows.Forms.ComboBox
    Friend WithEvents CheckPilihan As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonBatal As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.LabelDari = New System.Windows.Forms.Label
        Me.DateDari = New System.Windows.Forms.DateTimePicker
        Me.LabelSampai = New System.Windows.Forms.Label
        Me.DateSampai = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Combo1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Combo2 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Combo3 = New System.Windows.Forms.ComboBox
        Me.CheckPilihan = New System.Windows.Forms.CheckBox
        Me.ButtonOK = New System.Windows.Forms.Button
        Me.ButtonBatal = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'LabelDari
        '
        Me.LabelDari.Location = New System.Drawing.Point(12, 15)
        Me.LabelDari.Name = "LabelDari"
        Me.LabelDari.Size = New System.Drawing.Size(90, 20)
        Me.LabelDari.Text = "From"
        '
        'DateDari
        '
        Me.DateDari.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateDari.Location = New System.Drawing.Point(108, 12)
        Me.DateDari.Name = "DateDari"
        Me.DateDari.Size = New System.Drawing.Size(200, 22)
        Me.DateDari.TabIndex = 0
        '
        'LabelSampai
        '
        Me.LabelSampai.Location = New System.Drawing.Point(12, 43)
        Me.LabelSampai.Name = "LabelSampai"
        Me.LabelSampai.Size = New System.Drawing.Size(90, 20)
        Me.LabelSampai.Text = "To"
        '
        'DateSampai
        '
        Me.DateSampai.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.DateSampai.Location = New System.Drawing.Point(108, 40)
        Me.DateSampai.Name = "DateSampai"
        Me.DateSampai.Size = New System.Drawing.Size(200, 22)
        Me.DateSampai.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.Visible = False
        '
        'Combo1
        '
        Me.Combo1.Location = New System.Drawing.Point(108, 68)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(200, 22)
        Me.Combo1.TabIndex = 2
        Me.Combo1.Visible = False
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 20)
        Me.Label2.Visible = False
        '
        'Combo2
        '
        Me.Combo2.Location = New System.Drawing.Point(108, 96)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(200, 22)
        Me.Combo2.TabIndex = 3
        Me.Combo2.Visible = False
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 127)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 20)
        Me.Label3.Visible = False
        '
        'Combo3
        '
        Me.Combo3.Location = New System.Drawing.Point(108, 124)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(200, 22)
        Me.Combo3.TabIndex = 4
        Me.Combo3.Visible = False
        '
        'CheckPilihan
        '
        Me.CheckPilihan.Location = New System.Drawing.Point(108, 152)
        Me.CheckPilihan.Name = "CheckPilihan"
        Me.CheckPilihan.Size = New System.Drawing.Size(200, 22)
        Me.CheckPilihan.TabIndex = 5
        Me.CheckPilihan.Visible = False
        '
        'ButtonOK
        '
        Me.ButtonOK.BackColor = System.Drawing.Color.Black
        Me.ButtonOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonOK.ForeColor = System.Drawing.Color.White
        Me.ButtonOK.Location = New System.Drawing.Point(108, 184)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(96, 28)
        Me.ButtonOK.TabIndex = 6
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = False
        '
        'ButtonBatal
        '
        Me.ButtonBatal.BackColor = System.Drawing.Color.Black
        Me.ButtonBatal.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonBatal.Location = New System.Drawing.Point(212, 184)
        Me.ButtonBatal.Name = "ButtonBatal"
        Me.ButtonBatal.Size = New System.Drawing.Size(96, 28)
        Me.ButtonBatal.TabIndex = 7
        Me.ButtonBatal.Text = "Cancel"
        Me.ButtonBatal.UseVisualStyleBackColor = False
        '
        'FormReportFilter
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonBatal
        Me.ClientSize = New System.Drawing.Size(322, 224)
        Me.Controls.Add(Me.LabelDari)
        Me.Controls.Add(Me.DateDari)
        Me.Controls.Add(Me.LabelSampai)
        Me.Controls.Add(Me.DateSampai)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Combo1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Combo2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Combo3)
        Me.Controls.Add(Me.CheckPilihan)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.ButtonBatal)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormReportFilter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Report"
        Me.ResumeLayout(False)

    End Sub

End Class
