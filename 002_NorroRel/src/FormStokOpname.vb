' Holds the state of a Windows form that works with both ADO.NET and ADODB data access. That state
' includes two ADODB connections borrowed from the owning FormMain, several SqlDataAdapter and
' DataSet pairs, four ADODB recordsets, grid table styles and the designer's control fields. The
' constructor copies the connections from FormMain before InitializeComponent runs, and Dispose
' releases only the designer components container.
Imports System.Data.SqlClient
Imports System.Data
Imports System.Math
Partial Public Class FormStokOpname
    Inherits System.Windows.Forms.Form

#Region "Variable"
    Public FormMain As FormMain
    Public conn As ADODB.Connection
    Public conn_temp As ADODB.Connection
    Dim query As String
    Dim keyChange As Integer = 1

    Public tCust As New DataTable
    Public DataSet As New DataSet
    Dim DataTable As New DataGridTableStyle
    ''' <summary>
    ''' Adapters and DataSets are declared in pairs with matching name suffixes: adap with ds,
    ''' adapDetail with dsDetail, and the Temp and Jadwal variants below.
    ''' </summary>
    Dim adap As New SqlDataAdapter
    Dim adapDetail As New SqlDataAdapter
    Dim ds As New DataSet
    Dim dsDetail As New DataSet

    Dim adapTemp As New SqlDataAdapter
    Dim adapTempDetail As New SqlDataAdapter
    Dim dsTemp As New DataSet
    Dim dsTempDetail As New DataSet

    Dim adapJadwal As New SqlDataAdapter
    Dim dsJadwal As New DataSet

    Dim rs As New ADODB.Recordset
    Dim rs1 As New ADODB.Recordset
    Dim rs2 As New ADODB.Recordset
    Dim rs3 As New ADODB.Recordset

    Dim StatusLoad As Integer = 0


    Dim cc = New Object

    ''' <summary>
    ''' Neither style uses New, so both dgts and dgtsDetail stay Nothing until some code assigns
    ''' them.
    ''' </summary>
    Dim dgts, dgtsDetail As DataGridTableStyle
#End Region

    ''' <summary>
    ''' The frmMain parameter is kept so the form can reach its owner's connections, which are
    ''' shared references to FormMain's objects rather than new connections.
    ''' </summary>
    Public Sub New(ByVal frmMain As FormMain)
        Me.FormMain = frmMain
        ' Both connections are assigned before InitializeComponent, so they are already set by the
        ' time designer setup runs.
        conn = Me.FormMain.conn
        conn_temp = Me.FormMain.conn_temp
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only on explicit disposal, and it can be Nothing if
        ' the designer created no components.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose is called whether or not disposing is true, so the form's own resources
        ' are still released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents ButtonReset As System.Windows.Forms.Button
    Friend WithEvents TextKodeLihat As System.Windows.Forms.TextBox
    Friend WithEvents TextBarang As System.Windows.Forms.TextBox
    Friend WithEvents PanelTemp As System.Windows.Forms.Panel
    Friend WithEvents ButtonHapusTemp As System.Windows.Forms.Button
    Friend WithEvents ButtonEdit As System.Windows.Forms.Button
    Friend WithEvents TextTempID As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Both temp grids use the custom MyDataGrid type, and the next field names it with its
    ''' NorroRel namespace.
    ''' </summary>
    Friend WithEvents DataGridTempDetail As MyDataGrid
    Friend WithEvents DataGridTempLihat As NorroRel.MyDataGrid
    Friend WithEvents ButtonTemp As System.Windows.Forms.Button
    Friend WithEvents ButtonCetakTemp As System.Windows.Forms.Button
    Friend WithEvents ButtonSave As System.Windows.Forms.Button
    Friend WithEvents LabelEditMode As System.Windows.Forms.Label
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonUpdate As System.Windows.Forms.Button
    Friend WithEvents ButtonDeleteSemua As System.Windows.Forms.Button
    Friend WithEvents TextTotalItem As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ButtonMenuCetak As System.Windows.Forms.Button
    Friend WithEvents PanelCetak As System.Windows.Forms.Panel
    Friend WithEvents CrystalReportViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents ComboKategori As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonBatal As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ButtonDelete As System.Windows.Forms.Button
    Friend WithEvents TextNoJadwal As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
End Class
