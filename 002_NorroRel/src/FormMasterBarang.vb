' Declares the state behind a Windows form: two ADODB connections borrowed from the FormMain
' instance passed to the constructor, two ADODB recordsets, several SqlDataAdapter and DataSet
' objects, and the controls. The constructor needs a non-null FormMain, because it copies both
' connection references before the controls are built. All adapters, datasets and recordsets are
' created empty by field initializers. In Visual Basic these initializers run right after
' MyBase.New, so the objects exist before the constructor body assigns the connections. Controls
' are declared WithEvents so that Handles clauses can bind to their events.
Imports ADODB
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System
Imports Microsoft.Office.Interop.Excel
Partial Public Class FormMasterBarang
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the owning main form and is the source of both connection fields below.
    ''' </summary>
    Public formMain As FormMain
    ''' <summary>
    ''' Only the reference is copied, so the form shares the same ADODB.Connection COM object as
    ''' FormMain, and closing or reopening it here affects the main form too.
    ''' </summary>
    Public conn As ADODB.Connection
    Public conn_temp As ADODB.Connection
    ''' <summary>
    ''' New gives each form instance its own unopened Recordset, so two open forms never share
    ''' cursor state.
    ''' </summary>
    Private rs1 As New ADODB.Recordset
    Private rs2 As New ADODB.Recordset
    Private query As String
    Private ds As New System.Data.DataSet
    Private adap As New System.Data.SqlClient.SqlDataAdapter
    Private adapHarga As New System.Data.SqlClient.SqlDataAdapter
    Private adapGrup As New System.Data.SqlClient.SqlDataAdapter
    Private adapMaster As New System.Data.SqlClient.SqlDataAdapter
    Private adapConversiBarang As New System.Data.SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Starts at zero, while keyChange below starts False, the Boolean default.
    ''' </summary>
    Private statusLoad As Integer = 0
    Private keyChange As Boolean
    Public tCust As New System.Data.DataTable
    ''' <summary>
    ''' Because this public field is named DataSet, the bare word DataSet inside this class means
    ''' the field, so the type has to be written in full as System.Data.DataSet, as these
    ''' declarations do.
    ''' </summary>
    Public DataSet As New System.Data.DataSet
    Private dsHarga As New System.Data.DataSet
    Private dsGrup As New System.Data.DataSet
    Private dsConversiBarang As New System.Data.DataSet
    ''' <summary>
    ''' These three controls sit outside the designer region, but like the ones inside it they are
    ''' WithEvents, so Handles clauses can attach to them.
    ''' </summary>
    Friend WithEvents TextCapitalAwal As System.Windows.Forms.TextBox
    Friend WithEvents TextCapital As System.Windows.Forms.TextBox
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Private dsMaster As New System.Data.DataSet

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' frmMain must not be Nothing, or reading frmMain.conn throws NullReferenceException before
    ''' any control exists.
    ''' </summary>
    Public Sub New(ByVal frmMain As FormMain)
        MyBase.New()

        ' The connections are taken before InitializeComponent, so both are already set while the
        ' controls are being built.
        formMain = frmMain
        conn = formMain.conn
        conn_temp = formMain.conn_temp
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, when disposing is True, and
        ' are left alone during finalization.
        If disposing Then
            ' components can be Nothing, and calling Dispose on it then would throw, so it is
            ' checked first.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' This runs whether or not disposing is True, so the base Form always gets to release its
        ' own window handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextSetNamaLainAsal As System.Windows.Forms.TextBox
    Friend WithEvents TextSetNamaLain As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TextMaxStokAsal As System.Windows.Forms.TextBox
    Friend WithEvents TextMaxStok As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextMinStokAsal As System.Windows.Forms.TextBox
    Friend WithEvents TextMinStok As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TextBarCodeAsal As System.Windows.Forms.TextBox
    Friend WithEvents TextBarCode As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextTransaksiPoint As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextWarna As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ButtonWarna As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents CBRecipe As System.Windows.Forms.ComboBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents CBOp As System.Windows.Forms.ComboBox
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents CBInv As System.Windows.Forms.ComboBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents CBPacket As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents CBOut As System.Windows.Forms.ComboBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents CBSales As System.Windows.Forms.ComboBox
    Friend WithEvents PanelInventory As System.Windows.Forms.Panel
    Friend WithEvents CBCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextSubGrupAsal As System.Windows.Forms.TextBox
    Friend WithEvents ComboSetSubGrup As System.Windows.Forms.ComboBox
    Friend WithEvents CBInventory As System.Windows.Forms.CheckBox
    Friend WithEvents CBAktif As System.Windows.Forms.CheckBox
    Friend WithEvents CBPaket As System.Windows.Forms.CheckBox
    Friend WithEvents CBResep As System.Windows.Forms.CheckBox
    Friend WithEvents CBOpen As System.Windows.Forms.CheckBox
    Friend WithEvents TextPrice As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents TextGrupAsal As System.Windows.Forms.TextBox
    Friend WithEvents ButtonTambah As System.Windows.Forms.Button
    Friend WithEvents TextUnitAsal As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBarang As System.Windows.Forms.Button
    Friend WithEvents PanelStok As System.Windows.Forms.Panel
    Friend WithEvents DataGridStok As MyDataGrid
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboGrup As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextNama As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PanelItem As System.Windows.Forms.Panel
    Friend WithEvents ComboUnit As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ButtonSet As System.Windows.Forms.Button
    Friend WithEvents TextNamaAsal As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboSetGrup As System.Windows.Forms.ComboBox
    Friend WithEvents TextSetNama As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label

#End Region

End Class
