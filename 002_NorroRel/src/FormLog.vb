Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

''' <summary>
''' Shows the activity log of one record in one module in a DataGrid, newest entry first. The
''' constructor stores the record id and module name, and the Load handler uses them as query
''' parameters, fills a DataSet table named "Log", binds the grid to it and then sizes the columns
''' through a table style. Escape or the close button dismisses the form.
''' </summary>
Public Class FormLog
    Public id As String
    Public modul As String

    Public Sub New(ByVal id As String, ByVal mdl As String)
        MyBase.New()

        Me.id = id
        Me.modul = mdl
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub FormLog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim query As String = "SELECT Activity, Nama 'Name', Tanggal 'Date', " _
            & "CONVERT(VARCHAR(10),Jam, 8) Time FROM LOG WHERE ID = @id" _
        & " AND Modul = @modul ORDER BY LOG_ID DESC"
        Dim sqlDA As New SqlDataAdapter(query, myConn)
        ' A Nothing id or module is sent as an empty string, so AddWithValue always gets a value,
        ' and the query then matches only rows whose ID or Modul is empty.
        sqlDA.SelectCommand.Parameters.AddWithValue("@id", If(id, ""))
        sqlDA.SelectCommand.Parameters.AddWithValue("@modul", If(modul, ""))
        Dim dts As New DataSet
        sqlDA.Fill(dts, "Log")
        DataGridLog.DataSource = dts
        DataGridLog.DataMember = "Log"

        Dim TableStyles As New DataGridTableStyle
        ' MappingName must equal the table name given to Fill ("Log"), or the grid ignores this
        ' style.
        TableStyles.MappingName = "Log"
        DataGridLog.TableStyles.Add(TableStyles)

        TableStyles.GridColumnStyles(0).Width = 200
        TableStyles.GridColumnStyles(1).Width = 90
        TableStyles.GridColumnStyles(2).Width = 80
        TableStyles.GridColumnStyles(3).Width = 70

        Set_Color_Grid(TableStyles)
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim bHandled As Boolean = False

        ' Escape closes the form and reports the key as handled.
        Select Case keyData
            Case Keys.Escape
                Me.Close()
                bHandled = True
        End Select
        Return bHandled
    End Function

    Private Sub ButtonTutup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTutup.Click
        Me.Close()
    End Sub

End Class
