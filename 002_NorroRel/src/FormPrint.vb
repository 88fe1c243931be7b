' Displays Crystal Reports for stock-opname and damaged-stock documents in one maximized viewer
' window. The caller builds the form with its FormMain, whose ADODB connections it reuses, then
' calls one Print_ method to load a report into the viewer. Two of those methods first query a
' stock record by id into the shared recordset rs and copy its date, location and notes into
' report parameters. The others fill report parameters or text objects straight from their
' arguments. Each Print_ method shows a wait cursor while it works and restores the default cursor
' at the end.
Imports ADODB
Imports CrystalDecisions.Windows.Forms
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FormPrint
    Inherits System.Windows.Forms.Form

    Public FormMain As FormMain
    ''' <summary>
    ''' The constructor replaces conn and conn_temp with FormMain's connections, so queries here run
    ''' on the same connection objects as FormMain.
    ''' </summary>
    Public conn As New ADODB.Connection
    Public conn_temp As New ADODB.Connection
    Dim query As String
    ''' <summary>
    ''' Shared result set: Print_StokOpname and Print_StokRusak both load their query into it, so
    ''' each call overwrites what the previous one read.
    ''' </summary>
    Dim rs As New Recordset
    Dim rs1 As New Recordset
    Dim rs2 As New Recordset
    Dim rs3 As New Recordset
    Dim rs4 As New Recordset

    ''' <summary>
    ''' fMain must not be Nothing, because its connections are read before the designer controls are
    ''' built.
    ''' </summary>
    Public Sub New(ByVal fMain As FormMain)
        Me.FormMain = fMain
        Me.conn = Me.FormMain.conn
        Me.conn_temp = Me.FormMain.conn_temp
        InitializeComponent()
    End Sub

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CrystalReportViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormPrint))
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CrystalReportViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Splitter1
        '
        Me.Splitter1.BackColor = System.Drawing.Color.White
        Me.Splitter1.Cursor = System.Windows.Forms.Cursors.VSplit
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(897, 8)
        Me.Splitter1.TabIndex = 0
        Me.Splitter1.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.CrystalReportViewer)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(897, 623)
        Me.Panel1.TabIndex = 1
        '
        'CrystalReportViewer
        '
        Me.CrystalReportViewer.ActiveViewIndex = -1
        Me.CrystalReportViewer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CrystalReportViewer.DisplayBackgroundEdge = False
        Me.CrystalReportViewer.DisplayGroupTree = False
        Me.CrystalReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CrystalReportViewer.Location = New System.Drawing.Point(0, 0)
        Me.CrystalReportViewer.Name = "CrystalReportViewer"
        Me.CrystalReportViewer.SelectionFormula = ""
        Me.CrystalReportViewer.ShowCloseButton = False
        Me.CrystalReportViewer.ShowGroupTreeButton = False
        Me.CrystalReportViewer.ShowRefreshButton = False
        Me.CrystalReportViewer.Size = New System.Drawing.Size(897, 623)
        Me.CrystalReportViewer.TabIndex = 0
        Me.CrystalReportViewer.ViewTimeSelectionFormula = ""
        '
        'FormPrint
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(897, 631)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Splitter1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormPrint"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region

    ''' <summary>
    ''' Loads ReportStokOpname for one stock-opname record. The ID parameter comes from the
    ''' argument, while tanggal and Lokasi come from the joined stokopname and gudang row. When no
    ''' row matches, both are set to empty text, so the report still gets a value for every
    ''' parameter.
    ''' </summary>
    Public Sub Print_StokOpname(ByVal id As String, ByVal JadwalID As String)
        Me.Cursor = Cursors.WaitCursor

        Dim Report As New ReportStokOpname
        ' An empty JadwalID leaves the TextID object with the text from the report design.
        If Not JadwalID = "" Then
            With CType(Report.ReportDefinition.ReportObjects.Item("TextID"), TextObject)
                .Text = JadwalID
            End With
        End If
        ' Single quotes in id are doubled so the value stays inside the SQL string literal; for
        ' example, an id of A'1 is sent as 'A''1'.
        query = "select stokopname.*, nama from stokopname " _
                & "left join gudang on stokopname.gudang_id = gudang.gudang_id " _
                & "where stokopname_id = '" & Replace(id, "'", "''") & "' "
        SQLCommand(conn, rs, query)

        Dim dvStored As New ParameterDiscreteValue
        Dim vsParameter As New ParameterValues
        With dvStored
            .Value = id
            vsParameter.Add(dvStored)
        End With
        Report.DataDefinition.ParameterFields("ID").ApplyCurrentValues(vsParameter)
        If Not rs.EOF Then
            With dvStored
                ' The "d" format turns the date into short-date text in the current culture's
                ' pattern.
                .Value = Format(rs("tanggal").Value, "d")
                vsParameter.Add(dvStored)
            End With
            Report.DataDefinition.ParameterFields("tanggal").ApplyCurrentValues(vsParameter)

            With dvStored
                .Value = IP(rs("nama").Value)
                vsParameter.Add(dvStored)
            End With
            Report.DataDefinition.ParameterFields("Lokasi").ApplyCurrentValues(vsParameter)
        Else
            With dvStored
                .Value = ""
                vsParameter.Add(dvStored)
            End With
            Report.DataDefinition.ParameterFields("tanggal").ApplyCurrentValues(vsParameter)
            With dvStored
                .Value = ""
                vsParameter.Add(dvStored)
            End With
            Report.DataDefinition.ParameterFields("Lokasi").ApplyCurrentValues(vsParameter)
        End If

        ' The viewer shows whichever report was assigned last, so each Print_ call replaces the
        ' one shown before.
        Me.CrystalReportViewer.ReportSource = Report
        Me.CrystalReportViewer.Zoom(1)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Only puts the caller's text in the TextParam object of ReportHasilStokOpname; no query runs
    ''' and no parameter is set.
    ''' </summary>
    Public Sub Print_HasilStokOpname(ByVal param As String)
        Me.Cursor = Cursors.WaitCursor

        Dim Report As New ReportHasilStokOpname
        Dim txtParam As TextObject = Report.ReportDefinition.ReportObjects.Item("TextParam")
        txtParam.Text = param

        Me.CrystalReportViewer.ReportSource = Report

        Me.CrystalReportViewer.Zoom(1)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Fills ReportJadwalStokOpname from the arguments alone, passing Lokasi as given and Tgl as
    ''' short-date text.
    ''' </summary>
    Public Sub Print_JadwalStokOpname(ByVal Lokasi As String, ByVal Tgl As Date)
        Me.Cursor = Cursors.WaitCursor

        Dim Report As New ReportJadwalStokOpname

        Dim dvStored As New ParameterDiscreteValue
        Dim vsParameter As New ParameterValues
        With dvStored
            .Value = Lokasi
            vsParameter.Add(dvStored)
        End With
        Report.DataDefinition.ParameterFields("Lokasi").ApplyCurrentValues(vsParameter)

        With dvStored
            .Value = Format(Tgl, "d")
            vsParameter.Add(dvStored)
        End With
        Report.DataDefinition.ParameterFields("tanggal").ApplyCurrentValues(vsParameter)

        Me.CrystalReportViewer.ReportSource = Report
        Me.CrystalReportViewer.Zoom(1)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Works like Print_StokOpname but for a stokrusak record, and also passes the keterangan
    ''' column as the Keterangan parameter. The location comes from the gudang column of the gudang
    ''' table, aliased as nama so it is read the same way.
    ''' </summary>
    Public Sub Print_StokRusak(ByVal id As String)
        Me.Cursor = Cursors.WaitCursor
        Dim Report As New ReportStokRusak

        query = "select stokrusak.*, gudang.gudang nama from stokrusak " _
                & "left join gudang on stokrusak.gudang_id = gudang.gudang_id " _
                & "where stokRusak_id = '" & Replace(id, "'", "''") & "' "
        SQLCommand(conn, rs, query)

        Dim dvStored As New ParameterDiscreteValue
        Dim vsParameter As New ParameterValues
        With dvStored
            .Value = id
            vsParameter.Add(dvStored)
        End With
        Report.DataDefinition.ParameterFields("ID").ApplyCurrentValues(vsParameter)

        With dvStored
            .Value = Format(rs("tanggal").Value, "d")
            vsParameter.Add(dvStored)
        End With
        Report.DataDefinition.ParameterFields("tanggal").ApplyCurrentValues(vsParameter)

        With dvStored
            .Value = IP(rs("keterangan").Value)
            vsParameter.Add(dvStored)
        End With
        Report.DataDefinition.ParameterFields("Keterangan").ApplyCurrentValues(vsParameter)

        With dvStored
            .Value = IP(rs("nama").Value)
            vsParameter.Add(dvStored)
        End With
        Report.DataDefinition.ParameterFields("Lokasi").ApplyCurrentValues(vsParameter)

        Me.CrystalReportViewer.ReportSource = Report
        Me.CrystalReportViewer.Zoom(1)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sets TextParam from the argument and the user parameter to the nama of FormMain.userLevel,
    ''' so the printout carries the user held by the main form.
    ''' </summary>
    Public Sub Print_HasilStokRusak(ByVal param As String)
        Me.Cursor = Cursors.WaitCursor

        Dim Report As New ReportHasilStokRusak
        Dim txtParam As TextObject = Report.ReportDefinition.ReportObjects.Item("TextParam")
        txtParam.Text = param

        Dim dvStored As ParameterDiscreteValue = New ParameterDiscreteValue()
        Dim vsParameter As ParameterValues = New ParameterValues()
        With dvStored
            .Value = Me.FormMain.userLevel.nama
            vsParameter.Add(dvStored)
        End With
        Report.DataDefinition.ParameterFields("user").ApplyCurrentValues(vsParameter)

        Me.CrystalReportViewer.ReportSource = Report
        Me.CrystalReportViewer.Zoom(1)
        Me.Cursor = Cursors.Default
    End Sub

End Class
