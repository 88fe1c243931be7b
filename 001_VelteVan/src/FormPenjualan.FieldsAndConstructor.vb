Imports System.Data.SqlClient
Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form
    Dim tCust As New DataTable
    Dim DataSet As New DataSet
    Dim tCustC As New DataTable
    Dim DataSetC As New DataSet
    Dim tCustZ As New DataTable
    Dim DataSetZ As New DataSet
    Dim dsPembayaran As New DataSet
    Dim tCustPembayaran As New DataTable
    Dim ds As DataSet = New DataSet()
    Dim adap As SqlDataAdapter = New SqlDataAdapter()
    Dim dgts As New DataGridTableStyle
    Dim userLevel As New UserLevel
    Dim StatusSplit As Integer = 0
    Dim StatusCreatePromo As Integer = 0
    Dim StatusOtorisasi As String = ""
    ''' <summary>
    ''' Field initializers run right after MyBase.New and before InitializeComponent, so
    ''' FormProgress receives this form before any of its controls exist.
    ''' </summary>
    Dim FProgress As New FormProgress(Me)
    Dim counterupdate As Integer = 0
    Friend onupdate As Boolean = False

    ''' <summary>
    ''' Every field initializer above runs when MyBase.New returns, so each new form gets its own
    ''' tables, datasets and adapter, and the status fields start at 0 or empty.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is False when the finalizer calls this, and managed objects such as the
        ' component container must then be left alone.
        If disposing Then
            ' components stays Nothing when the designer never created a container, so it is
            ' checked before use.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base call runs on both paths, so the window handle is always released.
        MyBase.Dispose(disposing)
    End Sub

End Class
