' A Windows Forms screen that lists stock items in a DataGrid, showing each item's name, alias,
' group, department, barcode, quantity and warehouse. On load, the warehouse combo is filled
' through an ADODB recordset on conn, and then the grid query runs. After that, changing the
' search text, the warehouse combo or the empty-stock checkbox rebuilds the SQL in
' Fill_DataGridBarang. That method refills dsHarga through a SqlDataAdapter on myConn and restyles
' the grid columns.
Imports ADODB
Imports System.Data
Imports System.Data.SqlClient

Partial Public Class FormBarang
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' The owning main form supplies conn and conn_temp in the constructor, so this form uses the
    ''' main form's connections.
    ''' </summary>
    Public formMain As FormMain
    Public conn As Connection
    Public conn_temp As Connection
    Private rs1 As New Recordset
    Private rs2 As New Recordset
    Private query As String
    Private ds As DataSet = New DataSet
    Private adap As SqlDataAdapter = New SqlDataAdapter
    Private adapHarga As SqlDataAdapter = New SqlDataAdapter
    Private adapGrup As SqlDataAdapter = New SqlDataAdapter
    Private adapMaster As SqlDataAdapter = New SqlDataAdapter
    Private adapConversiBarang As SqlDataAdapter = New SqlDataAdapter
    ''' <summary>
    ''' Becomes 1 only after Load has filled both the combo and the grid.
    ''' </summary>
    Private statusLoad As Integer = 0
    ''' <summary>
    ''' The combo KeyDown handlers set this to False when Back, Delete or Space is pressed.
    ''' </summary>
    Private keyChange As Boolean
    Public tCust As DataTable = New DataTable
    Public DataSet As New DataSet
    Private dsHarga As New DataSet
    Private dsGrup As New DataSet
    Private dsConversiBarang As New DataSet
    Private dsMaster As New DataSet


#Region " Windows Form Designer generated code "

    Public Sub New(ByVal frmMain As FormMain)
        MyBase.New()

        formMain = frmMain
        conn = formMain.conn
        conn_temp = formMain.conn_temp

        InitializeComponent()

    End Sub

