<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTipePembayaran
    Inherits System.Windows.Forms.Form

    Friend WithEvents CBAuto As System.Windows.Forms.CheckBox
    Friend WithEvents CBFOC As System.Windows.Forms.CheckBox
    Friend WithEvents PanelFOC As System.Windows.Forms.Panel
    Friend WithEvents TextFOC As System.Windows.Forms.TextBox
    Friend WithEvents TextDepan As System.Windows.Forms.TextBox
    Friend WithEvents PanelValue As System.Windows.Forms.Panel
    Friend WithEvents CBAuth As System.Windows.Forms.CheckBox
    Private components As System.ComponentModel.IContainer
    Friend WithEvents TextTipeLihat As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ButtonActive As System.Windows.Forms.Button
    Friend WithEvents TextTipe As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextNote As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextCharge As System.Windows.Forms.TextBox
    Friend WithEvents ButtonNonActive As System.Windows.Forms.Button
    Friend WithEvents PanelStatus As System.Windows.Forms.Panel
    Friend WithEvents RadioKeluar As System.Windows.Forms.RadioButton
    Friend WithEvents RadioAktif As System.Windows.Forms.RadioButton
    Friend WithEvents RadioSemua As System.Windows.Forms.RadioButton
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents ButtonRepeat As System.Windows.Forms.Button
    Friend WithEvents ButtonLihat As System.Windows.Forms.Button
    Friend WithEvents ButtonBuat As System.Windows.Forms.Button
    Friend WithEvents PanelBuat As System.Windows.Forms.Panel
    Friend WithEvents LabelEditProgram As System.Windows.Forms.Label
    Friend WithEvents TextNomorTipe As System.Windows.Forms.TextBox
    Friend WithEvents DataGridTipePembayaran As MyDataGrid
    Friend WithEvents ButtonHapus As System.Windows.Forms.Button
    Friend WithEvents ButtonMasuk As System.Windows.Forms.Button
    Friend WithEvents ButtonBatal As System.Windows.Forms.Button
    Friend WithEvents ButtonUbahProgram As System.Windows.Forms.Button
    Friend WithEvents PanelLihat As System.Windows.Forms.Panel
    Friend WithEvents TextPOID As System.Windows.Forms.TextBox
    Friend WithEvents DataGridTipePembayaranLihat As MyDataGrid
    Friend WithEvents ButtonEdit As System.Windows.Forms.Button
    Friend WithEvents ButtonDeleteEstimasi As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (Not (components) Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Required method for Designer support - do not modify
    ''' the contents of this method with the code editor.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormTipePembayaran))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ButtonLihat = New System.Windows.Forms.Button()
        Me.ButtonBuat = New System.Windows.Forms.Button()
        Me.PanelBuat = New System.Windows.Forms.Panel()
        Me.CBAuth = New System.Windows.Forms.CheckBox()
        Me.PanelFOC = New System.Windows.Forms.Panel()
        Me.TextFOC = New System.Windows.Forms.TextBox()
        Me.TextDepan = New System.Windows.Forms.TextBox()
        Me.PanelValue = New System.Windows.Forms.Panel()
        Me.TextCharge = New System.Windows.Forms.TextBox()
        Me.CBAuto = New System.Windows.Forms.CheckBox()
        Me.CBFOC = New System.Windows.Forms.CheckBox()
        Me.TextNote = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextCompany = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextTipe = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TextNomorTipe = New System.Windows.Forms.TextBox()
        Me.LabelEditProgram = New System.Windows.Forms.Label()
        Me.DataGridTipePembayaran = New NorroRel.MyDataGrid()
        Me.ButtonMasuk = New System.Windows.Forms.Button()
        Me.ButtonBatal = New System.Windows.Forms.Button()
        Me.ButtonHapus = New System.Windows.Forms.Button()
        Me.ButtonUbahProgram = New System.Windows.Forms.Button()
        Me.PanelLihat = New System.Windows.Forms.Panel()
        Me.TextTipeLihat = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ButtonActive = New System.Windows.Forms.Button()
        Me.PanelStatus = New System.Windows.Forms.Panel()
        Me.RadioKeluar = New System.Windows.Forms.RadioButton()
        Me.RadioAktif = New System.Windows.Forms.RadioButton()
        Me.RadioSemua = New System.Windows.Forms.RadioButton()
        Me.ButtonNonActive = New System.Windows.Forms.Button()
        Me.ButtonEdit = New System.Windows.Forms.Button()
        Me.TextPOID = New System.Windows.Forms.TextBox()
        Me.ButtonRepeat = New System.Windows.Forms.Button()
        Me.ButtonDeleteEstimasi = New System.Windows.Forms.Button()
        Me.DataGridTipePembayaranLihat = New MyDataGrid()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.PanelBuat.SuspendLayout()
        Me.PanelFOC.SuspendLayout()
        Me.PanelValue.SuspendLayout()
        CType(Me.DataGridTipePembayaran, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLihat.SuspendLayout()
        Me.PanelStatus.SuspendLayout()
        CType(Me.DataGridTipePembayaranLihat, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ButtonLihat
        '
        Me.ButtonLihat.BackColor = System.Drawing.Color.White
        Me.ButtonLihat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonLihat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonLihat.ForeColor = System.Drawing.Color.Silver
        Me.ButtonLihat.Location = New System.Drawing.Point(160, 24)
        Me.ButtonLihat.Name = "ButtonLihat"
        Me.ButtonLihat.Size = New System.Drawing.Size(152, 32)
        Me.ButtonLihat.TabIndex = 103
        Me.ButtonLihat.Text = "Data (F2)"
        Me.ButtonLihat.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonLihat.UseVisualStyleBackColor = False
        '
        'ButtonBuat
        '
        Me.ButtonBuat.BackColor = System.Drawing.Color.Black
        Me.ButtonBuat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBuat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonBuat.ForeColor = System.Drawing.Color.White
        Me.ButtonBuat.Location = New System.Drawing.Point(8, 24)
        Me.ButtonBuat.Name = "ButtonBuat"
        Me.ButtonBuat.Size = New System.Drawing.Size(152, 32)
        Me.ButtonBuat.TabIndex = 102
        Me.ButtonBuat.Text = "Input (F1)"
        Me.ButtonBuat.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBuat.UseVisualStyleBackColor = False
        '
        'PanelBuat
        '
        Me.PanelBuat.BackColor = System.Drawing.Color.White
        Me.PanelBuat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelBuat.Controls.Add(Me.CBAuth)
        Me.PanelBuat.Controls.Add(Me.PanelFOC)
        Me.PanelBuat.Controls.Add(Me.PanelValue)
        Me.PanelBuat.Controls.Add(Me.CBFOC)
        Me.PanelBuat.Controls.Add(Me.TextNote)
        Me.PanelBuat.Controls.Add(Me.Label3)
        Me.PanelBuat.Controls.Add(Me.TextCompany)
        Me.PanelBuat.Controls.Add(Me.Label2)
        Me.PanelBuat.Controls.Add(Me.TextTipe)
        Me.PanelBuat.Controls.Add(Me.Label12)
        Me.PanelBuat.Controls.Add(Me.TextNomorTipe)
        Me.PanelBuat.Controls.Add(Me.LabelEditProgram)
        Me.PanelBuat.Controls.Add(Me.DataGridTipePembayaran)
        Me.PanelBuat.Controls.Add(Me.ButtonMasuk)
        Me.PanelBuat.Controls.Add(Me.ButtonBatal)
        Me.PanelBuat.Controls.Add(Me.ButtonHapus)
        Me.PanelBuat.Controls.Add(Me.ButtonUbahProgram)
        Me.PanelBuat.Location = New System.Drawing.Point(8, 56)
        Me.PanelBuat.Name = "PanelBuat"
        Me.PanelBuat.Size = New System.Drawing.Size(672, 256)
        Me.PanelBuat.TabIndex = 0
        '
        'CBAuth
        '
        Me.CBAuth.AutoSize = True
        Me.CBAuth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBAuth.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBAuth.Location = New System.Drawing.Point(248, 8)
        Me.CBAuth.Name = "CBAuth"
        Me.CBAuth.Size = New System.Drawing.Size(147, 18)
        Me.CBAuth.TabIndex = 186
        Me.CBAuth.Text = "With authentication"
        Me.CBAuth.UseVisualStyleBackColor = True
        Me.CBAuth.Visible = False
        '
        'PanelFOC
        '
        Me.PanelFOC.Controls.Add(Me.TextFOC)
        Me.PanelFOC.Controls.Add(Me.TextDepan)
        Me.PanelFOC.Location = New System.Drawing.Point(112, 32)
        Me.PanelFOC.Name = "PanelFOC"
        Me.PanelFOC.Size = New System.Drawing.Size(272, 24)
        Me.PanelFOC.TabIndex = 3
        Me.PanelFOC.Visible = False
        '
        'TextFOC
        '
        Me.TextFOC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextFOC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextFOC.Location = New System.Drawing.Point(56, 0)
        Me.TextFOC.Name = "TextFOC"
        Me.TextFOC.Size = New System.Drawing.Size(208, 22)
        Me.TextFOC.TabIndex = 5
        '
        'TextDepan
        '
        Me.TextDepan.BackColor = System.Drawing.Color.Silver
        Me.TextDepan.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextDepan.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextDepan.Location = New System.Drawing.Point(0, 0)
        Me.TextDepan.Name = "TextDepan"
        Me.TextDepan.ReadOnly = True
        Me.TextDepan.Size = New System.Drawing.Size(56, 22)
        Me.TextDepan.TabIndex = 4
        Me.TextDepan.TabStop = False
        Me.TextDepan.Text = "FOC"
        Me.TextDepan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PanelValue
        '
        Me.PanelValue.Controls.Add(Me.TextCharge)
        Me.PanelValue.Controls.Add(Me.CBAuto)
        Me.PanelValue.Location = New System.Drawing.Point(112, 56)
        Me.PanelValue.Name = "PanelValue"
        Me.PanelValue.Size = New System.Drawing.Size(272, 24)
        Me.PanelValue.TabIndex = 6
        '
        'TextCharge
        '
        Me.TextCharge.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextCharge.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCharge.Location = New System.Drawing.Point(88, 0)
        Me.TextCharge.Name = "TextCharge"
        Me.TextCharge.Size = New System.Drawing.Size(176, 22)
        Me.TextCharge.TabIndex = 8
        Me.TextCharge.Visible = False
        '
        'CBAuto
        '
        Me.CBAuto.AutoSize = True
        Me.CBAuto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBAuto.Location = New System.Drawing.Point(0, 0)
        Me.CBAuto.Name = "CBAuto"
        Me.CBAuto.Size = New System.Drawing.Size(84, 18)
        Me.CBAuto.TabIndex = 7
        Me.CBAuto.Text = "Auto Value"
        Me.CBAuto.UseVisualStyleBackColor = True
        '
        'CBFOC
        '
        Me.CBFOC.AutoSize = True
        Me.CBFOC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBFOC.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBFOC.Location = New System.Drawing.Point(112, 8)
        Me.CBFOC.Name = "CBFOC"
        Me.CBFOC.Size = New System.Drawing.Size(54, 18)
        Me.CBFOC.TabIndex = 1
        Me.CBFOC.Text = "F O C"
        Me.CBFOC.UseVisualStyleBackColor = True
        '
        'TextNote
        '
        Me.TextNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNote.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNote.Location = New System.Drawing.Point(112, 80)
        Me.TextNote.Multiline = True
        Me.TextNote.Name = "TextNote"
        Me.TextNote.Size = New System.Drawing.Size(264, 72)
        Me.TextNote.TabIndex = 9
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 185
        Me.Label3.Text = "Note"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextCompany
        '
        Me.TextCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextCompany.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextCompany.Location = New System.Drawing.Point(40, 168)
        Me.TextCompany.Name = "TextCompany"
        Me.TextCompany.Size = New System.Drawing.Size(24, 22)
        Me.TextCompany.TabIndex = 5
        Me.TextCompany.Visible = False
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 16)
        Me.Label2.TabIndex = 183
        Me.Label2.Text = "Company"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label2.Visible = False
        '
        'TextTipe
        '
        Me.TextTipe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTipe.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextTipe.Location = New System.Drawing.Point(112, 32)
        Me.TextTipe.Name = "TextTipe"
        Me.TextTipe.Size = New System.Drawing.Size(264, 22)
        Me.TextTipe.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(8, 32)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 16)
        Me.Label12.TabIndex = 179
        Me.Label12.Text = "Payment Type"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextNomorTipe
        '
        Me.TextNomorTipe.BackColor = System.Drawing.Color.Silver
        Me.TextNomorTipe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextNomorTipe.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextNomorTipe.Location = New System.Drawing.Point(400, 40)
        Me.TextNomorTipe.Name = "TextNomorTipe"
        Me.TextNomorTipe.ReadOnly = True
        Me.TextNomorTipe.Size = New System.Drawing.Size(88, 27)
        Me.TextNomorTipe.TabIndex = 1
        Me.TextNomorTipe.TabStop = False
        Me.TextNomorTipe.Visible = False
        '
        'LabelEditProgram
        '
        Me.LabelEditProgram.BackColor = System.Drawing.Color.DimGray
        Me.LabelEditProgram.Font = New System.Drawing.Font("Tahoma", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEditProgram.ForeColor = System.Drawing.Color.White
        Me.LabelEditProgram.Location = New System.Drawing.Point(112, 192)
        Me.LabelEditProgram.Name = "LabelEditProgram"
        Me.LabelEditProgram.Size = New System.Drawing.Size(376, 40)
        Me.LabelEditProgram.TabIndex = 177
        Me.LabelEditProgram.Text = "Edit Mode"
        Me.LabelEditProgram.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelEditProgram.Visible = False
        '
        'DataGridTipePembayaran
        '
        Me.DataGridTipePembayaran.AllowSorting = False
        Me.DataGridTipePembayaran.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTipePembayaran.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridTipePembayaran.CaptionVisible = False
        Me.DataGridTipePembayaran.DataMember = ""
        Me.DataGridTipePembayaran.FlatMode = True
        Me.DataGridTipePembayaran.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridTipePembayaran.HeaderFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridTipePembayaran.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTipePembayaran.Location = New System.Drawing.Point(616, 200)
        Me.DataGridTipePembayaran.Name = "DataGridTipePembayaran"
        Me.DataGridTipePembayaran.Size = New System.Drawing.Size(48, 8)
        Me.DataGridTipePembayaran.TabIndex = 2
        Me.DataGridTipePembayaran.Visible = False
        '
        'ButtonMasuk
        '
        Me.ButtonMasuk.BackColor = System.Drawing.Color.Black
        Me.ButtonMasuk.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMasuk.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonMasuk.ForeColor = System.Drawing.Color.White
        Me.ButtonMasuk.Location = New System.Drawing.Point(384, 72)
        Me.ButtonMasuk.Name = "ButtonMasuk"
        Me.ButtonMasuk.Size = New System.Drawing.Size(104, 48)
        Me.ButtonMasuk.TabIndex = 10
        Me.ButtonMasuk.Text = "Save"
        Me.ButtonMasuk.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonMasuk.UseVisualStyleBackColor = False
        '
        'ButtonBatal
        '
        Me.ButtonBatal.BackColor = System.Drawing.Color.Black
        Me.ButtonBatal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonBatal.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonBatal.ForeColor = System.Drawing.Color.White
        Me.ButtonBatal.Location = New System.Drawing.Point(384, 120)
        Me.ButtonBatal.Name = "ButtonBatal"
        Me.ButtonBatal.Size = New System.Drawing.Size(104, 32)
        Me.ButtonBatal.TabIndex = 11
        Me.ButtonBatal.Text = "Cancel"
        Me.ButtonBatal.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonBatal.UseVisualStyleBackColor = False
        '
        'ButtonHapus
        '
        Me.ButtonHapus.BackColor = System.Drawing.Color.Black
        Me.ButtonHapus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonHapus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonHapus.ForeColor = System.Drawing.Color.White
        Me.ButtonHapus.Location = New System.Drawing.Point(384, 120)
        Me.ButtonHapus.Name = "ButtonHapus"
        Me.ButtonHapus.Size = New System.Drawing.Size(104, 32)
        Me.ButtonHapus.TabIndex = 12
        Me.ButtonHapus.Text = "Reset"
        Me.ButtonHapus.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonHapus.UseVisualStyleBackColor = False
        '
        'ButtonUbahProgram
        '
        Me.ButtonUbahProgram.BackColor = System.Drawing.Color.Black
        Me.ButtonUbahProgram.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonUbahProgram.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonUbahProgram.ForeColor = System.Drawing.Color.White
        Me.ButtonUbahProgram.Location = New System.Drawing.Point(384, 72)
        Me.ButtonUbahProgram.Name = "ButtonUbahProgram"
        Me.ButtonUbahProgram.Size = New System.Drawing.Size(104, 48)
        Me.ButtonUbahProgram.TabIndex = 11
        Me.ButtonUbahProgram.Text = "Update"
        Me.ButtonUbahProgram.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonUbahProgram.UseVisualStyleBackColor = False
        '
        'PanelLihat
        '
        Me.PanelLihat.BackColor = System.Drawing.Color.White
        Me.PanelLihat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelLihat.Controls.Add(Me.TextTipeLihat)
        Me.PanelLihat.Controls.Add(Me.Label4)
        Me.PanelLihat.Controls.Add(Me.ButtonActive)
        Me.PanelLihat.Controls.Add(Me.PanelStatus)
        Me.PanelLihat.Controls.Add(Me.ButtonNonActive)
        Me.PanelLihat.Controls.Add(Me.ButtonEdit)
        Me.PanelLihat.Controls.Add(Me.TextPOID)
        Me.PanelLihat.Controls.Add(Me.ButtonRepeat)
        Me.PanelLihat.Controls.Add(Me.ButtonDeleteEstimasi)
        Me.PanelLihat.Controls.Add(Me.DataGridTipePembayaranLihat)
        Me.PanelLihat.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.PanelLihat.Location = New System.Drawing.Point(8, 56)
        Me.PanelLihat.Name = "PanelLihat"
        Me.PanelLihat.Size = New System.Drawing.Size(672, 336)
        Me.PanelLihat.TabIndex = 105
        Me.PanelLihat.Visible = False
        '
        'TextTipeLihat
        '
        Me.TextTipeLihat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextTipeLihat.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TextTipeLihat.Location = New System.Drawing.Point(104, 8)
        Me.TextTipeLihat.Name = "TextTipeLihat"
        Me.TextTipeLihat.Size = New System.Drawing.Size(200, 22)
        Me.TextTipeLihat.TabIndex = 204
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.TabIndex = 205
        Me.Label4.Text = "Search Type"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonActive
        '
        Me.ButtonActive.BackColor = System.Drawing.Color.Black
        Me.ButtonActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonActive.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonActive.ForeColor = System.Drawing.Color.White
        Me.ButtonActive.Location = New System.Drawing.Point(576, 56)
        Me.ButtonActive.Name = "ButtonActive"
        Me.ButtonActive.Size = New System.Drawing.Size(88, 32)
        Me.ButtonActive.TabIndex = 203
        Me.ButtonActive.Text = "Active"
        Me.ButtonActive.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonActive.UseVisualStyleBackColor = False
        '
        'PanelStatus
        '
        Me.PanelStatus.Controls.Add(Me.RadioKeluar)
        Me.PanelStatus.Controls.Add(Me.RadioAktif)
        Me.PanelStatus.Controls.Add(Me.RadioSemua)
        Me.PanelStatus.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PanelStatus.Location = New System.Drawing.Point(104, 32)
        Me.PanelStatus.Name = "PanelStatus"
        Me.PanelStatus.Size = New System.Drawing.Size(240, 24)
        Me.PanelStatus.TabIndex = 202
        '
        'RadioKeluar
        '
        Me.RadioKeluar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioKeluar.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioKeluar.Location = New System.Drawing.Point(72, 0)
        Me.RadioKeluar.Name = "RadioKeluar"
        Me.RadioKeluar.Size = New System.Drawing.Size(88, 24)
        Me.RadioKeluar.TabIndex = 204
        Me.RadioKeluar.Text = "Not Active"
        '
        'RadioAktif
        '
        Me.RadioAktif.Checked = True
        Me.RadioAktif.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioAktif.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioAktif.Location = New System.Drawing.Point(0, 0)
        Me.RadioAktif.Name = "RadioAktif"
        Me.RadioAktif.Size = New System.Drawing.Size(80, 24)
        Me.RadioAktif.TabIndex = 109
        Me.RadioAktif.TabStop = True
        Me.RadioAktif.Text = "Active"
        '
        'RadioSemua
        '
        Me.RadioSemua.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioSemua.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioSemua.Location = New System.Drawing.Point(168, 0)
        Me.RadioSemua.Name = "RadioSemua"
        Me.RadioSemua.Size = New System.Drawing.Size(56, 24)
        Me.RadioSemua.TabIndex = 108
        Me.RadioSemua.Text = "All"
        '
        'ButtonNonActive
        '
        Me.ButtonNonActive.BackColor = System.Drawing.Color.Black
        Me.ButtonNonActive.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNonActive.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonNonActive.ForeColor = System.Drawing.Color.White
        Me.ButtonNonActive.Location = New System.Drawing.Point(576, 96)
        Me.ButtonNonActive.Name = "ButtonNonActive"
        Me.ButtonNonActive.Size = New System.Drawing.Size(88, 32)
        Me.ButtonNonActive.TabIndex = 44
        Me.ButtonNonActive.Text = "Non Active"
        Me.ButtonNonActive.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonNonActive.UseVisualStyleBackColor = False
        '
        'ButtonEdit
        '
        Me.ButtonEdit.BackColor = System.Drawing.Color.Black
        Me.ButtonEdit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonEdit.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonEdit.ForeColor = System.Drawing.Color.White
        Me.ButtonEdit.Location = New System.Drawing.Point(576, 136)
        Me.ButtonEdit.Name = "ButtonEdit"
        Me.ButtonEdit.Size = New System.Drawing.Size(88, 32)
        Me.ButtonEdit.TabIndex = 6
        Me.ButtonEdit.Text = "Edit"
        Me.ButtonEdit.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonEdit.UseVisualStyleBackColor = False
        '
        'TextPOID
        '
        Me.TextPOID.BackColor = System.Drawing.Color.Gainsboro
        Me.TextPOID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextPOID.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextPOID.Location = New System.Drawing.Point(576, 224)
        Me.TextPOID.Name = "TextPOID"
        Me.TextPOID.ReadOnly = True
        Me.TextPOID.Size = New System.Drawing.Size(88, 26)
        Me.TextPOID.TabIndex = 43
        Me.TextPOID.Visible = False
        '
        'ButtonRepeat
        '
        Me.ButtonRepeat.BackColor = System.Drawing.Color.Black
        Me.ButtonRepeat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRepeat.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonRepeat.ForeColor = System.Drawing.Color.White
        Me.ButtonRepeat.Location = New System.Drawing.Point(576, 176)
        Me.ButtonRepeat.Name = "ButtonRepeat"
        Me.ButtonRepeat.Size = New System.Drawing.Size(88, 32)
        Me.ButtonRepeat.TabIndex = 7
        Me.ButtonRepeat.Text = "Repeat"
        Me.ButtonRepeat.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.ButtonRepeat.UseVisualStyleBackColor = False
        Me.ButtonRepeat.Visible = False
        '
        'ButtonDeleteEstimasi
        '
        Me.ButtonDeleteEstimasi.BackColor = System.Drawing.Color.Brown
        Me.ButtonDeleteEstimasi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDeleteEstimasi.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDeleteEstimasi.ForeColor = System.Drawing.Color.White
        Me.ButtonDeleteEstimasi.Location = New System.Drawing.Point(544, 56)
        Me.ButtonDeleteEstimasi.Name = "ButtonDeleteEstimasi"
        Me.ButtonDeleteEstimasi.Size = New System.Drawing.Size(24, 24)
        Me.ButtonDeleteEstimasi.TabIndex = 8
        Me.ButtonDeleteEstimasi.Text = "X"
        Me.ButtonDeleteEstimasi.UseVisualStyleBackColor = False
        Me.ButtonDeleteEstimasi.Visible = False
        '
        'DataGridTipePembayaranLihat
        '
        Me.DataGridTipePembayaranLihat.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DataGridTipePembayaranLihat.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DataGridTipePembayaranLihat.CaptionBackColor = System.Drawing.Color.Gainsboro
        Me.DataGridTipePembayaranLihat.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridTipePembayaranLihat.CaptionForeColor = System.Drawing.Color.Black
        Me.DataGridTipePembayaranLihat.CaptionText = "PO"
        Me.DataGridTipePembayaranLihat.CaptionVisible = False
        Me.DataGridTipePembayaranLihat.DataMember = ""
        Me.DataGridTipePembayaranLihat.FlatMode = True
        Me.DataGridTipePembayaranLihat.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridTipePembayaranLihat.HeaderFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.DataGridTipePembayaranLihat.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.DataGridTipePembayaranLihat.Location = New System.Drawing.Point(8, 56)
        Me.DataGridTipePembayaranLihat.Name = "DataGridTipePembayaranLihat"
        Me.DataGridTipePembayaranLihat.ReadOnly = True
        Me.DataGridTipePembayaranLihat.Size = New System.Drawing.Size(560, 272)
        Me.DataGridTipePembayaranLihat.TabIndex = 5
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.White
        Me.Label39.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(488, 16)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(185, 24)
        Me.Label39.TabIndex = 1048
        Me.Label39.Text = "Payment Type"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(149, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(63, Byte), Integer))
        Me.Label47.Font = New System.Drawing.Font("Arial Narrow", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.White
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Label47.Location = New System.Drawing.Point(384, 8)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(297, 40)
        Me.Label47.TabIndex = 1047
        Me.Label47.Text = "settle UP"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'FormTipePembayaran
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(691, 400)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.ButtonLihat)
        Me.Controls.Add(Me.ButtonBuat)
        Me.Controls.Add(Me.PanelBuat)
        Me.Controls.Add(Me.PanelLihat)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "FormTipePembayaran"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Payment Type"
        Me.PanelBuat.ResumeLayout(False)
        Me.PanelBuat.PerformLayout()
        Me.PanelFOC.ResumeLayout(False)
        Me.PanelFOC.PerformLayout()
        Me.PanelValue.ResumeLayout(False)
        Me.PanelValue.PerformLayout()
        CType(Me.DataGridTipePembayaran, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLihat.ResumeLayout(False)
        Me.PanelLihat.PerformLayout()
        Me.PanelStatus.ResumeLayout(False)
        CType(Me.DataGridTipePembayaranLihat, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
