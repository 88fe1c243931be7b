' Builds a Windows Form whose data connections come from the FormMain instance passed to its
' constructor. The form keeps SqlClient data sets and adapters as fields, and its controls become
' usable only after InitializeComponent runs. The Dispose override releases the designer component
' container before handing off to the base form.
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices.Marshal
Imports Microsoft.Office.Interop
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared


Partial Public Class FormPembelian
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The main form that created this one; the constructor reads both ADODB connections from it,
    ''' so this form uses those same connection objects and does not open its own.
    ''' </summary>
    Public formMain As FormMain
    Public conn As ADODB.Connection
    Public conn_temp As ADODB.Connection
    Private query As String
    Private DataSet As New DataSet
    Private tCust As DataTable
    Private keychange As Boolean
    Private ds As New DataSet
    Private dsdetail As New DataSet
    Private dsImport As New DataSet
    Private dsImportDetail As New DataSet
    Private adap As New SqlDataAdapter
    Private adapDetail As New SqlDataAdapter
    Private cc As New Object
    ''' <summary>
    ''' Starts at 0 for each new instance of the form.
    ''' </summary>
    Private StatusLoad As Integer = 0
    Private ComboTextCol_Unit As DataGridComboBoxColumn

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events; each field stays Nothing
    ''' until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents TextNoSuratJalan As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents PanelTotal As System.Windows.Forms.Panel
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents ButtonBuat As System.Windows.Forms.Button
    Friend WithEvents ButtonLihat As System.Windows.Forms.Button
    Friend WithEvents ButtonLog As System.Windows.Forms.Button
    Friend WithEvents ButtonCariPO As System.Windows.Forms.Button
    Friend WithEvents DataGridPODetail As MyDataGrid
    Friend WithEvents DataGridPOLihat As MyDataGrid
    Friend WithEvents ComboTahun As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBulan As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ButtonEdit As System.Windows.Forms.Button
    Friend WithEvents PanelLihat As System.Windows.Forms.Panel
    Friend WithEvents TextNP As System.Windows.Forms.TextBox
    Friend WithEvents ComboDari As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents DataGridPO As NorroRel.MyDataGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelEdit As System.Windows.Forms.Label
    Friend WithEvents ButtonMasuk As System.Windows.Forms.Button
    Friend WithEvents ButtonHapus As System.Windows.Forms.Button
    Friend WithEvents ButtonUbah As System.Windows.Forms.Button
    Friend WithEvents ButtonBatal As System.Windows.Forms.Button
    Friend WithEvents PanelBuat As System.Windows.Forms.Panel
    Friend WithEvents ComboDariLihat As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DateTimeTanggal As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextTotal As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The connections are copied before InitializeComponent, so they are already set if any
    ''' handler fires while the controls are being built.
    ''' </summary>
    Sub New(ByVal frmMain As FormMain)
        formMain = frmMain
        conn = formMain.conn
        conn_temp = formMain.conn_temp
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Disposing is True only on an explicit Dispose call, not on finalization; managed
        ' components are released only in that case.
        If disposing Then
            ' Components stays Nothing when the designer registered nothing in it, so this check
            ' avoids a null call.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base dispose runs on both paths, whatever the value of disposing.
        MyBase.Dispose(disposing)
    End Sub
End Class