#End Region

    Private Sub FormBarang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo is filled before the grid. Adding items leaves its Text empty, so the first
        ' grid fill covers all warehouses.
        Add_Combo()
        Fill_DataGridBarang()
        statusLoad = 1
    End Sub

    Sub Add_Combo()
        ' Clearing first avoids duplicate entries, because Add_Combo also runs after a
        ' double-click on the grid.
        ComboCariGudang.Items.Clear()
        query = "SELECT GUDANG FROM GUDANG ORDER BY GUDANG "
        ' SQLCommand loads rs1 with the query, and the loop reads the first field of each row
        ' until EOF.
        SQLCommand(conn, rs1, query)
        Do While Not rs1.EOF
            ComboCariGudang.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)
        Loop
    End Sub


    Private Sub TextNama_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Fill_DataGridBarang()
        TextCariNama.Select()
    End Sub

    Sub Fill_DataGridBarang()
        Clear_Set()
        ' M.MasterBarang_ID <> '' is unknown for rows with no matching master, so those rows are
        ' dropped despite the left join. The trailing space lets the optional clauses be appended.
        query = "SELECT Nama AS 'NAME', NamaLain AS ALIAS, Grup AS 'GROUP', SubGrup AS DEPARTMENT, BARCODE, Jumlah AS QUANTITY, Gudang AS WAREHOUSE FROM BARANG as B LEFT JOIN MASTERBARANG as M ON M.MasterBarang_ID = B.MasterBarang_ID LEFT JOIN GUDANG as G ON B.Gudang_ID = G.Gudang_ID WHERE M.MasterBarang_ID <> '' AND StatusInventory = 1 "
        If TextCariNama.Text <> "" Then
            ' The search text is bound as a parameter and matched as a substring of name or
            ' barcode, so "ab" matches "Kabel".
            query &= "AND (M.Nama LIKE '%' + @cari + '%' " & _
                        "OR M.Barcode LIKE '%' + @cari + '%' ) "
        End If
        If ComboCariGudang.Text <> "" Then
            query &= "AND G.Gudang = @gudang "
        End If
        ' When unchecked, items with zero or negative quantity are hidden.
        If CBKosong.Checked = False Then
            query &= "AND JUMLAH > 0 "
        End If
        query &= "ORDER BY M.Nama "
        ' The dataset is cleared so the refill replaces the old rows instead of adding to them.
        dsHarga.Clear()
        DataGridBarang.TableStyles.Clear()
        adapHarga = New SqlDataAdapter(query, myConn)          ' This uses the connection
        ' Parameters are added only when their clause was appended, which keeps the placeholders
        ' and the values in step.
        If TextCariNama.Text <> "" Then
            adapHarga.SelectCommand.Parameters.AddWithValue("@cari", TextCariNama.Text)
        End If
        If ComboCariGudang.Text <> "" Then
            adapHarga.SelectCommand.Parameters.AddWithValue("@gudang", ComboCariGudang.Text)
        End If
        adapHarga.Fill(dsHarga, "Table_Barang")        ' This puts the values in a local table
        Dim MyGridTableStyle = New DataGridTableStyle()
        DataGridBarang.DataSource = dsHarga              ' Binds the actual datasource
        DataGridBarang.DataMember = "Table_Barang"
        ' The style applies only if MappingName equals the table name given to Fill and
        ' DataMember.
        MyGridTableStyle.MappingName = "Table_Barang"
        DataGridBarang.TableStyles.Add(MyGridTableStyle)
        Set_Color_Grid(MyGridTableStyle)
        ' Column indexes follow the SELECT order, from NAME at 0 to WAREHOUSE at 6.
        MyGridTableStyle.GridColumnStyles(0).Width = 170
        MyGridTableStyle.GridColumnStyles(1).Width = 130
        MyGridTableStyle.GridColumnStyles(2).Width = 110
        MyGridTableStyle.GridColumnStyles(3).Width = 110
        MyGridTableStyle.GridColumnStyles(4).Width = 70
        MyGridTableStyle.GridColumnStyles(5).Width = 80
        MyGridTableStyle.GridColumnStyles(5).Alignment = HorizontalAlignment.Right
        ' A width of 0 hides the WAREHOUSE column while it still filters through the combo.
        MyGridTableStyle.GridColumnStyles(6).Width = 0
    End Sub

    Private Sub DataGridBarang_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridBarang.MouseWheel
        ' Focusing the grid lets the wheel scroll it.
        DataGridBarang.Select()
    End Sub
    Private Sub DataGridBarang_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridBarang.MouseUp
        Dim loc As New Point(e.X, e.Y)
        Dim hti As DataGrid.HitTestInfo = DataGridBarang.HitTest(loc)

        ' if the type is not Cell, then exit.
        If hti.Type <> DataGrid.HitTestType.Cell Then
            Exit Sub
        End If

        ' cell was clicked, select it. 
        ' It may have been clicked with the right mouse button
        DataGridBarang.CurrentCell = New DataGridCell(hti.Row, hti.Column)
        ' Selects the whole row, not only the clicked cell.
        DataGridBarang.Select(hti.Row)
    End Sub

    Private Sub DataGridBarang_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridBarang.DoubleClick
        Dim cm As System.Windows.Forms.CurrencyManager
        ' The same DataSource and DataMember pair gives the binding manager that tracks the grid's
        ' current row. Its Position is below 0 when the grid has no rows.
        cm = Me.BindingContext(DataGridBarang.DataSource, DataGridBarang.DataMember)
        If cm.Position < 0 Then
            Exit Sub
        End If
        Dim dv As DataView
        ' The list is a DataView because the grid is bound to a DataSet table.
        dv = cm.List
        Dim MyRow As DataRow = dv.Item(cm.Position).Row
        Add_Combo()
    End Sub


    Private Sub Clear_Set()
    End Sub


    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Clear_Set()
    End Sub

    Private Sub ComboSetGrup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = False
        End If
    End Sub

    Private Sub ComboSetSubGrup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = False
        End If
    End Sub

    Private Sub ComboUnit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = False
        End If
    End Sub

    Private Sub ComboGudang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = False
        End If
    End Sub

    Private Sub ButtonCari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Fill_DataGridBarang()
    End Sub

    ''' <summary>
    ''' Each keystroke reruns the full query against the database.
    ''' </summary>
    Private Sub TextCariNama_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextCariNama.TextChanged
        Fill_DataGridBarang()
    End Sub

    Private Sub ComboCariGudang_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboCariGudang.TextChanged
        Fill_DataGridBarang()
    End Sub

    ''' <summary>
    ''' Toggling the checkbox adds or removes the quantity filter on the next fill.
    ''' </summary>
    Private Sub CBKosong_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CBKosong.CheckedChanged
        Fill_DataGridBarang()
    End Sub
End Class
