' A Windows Forms screen for writing, listing, editing, canceling and printing purchase orders.
' Four panels are swapped by buttons or by F1, F2 and F5. New lines are typed into DataGridPO,
' which is bound to tCust; each move of the current cell resolves the typed item name against
' MasterBarang, rebuilds the unit list and recomputes totals. Saving runs Check_Value and then
' Insert_Value, which writes one PO header and one PODetail row per grid line through the ADODB
' commands built by Build_Command. The list panel fills ds and dsDetail through SqlDataAdapter,
' and the PO id it puts in TextPOID drives edit, cancel, log and print. Editing deletes the stored
' PO and inserts it again inside one transaction, and printing refills the Print table on
' conn_temp before building the report held in cc.
Option Explicit On
Imports System.Drawing.Printing

Partial Public Class FormPO
    ''' <summary>
    ''' The form that opened this one. It supplies both connections, and userLevel.nama for the log
    ''' entries and the report.
    ''' </summary>
    Public FormMain As FormMain
    ''' <summary>
    ''' Replaced in New by FormMain's connection. Every read and write goes through it, except the
    ''' work on the Print table.
    ''' </summary>
    Public conn As New ADODB.Connection
    ''' <summary>
    ''' Replaced in New by FormMain's second connection. Only Print uses it, to clear and refill the
    ''' Print table the report reads.
    ''' </summary>
    Public conn_temp As New ADODB.Connection
    ''' <summary>
    ''' Shared SQL text. Each method assigns its own statement before running it, so no method
    ''' depends on what another left here.
    ''' </summary>
    Dim query As String
    ''' <summary>
    ''' 0 means the last key in a supplier combo was Backspace, Delete or Space. The next
    ''' TextChanged then skips autocompletion once and sets it back to 1. It starts at 0, so the
    ''' first text change after load is skipped too.
    ''' </summary>
    Dim keyChange As Integer

#Region "Grid Variable"
    ''' <summary>
    ''' Table behind the entry grid. Its columns are, in order, Kode, Nama, Group, Jumlah, Satuan
    ''' and Harga, which is why Row(1) means Nama elsewhere.
    ''' </summary>
    Public tCust As New DataTable
    ''' <summary>
    ''' Holds tCust under the name "Penjualan", which is both the grid's data member and its table
    ''' style's mapping name.
    ''' </summary>
    Public DataSet As New DataSet
    Dim DataTable As New DataGridTableStyle
    Dim DataSetPO As New DataSet
    Dim DataTablePO As New DataGridTableStyle
    Dim adap As New SqlClient.SqlDataAdapter
    Dim adapDetail As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' ds holds the PO list shown in DataGridPOLihat as "Table_PO". dsDetail holds the lines of the
    ''' chosen PO as "Table_PO_Detail".
    ''' </summary>
    Dim ds As New DataSet
    Dim dsDetail As New DataSet
    Dim dtDetail As New DataGridTableStyle

    ''' <summary>
    ''' Recordsets shared between methods. Check_Value, ButtonEdit_Click, Fill_Datagrid_Edit,
    ''' ButtonUbah_Click and Print reassign them.
    ''' </summary>
    Dim rs As New ADODB.Recordset
    Dim rs1 As New ADODB.Recordset
    Dim rs2 As New ADODB.Recordset
    Dim rs3 As New ADODB.Recordset

    ''' <summary>
    ''' Holds the report built by the last call to Print. ButtonP_Click checks its type to tell
    ''' whether any report has been made yet.
    ''' </summary>
    Dim cc As New Object
    Dim StatusLoad As Integer = 0
    Dim cari As Boolean = True
    ''' <summary>
    ''' Unit column of the entry grid. DataGridPO_CurrentCellChanged rebuilds its item list for the
    ''' current row's item.
    ''' </summary>
    Dim ComboTextCol_Unit As DataGridComboBoxColumn
#End Region

    ''' <summary>
    ''' The connections are taken from frmMain before the form can load, because FormPO_Load already
    ''' queries conn.
    ''' </summary>
    Public Sub New(ByVal frmMain As FormMain)
        MyBase.New()
        Me.FormMain = frmMain
        conn = Me.FormMain.conn
        conn_temp = Me.FormMain.conn_temp
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fills the supplier combos, builds the entry grid and shows a PO number for the current date.
    ''' Any failure shows the error and closes the form. A hidden LabelEdit marks new-PO mode, which
    ''' DataGridPO_Enter checks.
    ''' </summary>
    Private Sub FormPO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Add_Combo()
            Set_DataGrid()
            LabelEdit.Visible = False
            TextNomorPO.Text = Generate_Nomor(conn, DateTanggal.Value, "PO", "O")
            StatusLoad = 1
        Catch ex As Exception
            ShowMsgBox(Err.Description)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Both supplier combos get the same list of active supplier names. Clear_Data calls this
    ''' again, so suppliers added after load appear once the form is cleared.
    ''' </summary>
    Sub Add_Combo()
        Dim rsadd As New ADODB.Recordset

        ComboDari.Items.Clear()
        ComboDariLihat.Items.Clear()

        query = "SELECT DISTINCT NAMA FROM SUPPLIER WHERE STATUSAKTIF = 1 ORDER BY NAMA "
        SQLCommand(conn, rsadd, query)
        Do While Not rsadd.EOF
            ComboDari.Items.Add(rsadd(0).Value)
            ComboDariLihat.Items.Add(rsadd(0).Value)
            rsadd.Move(1)
        Loop
    End Sub

    ''' <summary>
    ''' F1, F2 and F5 switch panels wherever focus is, and return True so the key is consumed. Every
    ''' other key returns False. No key opens PanelGrabEstimasi.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim handled As Boolean = False

        Select Case keyData
            Case Keys.F1
                Buat_Panel()
                handled = True

            Case Keys.F2
                Lihat_Panel()
                handled = True

            Case Keys.F5
                Cetak_Panel()
                handled = True

        End Select

        Return handled
    End Function

    ''' <summary>
    ''' Each of the four panel methods shows its own panel and hides the other three. It paints its
    ''' own button white on black and the other three white text on DarkSeaGreen, then puts focus on
    ''' the panel's first control.
    ''' </summary>
    Sub Buat_Panel()
        DateTanggal.Select()
        PanelBuat.Visible = True
        PanelLihat.Visible = False
        PanelGrabEstimasi.Visible = False
        PanelPrint.Visible = False

        ButtonBuat.BackColor = Color.White
        ButtonBuat.ForeColor = Color.Black
        ButtonLihat.BackColor = Color.DarkSeaGreen
        ButtonLihat.ForeColor = Color.White
        ButtonGrabEstimasi.BackColor = Color.DarkSeaGreen
        ButtonGrabEstimasi.ForeColor = Color.White
        Buttoncetak1.BackColor = Color.DarkSeaGreen
        Buttoncetak1.ForeColor = Color.White
    End Sub

    Sub Lihat_Panel()
        ComboDariLihat.Select()
        PanelBuat.Visible = False
        PanelLihat.Visible = True
        PanelGrabEstimasi.Visible = False
        PanelPrint.Visible = False

        ButtonBuat.BackColor = Color.DarkSeaGreen
        ButtonBuat.ForeColor = Color.White
        ButtonLihat.BackColor = Color.White
        ButtonLihat.ForeColor = Color.Black
        ButtonGrabEstimasi.BackColor = Color.DarkSeaGreen
        ButtonGrabEstimasi.ForeColor = Color.White
        Buttoncetak1.BackColor = Color.DarkSeaGreen
        Buttoncetak1.ForeColor = Color.White
    End Sub

    Sub GrabEstimasi_Panel()
        TextKunci.Select()
        PanelBuat.Visible = False
        PanelLihat.Visible = False
        PanelGrabEstimasi.Visible = True
        PanelPrint.Visible = False

        ButtonBuat.BackColor = Color.DarkSeaGreen
        ButtonBuat.ForeColor = Color.White
        ButtonLihat.BackColor = Color.DarkSeaGreen
        ButtonLihat.ForeColor = Color.White
        ButtonGrabEstimasi.BackColor = Color.White
        ButtonGrabEstimasi.ForeColor = Color.Black
        Buttoncetak1.BackColor = Color.DarkSeaGreen
        Buttoncetak1.ForeColor = Color.White
    End Sub

    Sub Cetak_Panel()
        ButtonP.Select()
        PanelBuat.Visible = False
        PanelLihat.Visible = False
        PanelGrabEstimasi.Visible = False
        PanelPrint.Visible = True

        ButtonBuat.BackColor = Color.DarkSeaGreen
        ButtonBuat.ForeColor = Color.White
        ButtonLihat.BackColor = Color.DarkSeaGreen
        ButtonLihat.ForeColor = Color.White
        ButtonGrabEstimasi.BackColor = Color.DarkSeaGreen
        ButtonGrabEstimasi.ForeColor = Color.White
        Buttoncetak1.BackColor = Color.White
        Buttoncetak1.ForeColor = Color.Black
    End Sub

    Private Sub ButtonBuat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBuat.Click
        Buat_Panel()
    End Sub

    Private Sub ButtonLihat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLihat.Click
        Lihat_Panel()
    End Sub

    Private Sub ButtonGrabEstimasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGrabEstimasi.Click
        GrabEstimasi_Panel()
    End Sub

    Private Sub ButtonCetak1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttoncetak1.Click
        Cetak_Panel()
    End Sub

    ''' <summary>
    ''' Builds tCust and the grid's table style. The style's columns follow the table's order, so
    ''' the column numbers used in DataGridPO_CurrentCellChanged are 0 Kode, 1 Nama, 2 Group, 3
    ''' Jumlah, 4 Satuan and 5 Harga.
    ''' </summary>
    Sub Set_DataGrid()
        DataSet = New DataSet("Penjualan")
        tCust = New DataTable("Penjualan")

        'Create Columns
        Dim col0 As New DataColumn("Kode")
        tCust.Columns.Add(col0)

        Dim col1 As New DataColumn("Nama")
        tCust.Columns.Add(col1)

        Dim col2 As New DataColumn("Group")
        tCust.Columns.Add(col2)

        Dim col3 As New DataColumn("Jumlah")
        tCust.Columns.Add(col3)

        Dim ComboTextCol As DataGridComboBoxColumn

        Dim col4 As New DataColumn("Satuan")
        tCust.Columns.Add(col4)

        Dim col5 As New DataColumn("Harga")
        tCust.Columns.Add(col5)

        ' The table must be in the DataSet before SetDataBinding, which finds it by the name
        ' "Penjualan".
        DataSet.Tables.Add(tCust)


        'Give DataGrid reference to datasource
        DataGridPO.SetDataBinding(DataSet, "Penjualan")

        'Set DataGrid TableStyle
        Dim TextCol As DataGridTextBoxColumn
        Dim tableStyle As New DataGridTableStyle
        ' The style applies only because MappingName equals the bound table's name.
        tableStyle.MappingName = "Penjualan"
        Set_Color_Grid(tableStyle)
        tableStyle.PreferredRowHeight = 24

        'Set KODE
        TextCol = New DataGridTextBoxColumn
        TextCol = New DataGridTextBoxColumn
        ' A width of 0 hides the barcode column. The grid's Enter and CurrentCellChanged handlers
        ' move the user off it to the name column.
        Set_TextCol(TextCol, "Kode", "BARCODE", 0, 1)
        tableStyle.GridColumnStyles.Add(TextCol)

        'Set NAMA
        ComboTextCol = New DataGridComboBoxColumn(conn, 4)
        ' The name column is a combo of active inventory item names. Its DropDown style lets the
        ' user type a name that is not in the list, and DataGridPO_CurrentCellChanged then
        ' resolves that name or asks for a pick.
        Set_TextCol(ComboTextCol, "Nama", "ITEM NAME", 300, 1)
        tableStyle.GridColumnStyles.Add(ComboTextCol)

        query = "SELECT DISTINCT Nama FROM MasterBarang WHERE STATUSINVENTORY = 1 AND STATUSAKTIF = 1 ORDER BY Nama"
        SQLCommand(conn, rs, query)
        ComboTextCol.ColumnComboBox.Items.Clear()
        Do Until rs.EOF
            ComboTextCol.ColumnComboBox.Items.Add(rs(0).Value)
            rs.Move(1)
        Loop
        ComboTextCol.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDown

        'Set GROUP
        TextCol = New DataGridTextBoxColumn
        Set_TextCol(TextCol, "Group", "GROUP", 200, 1)
        ' Group is read-only here because it is always filled from the item lookup.
        TextCol.ReadOnly = True
        tableStyle.GridColumnStyles.Add(TextCol)

        'Set JUMLAH
        TextCol = New DataGridTextBoxColumn
        Set_TextCol(TextCol, "Jumlah", "QTY", 60, 0)
        tableStyle.GridColumnStyles.Add(TextCol)

        'Set UNIT
        ComboTextCol_Unit = New DataGridComboBoxColumn(conn, -1)
        Set_TextCol(ComboTextCol_Unit, "Satuan", "Unit", 70, 1)
        tableStyle.GridColumnStyles.Add(ComboTextCol_Unit)

        ComboTextCol_Unit.ColumnComboBox.Items.Clear()

        ' DropDownList allows only units from the list. The list starts empty and is filled per
        ' row once the row has an item name.
        ComboTextCol_Unit.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDownList

        'Set HARGA
        TextCol = New DataGridTextBoxColumn
        Set_TextCol(TextCol, "Harga", "PRICE", 90, 0)
        tableStyle.GridColumnStyles.Add(TextCol)

        tableStyle.AllowSorting = False
        DataGridPO.TableStyles.Add(tableStyle)
    End Sub

    ''' <summary>
    ''' A nulltext flag of 0 marks a numeric column: empty cells show "0" and text is right-aligned.
    ''' Any other flag shows empty cells as blank and aligns left. For example, Jumlah with 0 shows
    ''' 0 in a new row, and Nama with 1 shows nothing.
    ''' </summary>
    Sub Set_TextCol(ByRef dgtc As DataGridTextBoxColumn, ByVal mappingname As String, ByVal headertext As String, ByVal width As Integer, ByVal nulltext As Integer)
        dgtc.MappingName = mappingname
        dgtc.HeaderText = headertext
        dgtc.Width = width

        If nulltext = 0 Then
            dgtc.NullText = nulltext
            dgtc.Alignment = HorizontalAlignment.Right
        Else
            dgtc.NullText = ""
            dgtc.Alignment = HorizontalAlignment.Left
        End If
    End Sub

    ''' <summary>
    ''' Enter is turned into Tab, so Enter walks through the header fields. Backspace, Delete and
    ''' Space set keyChange to 0, so a supplier combo does not autocomplete text the user is
    ''' deleting. ComboDari, ComboDariLihat and DateTanggal also have handlers of their own, and
    ''' those run as well.
    ''' </summary>
    Private Sub nametxt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTanggal.KeyDown, ComboDari.KeyDown, DateTimePicker2.KeyDown, DateTimePicker1.KeyDown, ComboDariLihat.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = 0
        End If

        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' Runs on every move of the current cell. Reaching column 2 (Group), usually by tabbing out of
    ''' the name, with a name typed looks for an active inventory item of exactly that name. If
    ''' found, the name, unit (only if empty) and group are filled and the cell jumps to Jumlah. If
    ''' not found, FormCariBarang opens with the typed text. A pick fills the row the same way; no
    ''' pick blanks the name and unit, sets Group to "0" and returns to the name column.
    ''' </summary>
    Private Sub DataGridPO_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPO.CurrentCellChanged
        Dim cmLihat As CurrencyManager = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        Dim dvLihat As DataView = CType(cmLihat.List, DataView)
        Dim rsi As New ADODB.Recordset
        Dim BarangCariForm As FormCariBarang

        ' Position is -1 when the grid has no bound row, so there is nothing to look up or total.
        If cmLihat.Position = -1 Then
            Exit Sub
        End If

        ' Column 0 is the hidden barcode column, so the cell is pushed to the name column.
        If DataGridPO.CurrentCell.ColumnNumber = 0 Then
            DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 1)
        End If

        ' Row(1) is the Nama column, by the column order of tCust.
        If (DataGridPO.CurrentCell.ColumnNumber = 2 And IP(dvLihat(cmLihat.Position).Row(1).ToString) <> "") Then
            query = "SELECT MasterBarang_ID, Nama, Satuan, HargaBeliTerakhir, Grup FROM MasterBarang WHERE Nama = ? AND STATUSINVENTORY = 1 AND STATUSAKTIF = 1"
            rsi = Open_Query(conn, query, IP(dvLihat(cmLihat.Position).Row("Nama").ToString))
            If Not rsi.EOF Then
                dvLihat(cmLihat.Position).Row("Nama") = rsi("Nama").Value
                If IP(dvLihat(cmLihat.Position).Row("Satuan")) = "" Then
                    dvLihat(cmLihat.Position).Row("Satuan") = rsi("Satuan").Value
                End If
                dvLihat(cmLihat.Position).Row("Group") = rsi("Grup").Value
                DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 3)
            Else
                BarangCariForm = New FormCariBarang(Me.FormMain, "PO", 1)
                BarangCariForm.LabelJudul.Text = "P O"
                BarangCariForm.TextBarang.Text = IP(dvLihat(cmLihat.Position).Row("Nama").ToString)
                BarangCariForm.CBInv.Text = "YES"
                BarangCariForm.ShowDialog()

                If BarangCariForm.returnBarang <> "" Then
                    dvLihat(cmLihat.Position).Row("Nama") = BarangCariForm.returnBarang
                    If IP(dvLihat(cmLihat.Position).Row("Satuan")) = "" Then
                        dvLihat(cmLihat.Position).Row("Satuan") = BarangCariForm.returnSatuan
                    End If
                    dvLihat(cmLihat.Position).Row("Group") = BarangCariForm.returnGrup
                    DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 3)
                Else
                    dvLihat(cmLihat.Position).Row("Nama") = ""
                    dvLihat(cmLihat.Position).Row("Satuan") = ""
                    dvLihat(cmLihat.Position).Row("Group") = "0"
                    DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 1)
                End If
            End If
        End If

        ' For any column after Nama, the unit list is rebuilt from the item's base SATUAN plus
        ' both units of each of its conversion rows. UNION drops duplicates and the list comes
        ' back sorted. For example, base "PCS" with one conversion PCS to BOX gives "BOX", "PCS".
        If (DataGridPO.CurrentCell.ColumnNumber > 1) Then
            ComboTextCol_Unit.ColumnComboBox.Items.Clear()

            If IP(dvLihat(cmLihat.Position).Row("Nama")) <> "" Then
                query = "(SELECT DISTINCT Unit1 Unit FROM ConversiBarang LEFT JOIN MasterBarang ON ConversiBarang.MasterBarang_ID = MasterBarang.MasterBarang_ID WHERE NAMA = ? )"
                query &= "UNION "
                query &= "(SELECT DISTINCT Unit2 Unit FROM ConversiBarang LEFT JOIN MasterBarang ON ConversiBarang.MasterBarang_ID = MasterBarang.MasterBarang_ID WHERE NAMA = ? )"
                query &= "UNION "
                query &= "(SELECT SATUAN Unit FROM MASTERBARANG WHERE NAMA = ? )"
                query &= "ORDER BY Unit "
                ' The three placeholders all take the same item name, in the order of the three
                ' SELECTs.
                rsi = Open_Query(conn, query, IP(dvLihat(cmLihat.Position).Row("Nama")), IP(dvLihat(cmLihat.Position).Row("Nama")), IP(dvLihat(cmLihat.Position).Row("Nama")))
                Do Until rsi.EOF
                    ComboTextCol_Unit.ColumnComboBox.Items.Add(rsi(0).Value)
                    rsi.Move(1)
                Loop

                ' A row whose unit is still empty gets the item's base unit as the default.
                If IP(dvLihat(cmLihat.Position).Row("Satuan")) = "" Then
                    query = "SELECT SATUAN FROM MASTERBARANG WHERE NAMA = ?"
                    rsi = Open_Query(conn, query, IP(dvLihat(cmLihat.Position).Row("Nama")))
                    If Not rsi.EOF Then
                        dvLihat(cmLihat.Position).Row("Satuan") = rsi("SATUAN").Value
                    End If
                End If
            End If
        End If

        ' Totals are recomputed on each cell move, so a non-numeric Jumlah or Harga is reported as
        ' soon as the user leaves a cell.
        Hitung_Total()

        ' Numeric quantities and prices are written back through Angka after the totals, so the
        ' cell shows the same formatting used in the total boxes.
        If IsNumeric(IA(dvLihat(cmLihat.Position).Row("Jumlah"))) = True Then
            dvLihat(cmLihat.Position).Row("Jumlah") = Angka(IA(dvLihat(cmLihat.Position).Row("Jumlah")))
        End If

        If IsNumeric(IA(dvLihat(cmLihat.Position).Row("Harga"))) = True Then
            dvLihat(cmLihat.Position).Row("Harga") = Angka(IA(dvLihat(cmLihat.Position).Row("Harga")))
        End If
    End Sub

    Private Sub DataGridPO_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPO.MouseWheel
        ' Selecting the grid gives it focus when the wheel is used over it.
        DataGridPO.Select()
    End Sub

    ''' <summary>
    ''' In new-PO mode, entering the grid puts the current cell in column 0 of the current row, and
    ''' CurrentCellChanged then moves it to the name column. In edit mode (LabelEdit visible) the
    ''' cell is left where it is.
    ''' </summary>
    Private Sub DataGridPO_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPO.Enter
        If LabelEdit.Visible = False Then
            DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 0)
        End If
    End Sub

    ''' <summary>
    ''' Autocompletes the supplier. The typed text is first tried as the whole pattern, and then
    ''' with "%" appended as a prefix match, taking the first active name in order. On a match the
    ''' text becomes the full name, and everything past what was typed is selected so further typing
    ''' overwrites it. For example, typing "AB" when "ABC" is the first match shows "ABC" with "C"
    ''' selected.
    ''' </summary>
    Private Sub ComboDari_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboDari.TextChanged
        Dim rsdari As New ADODB.Recordset
        Dim lastt As String

        ' Skips exactly one change after Backspace, Delete or Space, so deleting the selected
        ' completion does not bring it straight back.
        If keyChange = 0 Then
            keyChange = 1
            Exit Sub
        End If

        If ComboDari.Text = "" Then
            Exit Sub
        End If

        lastt = ComboDari.Text
        query = "SELECT TOP 1 NAMA FROM SUPPLIER WHERE NAMA Like ? AND STATUSAKTIF = 1 ORDER BY NAMA "
        rsdari = Open_Query(conn, query, IP(lastt))

        ' Only when the text alone matches nothing is the prefix search tried.
        If rsdari.EOF Then
            query = "SELECT TOP 1 NAMA FROM SUPPLIER WHERE NAMA Like ? AND STATUSAKTIF = 1 ORDER BY NAMA "
            rsdari = Open_Query(conn, query, IP(lastt) & "%")
        End If

        If Not rsdari.EOF Then
            ComboDari.Text = rsdari("NAMA").Value
            ComboDari.SelectionStart = Len(lastt)
            ComboDari.SelectionLength = Len(ComboDari.Text)
        End If
    End Sub

    Private Sub ComboDari_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboDari.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = 0
        End If

        ' Enter moves focus on as in nametxt_KeyDown, which also handles ComboDari's keys.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub DateTanggal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTanggal.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    Private Sub TextTotal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextTotal.TextChanged
        Text_Changed(TextTotal)
    End Sub

    ''' <summary>
    ''' Walks every row. A non-empty Jumlah or Harga that is not numeric stops the walk with a
    ''' warning, selects and scrolls to that row, and returns False with the total boxes left
    ''' unchanged. Otherwise TextTotalUnit gets the row count, not the summed quantity, and
    ''' TextTotal gets the sum of Jumlah times Harga. For example, rows 2 x 1500 and 3 x 200 give 2
    ''' and 3600.
    ''' </summary>
    Function Hitung_Total() As Boolean
        Dim cmLihat As CurrencyManager = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        Dim dvLihat As DataView = CType(cmLihat.List, DataView)
        Dim drLihat As DataRow
        Dim i As Integer = 0
        Dim total_barang As Double = 0
        Dim total_harga As Double = 0
        Do While i < cmLihat.Count
            drLihat = dvLihat.Item(i).Row
            If IsNumeric(IA(drLihat("Jumlah").ToString)) = False And Not drLihat("Jumlah").ToString = "" Then
                WarningMsgBox("Qty must be in number")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Return False
            End If

            If IsNumeric(IA(drLihat("Harga").ToString)) = False And Not drLihat("Harga").ToString = "" Then
                WarningMsgBox("Price must be in number")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Return False
            End If

            total_barang += 1
            total_harga += (IA(drLihat("Jumlah").ToString) * IA(drLihat("Harga").ToString))
            i += 1
        Loop

        TextTotalUnit.Text = Angka(total_barang)
        TextTotal.Text = Angka(total_harga)

        Return True
    End Function

    ''' <summary>
    ''' Resets the entry panel for a new PO. Rows are removed from the last index down, so the
    ''' indexes still to be removed do not shift.
    ''' </summary>
    Sub Clear_Data()
        Dim cmLihat As CurrencyManager = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        Dim dvLihat As DataView = CType(cmLihat.List, DataView)
        Dim i As Integer = cmLihat.Count - 1
        Do While i > -1
            cmLihat.RemoveAt(i)
            i -= 1
        Loop

        ' Rebuilds the date from today's date, hour and minute, which drops the seconds of the
        ' current time.
        DateTanggal.Value = CDate(Now.Date & ", " & Now.Hour & ":" & Now.Minute)

        ComboDari.Text = ""
        TextTotalUnit.Text = ""
        TextTotal.Text = ""
        TextCatatan.Text = ""

        DateTanggal.Select()
        ' The supplier lists are reloaded so the combos reflect the current active suppliers.
        Add_Combo()
    End Sub

    Private Sub ButtonHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHapus.Click
        Clear_Data()
    End Sub

    ''' <summary>
    ''' Hitung_Total runs first, so number errors are reported before anything else. Next the list
    ''' must not be empty, a supplier must be chosen, and that supplier must be active. Finally
    ''' every row needs a name that matches an active inventory item. The first failing row is
    ''' selected and the method returns False.
    ''' </summary>
    Function Check_Value() As Boolean
        If Not Hitung_Total() Then Return False

        Dim cmLihat As CurrencyManager = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        Dim dvLihat As DataView = CType(cmLihat.List, DataView)
        Dim nama As String
        Dim i As Integer = 0

        query = "SELECT Supplier_ID FROM Supplier WHERE Nama = ? AND STATUSAKTIF = 1 "
        ' This lookup runs before the empty checks, but its result is only read after them.
        rs = Open_Query(conn, query, IP(ComboDari.Text))

        If cmLihat.Count <= 0 Then
            WarningMsgBox("PO list cannot be empty")
            Return False
        End If

        If ComboDari.Text = "" Then
            ShowMsgBox("Please select a supplier")
            ComboDari.Focus()
            Return False
        End If

        If rs.EOF Then
            ShowMsgBox("Supplier not found")
            ComboDari.Focus()
            Return False
        End If

        Do While i < cmLihat.Count
            ' Column 1 of the row is Nama.
            nama = dvLihat.Item(i).Row(1).ToString
            If nama = "" Then
                WarningMsgBox("Please fill the name of item")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Return False
            End If
            query = "SELECT MasterBarang_ID FROM MasterBarang WHERE Nama = ? AND STATUSINVENTORY = 1 AND STATUSAKTIF = 1 "
            rs = Open_Query(conn, query, IP(nama))
            If rs.EOF Then
                WarningMsgBox("Item not found or not an inventory item")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Return False
            End If
            i += 1

        Loop

        Return True
    End Function

    ''' <summary>
    ''' The number is generated again right before the insert, using the date now in DateTanggal.
    ''' After clearing, it is generated once more for the next PO. Any error shows the full
    ''' exception text.
    ''' </summary>
    Private Sub ButtonMasuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMasuk.Click
        If Check_Value() Then
            Try
                TextNomorPO.Text = Generate_Nomor(conn, DateTanggal.Value, "PO", "O")
                Insert_Value()
                Insert_Log(conn, "Creating PO", FormMain.userLevel.nama, "PO", TextNomorPO.Text)
                Clear_Data()
                TextNomorPO.Text = Generate_Nomor(conn, DateTanggal.Value, "PO", "O")
                ShowMsgBox("PO is successfully saved")
            Catch ex As Exception
                WarningMsgBox("Error when saving PO. " + ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Writes the PO held in the entry panel and is shared by new saves and edits. The caller must
    ''' have passed Check_Value. The header is a positional INSERT of PO number, date and time,
    ''' supplier id, notes, an empty text and 0. Then one PODetail row per grid row holds a new
    ''' detail id, the item id, qty, price, two zeros, the PO number and the unit, so the value
    ''' order must match the tables' column order.
    ''' </summary>
    Sub Insert_Value()
        Dim i As Integer
        Dim rs1 As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset
        Dim rs3 As New ADODB.Recordset
        Dim supplier As String
        Dim tanggal As String
        Dim temp_tanggal As String
        Dim idx As Integer
        Dim time As String
        Dim barang As String
        Dim satuan As String
        Dim jumlah As Double
        Dim cmLihat As CurrencyManager = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        Dim dvLihat As DataView = CType(cmLihat.List, DataView)
        Dim drRet As DataRow
        Dim masterbarang_id As String

        temp_tanggal = Format(DateTanggal.Value, "G")
        ' The general form has the date, a space, then the time, also at midnight, where the
        ' plain string form drops the time. Format_Date gets only the part before the first space.
        idx = temp_tanggal.IndexOf(" ")
        tanggal = Format_Date(temp_tanggal.Substring(0, idx))
        time = temp_tanggal.Substring(idx + 1)

        supplier = ""
        If ComboDari.Text <> "" Then
            ' An empty combo leaves supplier as "", but Check_Value has already rejected that
            ' case.
            supplier = Set_Supplier_ID(conn, IP(ComboDari.Text))
        End If

        ' The date and time go into the text as a literal. The three placeholders take, in order,
        ' the PO number, supplier id and notes.
        query = "INSERT INTO PO VALUES (?,'" + tanggal + " " + time + "',?,?,'',0)"

        Execute_Query(conn, query, TextNomorPO.Text, supplier, IP(TextCatatan.Text))

        'Send To Database
        cmLihat = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        dvLihat = CType(cmLihat.List, DataView)

        i = 0
        Do While i < cmLihat.Count
            drRet = dvLihat.Item(i).Row
            barang = IP(drRet("Nama").ToString)
            jumlah = IA(drRet("Jumlah").ToString)
            satuan = IP(drRet("Satuan").ToString)
            masterbarang_id = ""
            ' The item id is found by name alone, with no status filter, and the first row
            ' returned is used. An item with no match is stored with an empty id.
            query = "select MasterBarang_ID from MasterBarang where nama = ? "
            rs3 = Open_Query(conn, query, barang)
            If Not rs3.EOF Then
                masterbarang_id = IP(rs3(0).Value)
            End If

            ' Generate_DetailID is called once per row, so each line gets its own id. The
            ' placeholders take, in order, item id, PO number and unit.
            query = "INSERT INTO PODetail VALUES (" & Generate_DetailID(conn, "PODetail") & ",?," & CStr(jumlah) & "," & IA(drRet("Harga").ToString)
            query &= ",0,0,?,?)"

            Execute_Query(conn, query, masterbarang_id, TextNomorPO.Text, satuan)
            i += 1
        Loop
    End Sub

    ''' <summary>
    ''' Same autocompletion as ComboDari_TextChanged, applied to the supplier filter on the list
    ''' panel. The match is read by column index.
    ''' </summary>
    Private Sub ComboDariLihat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDariLihat.TextChanged
        Dim rsdari As New ADODB.Recordset
        Dim lastt As String

        If keyChange = 0 Then
            keyChange = 1
            Exit Sub
        End If

        If ComboDariLihat.Text = "" Then
            Exit Sub
        End If

        lastt = ComboDariLihat.Text
        query = "SELECT TOP 1 NAMA FROM SUPPLIER WHERE NAMA Like ? AND STATUSAKTIF = 1 "
        rsdari = Open_Query(conn, query, IP(lastt))

        If rsdari.EOF Then
            query = "SELECT TOP 1 NAMA FROM SUPPLIER WHERE NAMA Like ? AND STATUSAKTIF = 1 "
            rsdari = Open_Query(conn, query, IP(lastt) & "%")
        End If

        If Not rsdari.EOF Then
            ComboDariLihat.Text = rsdari(0).Value
            ComboDariLihat.SelectionStart = Len(lastt)
            ComboDariLihat.SelectionLength = Len(ComboDariLihat.Text)
        End If
    End Sub

    ''' <summary>
    ''' Only resets keyChange. Enter-to-Tab for this combo comes from nametxt_KeyDown.
    ''' </summary>
    Private Sub ComboDariLihat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboDariLihat.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keyChange = 0
        End If
    End Sub

#Region "Batal PO"

    ''' <summary>
    ''' Switches the list between active and canceled POs. The cancel button is hidden while
    ''' canceled POs are shown, so none can be canceled twice.
    ''' </summary>
    Private Sub CheckPOBatal_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckPOBatal.CheckedChanged
        Cari_PO()

        If CheckPOBatal.Checked = True Then
            ButtonPOBatal.Visible = False
        Else
            ButtonPOBatal.Visible = True
        End If
    End Sub

    Private Sub ButtonCariPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCariPO.Click
        Cari_PO()
    End Sub

    ''' <summary>
    ''' Clears the cancel panel, the selected id and both list grids, so nothing still points at a
    ''' previously shown PO. Then it loads POs whose date is within both pickers inclusive, of the
    ''' checked status, and optionally of the supplier typed in ComboDariLihat. The Notes column
    ''' shows Keterangan for active POs and KeteranganBatal for canceled ones.
    ''' </summary>
    Sub Cari_PO()
        PanelPOBatal.Visible = False
        TextAlasanBatal.Text = ""
        TextPOID.Text = ""

        ds.Clear()
        dsDetail.Clear()

        query = "SELECT DISTINCT PO.PO_ID AS ID, CONVERT(VARCHAR(10),TANGGAL, 103) 'Date', Nama Supplier, "
        If CheckPOBatal.Checked = False Then
            query &= "Keterangan Notes "
        Else
            query &= "KeteranganBatal Notes "
        End If
        ' CONVERT style 20 cut to ten characters gives yyyy-mm-dd, so both bounds are compared as
        ' text against Format_Date of each picker.
        query &= "FROM PO LEFT JOIN Supplier ON PO.Supplier_ID = Supplier.Supplier_ID WHERE CONVERT(VARCHAR(10),TANGGAL, 20) >= '" & Format_Date(DateTimePicker1.Value) & "' AND CONVERT(VARCHAR(10),TANGGAL, 20) <= '" & Format_Date(DateTimePicker2.Value) & "'  "

        If ComboDariLihat.Text <> "" Then
            ' The supplier name is passed as the @nama parameter, and the parameter is added only
            ' when this clause is added.
            query &= "AND Nama = @nama "
        End If

        If CheckPOBatal.Checked = False Then
            query &= "AND StatusBatal = 0 "
        Else
            query &= "AND StatusBatal = 1 "
        End If

        query &= " ORDER BY CONVERT(VARCHAR(10),TANGGAL, 103) DESC, PO.PO_ID DESC"

        ds.Clear()
        ' Old styles are cleared and a new style is added after the fill. The style then holds
        ' column styles for the four result columns, whose widths are set by index: ID, Date,
        ' Supplier, Notes.
        DataGridPOLihat.TableStyles.Clear()
        adap = New SqlClient.SqlDataAdapter(query, myConn)
        If ComboDariLihat.Text <> "" Then
            adap.SelectCommand.Parameters.AddWithValue("@nama", IP(ComboDariLihat.Text))
        End If
        adap.Fill(ds, "Table_PO")
        DataGridPOLihat.DataSource = (ds)
        DataGridPOLihat.DataMember = "Table_PO"


        Dim tableStyle As New DataGridTableStyle
        tableStyle.MappingName = "Table_PO"
        DataGridPOLihat.TableStyles.Add(tableStyle)
        Set_Color_Grid(tableStyle)

        tableStyle.GridColumnStyles(0).Width = 90
        tableStyle.GridColumnStyles(1).Width = 80
        tableStyle.GridColumnStyles(2).Width = 200
        tableStyle.GridColumnStyles(3).Width = 180
    End Sub

    ''' <summary>
    ''' Copies the ID from column 0 of the current row into TextPOID, which the edit, cancel, log
    ''' and print buttons read, and shows that PO's lines. Any exception, such as a click on an
    ''' empty grid, is ignored.
    ''' </summary>
    Private Sub DataGridPOLihat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPOLihat.Click
        Try
            Dim cmLihat As CurrencyManager = Me.BindingContext(DataGridPOLihat.DataSource, DataGridPOLihat.DataMember)
            Dim dvLihat As DataView = CType(cmLihat.List, DataView)

            Dim drLihat As DataRow

            PanelPOBatal.Visible = False
            TextAlasanBatal.Text = ""

            drLihat = dvLihat.Item(cmLihat.Position).Row
            TextPOID.Text = CStr(drLihat(0).ToString)
            Fill_LihatGrid()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A mouse-up over a cell makes that row current and selected and then runs the click handler,
    ''' so the detail grid follows the row actually clicked. Mouse-ups elsewhere are ignored.
    ''' </summary>
    Private Sub DataGridPOLihat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPOLihat.MouseUp
        Dim loc As New Point(e.X, e.Y)
        Dim hti As DataGrid.HitTestInfo = DataGridPOLihat.HitTest(loc)

        If hti.Type = DataGrid.HitTestType.Cell Then
            DataGridPOLihat.CurrentCell = New DataGridCell(hti.Row, hti.Column)
            DataGridPOLihat.Select(hti.Row)
            Call DataGridPOLihat_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridPOLihat_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPOLihat.MouseWheel
        DataGridPOLihat.Select()
    End Sub

    ''' <summary>
    ''' Shows the lines of the PO in TextPOID. Casting to money and converting with style 1 gives
    ''' thousands separators and two decimals, for example 1500 becomes "1,500.00". The barcode
    ''' column gets width 0, and the four numeric columns are right-aligned.
    ''' </summary>
    Sub Fill_LihatGrid()
        query = "SELECT Barcode Kode, Nama Item_Name,Grup Grp, CONVERT(varchar, CAST(Jumlah AS money), 1) Qty, P.Unit, CONVERT(varchar, CAST(JumlahDatang AS money), 1) Received, CONVERT(varchar, CAST(JumlahBatal AS money), 1) Cancel, CONVERT(varchar, CAST(Harga AS money), 1) Price FROM POdetail AS P LEFT JOIN MasterBarang AS B ON P.BarangMaster_ID = B.MasterBarang_ID WHERE P.PO_ID = @poid ORDER BY PODETAIL_ID "
        dsDetail.Clear()
        DataGridPODetail.TableStyles.Clear()
        adapDetail = New SqlClient.SqlDataAdapter(query, myConn)
        adapDetail.SelectCommand.Parameters.AddWithValue("@poid", TextPOID.Text)
        adapDetail.Fill(dsDetail, "Table_PO_Detail")
        DataGridPODetail.DataSource = (dsDetail)
        DataGridPODetail.DataMember = "Table_PO_Detail"

        Dim tableStyle As New DataGridTableStyle
        tableStyle.MappingName = "Table_PO_Detail"
        DataGridPODetail.TableStyles.Add(tableStyle)
        Set_Color_Grid(tableStyle)

        tableStyle.GridColumnStyles(0).Width = 0
        tableStyle.GridColumnStyles(1).Width = 250
        tableStyle.GridColumnStyles(2).Width = 150
        tableStyle.GridColumnStyles(3).Width = 70
        tableStyle.GridColumnStyles(3).Alignment = HorizontalAlignment.Right
        tableStyle.GridColumnStyles(4).Width = 60
        tableStyle.GridColumnStyles(5).Width = 70
        tableStyle.GridColumnStyles(5).Alignment = HorizontalAlignment.Right
        tableStyle.GridColumnStyles(6).Width = 70
        tableStyle.GridColumnStyles(6).Alignment = HorizontalAlignment.Right
        tableStyle.GridColumnStyles(7).Width = 80
        tableStyle.GridColumnStyles(7).Alignment = HorizontalAlignment.Right
    End Sub

    Private Sub ButtonLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLog.Click
        ' A log can be shown only for a PO selected in the list.
        If TextPOID.Text = "" Then
            WarningMsgBox("Please select the data")
        Else
            Dim formLogLihat As FormLog = New FormLog(TextPOID.Text, "PO")
            formLogLihat.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Opens the reason panel only when a PO is selected. ButtonSimpanBatal_Click then does the
    ''' actual cancel.
    ''' </summary>
    Private Sub ButtonPOBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPOBatal.Click
        If TextPOID.Text = "" Then
            WarningMsgBox("Please select the data")
        Else
            PanelPOBatal.Visible = True
            TextAlasanBatal.Text = ""
            TextAlasanBatal.Select()
        End If
    End Sub

    Private Sub ButtonKembaliBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonKembaliBatal.Click
        PanelPOBatal.Visible = False
        TextAlasanBatal.Text = ""
    End Sub

    ''' <summary>
    ''' Cancels the selected PO once a reason is given and the user confirms. The header is flagged
    ''' with the reason. Each line still awaiting goods gets JumlahBatal = Jumlah - JumlahDatang.
    ''' For example, 10 ordered with 4 received gives 6 canceled, and fully received lines are left
    ''' as they are. The list is then reloaded, which drops the PO from the active view.
    ''' </summary>
    Private Sub ButtonSimpanBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSimpanBatal.Click
        If TextPOID.Text = "" Then
            WarningMsgBox("Please select the data")
        Else
            If TextAlasanBatal.Text = "" Then
                WarningMsgBox("Please fill the reason")
                TextAlasanBatal.Select()
            Else
                If AskMsgBox("Are you sure want to cancel PO? Canceled PO cannot be return") Then
                    query = "update po set statusbatal = 1, keteranganbatal = ? "
                    query &= "where po_id = ? "
                    Execute_Query(conn, query, IP(TextAlasanBatal.Text), IP(TextPOID.Text))

                    query = "update podetail set JumlahBatal = Jumlah - JumlahDatang where po_id = ? "
                    query &= "and jumlah > jumlahdatang "
                    Execute_Query(conn, query, IP(TextPOID.Text))

                    Insert_Log(conn, "Canceling PO", FormMain.userLevel.nama, "PO", TextPOID.Text)
                    ShowMsgBox("PO is successfully canceled")
                    Cari_PO()
                End If
            End If
        End If
    End Sub
#End Region


#Region "Edit PO"
    ''' <summary>
    ''' Editing is refused when the PO does not exist, is canceled, or has any line with a received
    ''' quantity. Otherwise the entry panel switches to edit mode: ButtonUbah and ButtonBatal are
    ''' shown, ButtonMasuk and ButtonHapus are hidden, and LabelEdit is shown. The header fields are
    ''' then filled from rs1.
    ''' </summary>
    Private Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click
        If TextPOID.Text = "" Then
            ShowMsgBox("Please select the data")
        Else
            query = "SELECT PO.*, Nama FROM PO LEFT JOIN Supplier ON PO.Supplier_ID = Supplier.Supplier_ID WHERE PO_ID = ? "
            rs1 = Open_Query(conn, query, TextPOID.Text)
            If rs1.EOF Then
                WarningMsgBox("PO " + TextPOID.Text + " not found")
                Exit Sub
            End If
            If IA(rs1("StatusBatal").Value) = 1 Then
                WarningMsgBox("PO " + TextPOID.Text + " cannot be changed because it's canceled")
                Exit Sub
            End If

            query = "select * from podetail where jumlahdatang > 0 and po_id = ? "
            rs2 = Open_Query(conn, query, TextPOID.Text)
            If Not rs2.EOF Then
                WarningMsgBox("PO " + TextPOID.Text + " cannot be changed, because item is(are) already received")
            Else
                ButtonBuat_Click(sender, e)
                ' Lines left in the entry grid for a new PO would be saved into this one.
                Clear_Data()
                ButtonUbah.Visible = True
                ButtonBatal.Visible = True
                LabelEdit.Visible = True
                ButtonMasuk.Visible = False
                ButtonHapus.Visible = False

                ' TextNomorPO keeps the existing id, so ButtonUbah_Click deletes and rewrites this
                ' same PO.
                TextNomorPO.Text = TextPOID.Text
                ComboDari.Text = rs1("Nama").Value

                ' The header values are read from rs1 before Fill_Datagrid_Edit reassigns rs1 to
                ' the detail lines.
                DateTanggal.Value = rs1("Tanggal").Value
                TextCatatan.Text = rs1("Keterangan").Value

                Fill_Datagrid_Edit(TextPOID.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds one tCust row per stored line, in detail-id order, filling name, formatted qty and
    ''' price, unit and group. Kode is left empty. Totals are computed once all rows are in.
    ''' </summary>
    Sub Fill_Datagrid_Edit(ByVal poid As String)
        Dim rowr As DataRow

        'Fill Grid
        query = "SELECT Barcode, Nama, Grup, Jumlah, P.Unit, Harga FROM POdetail AS P LEFT JOIN MasterBarang AS B ON P.BarangMaster_ID = B.MasterBarang_ID WHERE P.PO_ID = ? ORDER BY PODETAIL_ID "
        rs1 = Open_Query(conn, query, TextPOID.Text)

        Do While Not rs1.EOF
            rowr = tCust.NewRow
            rowr("Nama") = rs1("Nama").Value
            rowr("Jumlah") = Angka(IA(rs1("Jumlah").Value))
            rowr("Harga") = Angka(IA(rs1("Harga").Value))
            rowr("Satuan") = rs1("Unit").Value
            rowr("Group") = rs1("Grup").Value
            tCust.Rows.Add(rowr)
            rs1.Move(1)
        Loop

        Hitung_Total()
    End Sub

    ''' <summary>
    ''' Edits only after Check_Value passes. inTrans tells the handler whether a rollback is due:
    ''' set right after BeginTrans, cleared after CommitTrans. The log entry and form reset run only
    ''' after a commit.
    ''' </summary>
    Private Sub ButtonUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUbah.Click
        If Check_Value() Then
            Dim inTrans As Boolean = False
            Try
                Dim action As String = "Editing PO"
                query = "select PO_id from po where po_id = ? "
                rs = Open_Query(conn, query, TextNomorPO.Text)
                ' An edit replaces the PO rather than updating it. The header and all detail lines
                ' are deleted, then Insert_Value writes them again under the same number held in
                ' TextNomorPO, in one transaction.
                conn.BeginTrans() : inTrans = True
                query = "DELETE FROM PO WHERE PO_ID = ? "
                Execute_Query(conn, query, TextNomorPO.Text)

                query = "DELETE FROM PODetail WHERE PO_ID = ? "
                Execute_Query(conn, query, TextNomorPO.Text)

                Insert_Value()
                conn.CommitTrans() : inTrans = False

                Insert_Log(conn, action, FormMain.userLevel.nama, "PO", TextNomorPO.Text)

                ' Leaves edit mode and returns to the list panel before a fresh number is shown
                ' for the next new PO.
                ButtonBatal_Click(sender, e)
                TextNomorPO.Text = Generate_Nomor(conn, DateTanggal.Value, "PO", "O")

                ShowMsgBox("PO is successfully updated")
            Catch ex As Exception
                If inTrans Then conn.RollbackTrans()
                WarningMsgBox("Error when updating PO data. " + ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Drops the edit: the grid and header are cleared, a new number is generated, the new-PO
    ''' buttons are restored, and the list panel is shown.
    ''' </summary>
    Private Sub ButtonBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatal.Click
        Clear_Data()
        TextNomorPO.Text = Generate_Nomor(conn, DateTanggal.Value, "PO", "O")
        LabelEdit.Visible = False
        ButtonUbah.Visible = False
        ButtonBatal.Visible = False
        ButtonMasuk.Visible = True
        ButtonHapus.Visible = True
        ButtonLihat_Click(sender, e)
    End Sub

#End Region

    Private Sub ButtonCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCetak.Click
        ' Printing needs a PO selected in the list.
        If TextPOID.Text = "" Then
            ShowMsgBox("Please select the data")
        Else
            Print(TextPOID.Text)
        End If
    End Sub

    ''' <summary>
    ''' Clears the Print table on conn_temp and adds one row per PO line: name and unit as
    ''' parameters, fixed empty and zero fillers, and the quantity last, by position. The PO header
    ''' is then checked; if it is missing, the cursor is reset and the method stops. Report
    ''' parameters are set for ID, USER, TANGGAL and an empty KUNCI, and then for Supplier, Alamat
    ''' and Term, which are blank when the supplier is not found. Finally PanelPrint is shown with
    ''' the report.
    ''' </summary>
    Sub Print(ByVal id As String)
        Dim rsPrint, rsPO As New ADODB.Recordset

        Me.Cursor = Cursors.WaitCursor

        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        query = "SELECT Barcode, Nama, P.Unit, Jumlah FROM POdetail AS P LEFT JOIN MasterBarang AS B ON P.BarangMaster_ID = B.MasterBarang_ID WHERE P.PO_ID = ? ORDER BY PODETAIL_ID "
        rsPrint = Open_Query(conn, query, id)

        Do While Not rsPrint.EOF
            query = "INSERT INTO Print VALUES (?,?"
            query &= ",'" & "','','','','','','','','','','','',"
            query &= "0,0,0,0,0,"
            query &= IA(rsPrint("Jumlah").Value)
            query &= ")"
            Execute_Query(conn_temp, query, IP(rsPrint("Nama").Value), IP(rsPrint("Unit").Value))

            rsPrint.Move(1)
        Loop
        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rsPrint, query)

        'Open Report Queries
        query = "SELECT * FROM PO WHERE PO_ID = ? "
        rsPO = Open_Query(conn, query, id)
        If rsPO.EOF Then
            Me.Cursor = Cursors.Default
            ShowMsgBox("Data not found")
            Exit Sub
        End If

        cc = New ReportPO
        Dim boolVariable As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim parameterFields As New CrystalDecisions.Shared.ParameterValues
        boolVariable.Value = id
        parameterFields.Add(boolVariable)
        cc.DataDefinition.ParameterFields("ID").ApplyCurrentValues(parameterFields)

        boolVariable.Value = FormMain.userLevel.nama
        parameterFields.Add(boolVariable)
        cc.DataDefinition.ParameterFields("USER").ApplyCurrentValues(parameterFields)

        boolVariable.Value = rsPO("TANGGAL").Value
        parameterFields.Add(boolVariable)
        cc.DataDefinition.ParameterFields("TANGGAL").ApplyCurrentValues(parameterFields)

        boolVariable.Value = ""
        parameterFields.Add(boolVariable)
        cc.DataDefinition.ParameterFields("KUNCI").ApplyCurrentValues(parameterFields)

        query = "select * from supplier where supplier_id = ? "
        rs2 = Open_Query(conn, query, IP(rsPO("supplier_id").Value))
        If Not rs2.EOF Then
            boolVariable.Value = rs2("nama").Value
            parameterFields.Add(boolVariable)
            cc.DataDefinition.ParameterFields("Supplier").ApplyCurrentValues(parameterFields)

            boolVariable.Value = IP(rs2("alamat1").Value)
            parameterFields.Add(boolVariable)
            cc.DataDefinition.ParameterFields("Alamat").ApplyCurrentValues(parameterFields)

            ' Term is the supplier's TOC value followed by the text " MINGGU".
            boolVariable.Value = rs2("TOC").Value & " MINGGU"
            parameterFields.Add(boolVariable)
            cc.DataDefinition.ParameterFields("Term").ApplyCurrentValues(parameterFields)
        Else
            boolVariable.Value = ""
            parameterFields.Add(boolVariable)
            cc.DataDefinition.ParameterFields("Supplier").ApplyCurrentValues(parameterFields)

            boolVariable.Value = ""
            parameterFields.Add(boolVariable)
            cc.DataDefinition.ParameterFields("Alamat").ApplyCurrentValues(parameterFields)

            boolVariable.Value = ""
            parameterFields.Add(boolVariable)
            cc.DataDefinition.ParameterFields("Term").ApplyCurrentValues(parameterFields)
        End If

        Cetak_Panel()

        CRViewer2.Set_Connection(conn, id, "PO", cc)
        CRViewer2.ReportSource = cc
        CRViewer2.Zoom(1)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Binds each value, in the order given, to the ? placeholders as an input adVarWChar
    ''' parameter. Nothing and DBNull become "". The size is the text length with a floor of 1, so
    ''' "ABC" gets 3 and "" gets 1.
    ''' </summary>
    Private Function Build_Command(ByVal cn As ADODB.Connection, ByVal sql As String, ByVal values() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandText = sql
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        For Each v As Object In values
            Dim s As String = If(v Is Nothing OrElse IsDBNull(v), "", CStr(v))
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, s.Length), s))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' Returns a client-side, static, read-only recordset, so callers can test EOF and Move through
    ''' the rows.
    ''' </summary>
    Private Function Open_Query(ByVal cn As ADODB.Connection, ByVal sql As String, ByVal ParamArray values() As Object) As ADODB.Recordset
        Dim cmd As ADODB.Command = Build_Command(cn, sql, values)
        Dim rsOut As New ADODB.Recordset
        rsOut.CursorLocation = ADODB.CursorLocationEnum.adUseClient
        rsOut.Open(cmd, , ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Return rsOut
    End Function

    ''' <summary>
    ''' Runs a statement that returns no rows, with the same positional binding as Open_Query.
    ''' </summary>
    Private Sub Execute_Query(ByVal cn As ADODB.Connection, ByVal sql As String, ByVal ParamArray values() As Object)
        Dim cmd As ADODB.Command = Build_Command(cn, sql, values)
        cmd.Execute()
    End Sub

    ''' <summary>
    ''' Looks for a printer paper size named "A4 1/2" and uses its raw kind for the report, which
    ''' stays 0 when there is no such size. It then prints one uncollated copy of all pages (start
    ''' and end page 0) and also calls the viewer's PrintReport.
    ''' </summary>
    Private Sub ButtonP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonP.Click
        Dim pd As New PrintDocument()

        'See if our printer has the custom size set up
        Dim paperIndex As Integer
        Dim paperkind As Integer

        ' With no printer installed the paper list cannot be read, and paperkind stays 0.
        Try
            For paperIndex = 0 To pd.PrinterSettings.PaperSizes.Count - 1
                ' The printer's paper sizes are searched for one named "A4 1/2", and its raw kind
                ' is taken. If no size has that name, paperkind stays 0.
                If pd.PrinterSettings.PaperSizes(paperIndex).PaperName = "A4 1/2" Then
                    'OK, the printer has the custom size set up
                    'Now determine its internal type number
                    paperkind = pd.PrinterSettings.PaperSizes(paperIndex).RawKind
                    Exit For
                End If
            Next
        Catch ex As InvalidPrinterException
        End Try

        ' cc starts as a plain Object and becomes a ReportPO only after Print, so the check stops
        ' here until a report has been shown.
        If Not TypeOf cc Is ReportPO Then
            ShowMsgBox("Please select data")
            Exit Sub
        End If

        cc.PrintOptions.PaperSize = CType(paperkind, CrystalDecisions.Shared.PaperSize)

        cc.PrintToPrinter(1, False, 0, 0)
        CRViewer2.PrintReport()
    End Sub

End Class
