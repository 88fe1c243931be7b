Imports System.Data.SqlClient
''' <summary>
''' Recipe maintenance form with two panels. The create panel edits one recipe in a grid bound to
''' tCust. The list panel shows saved recipes from RESEP and, for the clicked one, its RESEPDETAIL
''' lines.
''' </summary>
Public Class FormResep

    ''' <summary>
    ''' Kept so that FormCariBarang, opened from the grid, can be given the same main form.
    ''' </summary>
    Public formMain As FormMain
    ''' <summary>
    ''' Copied from formMain in the constructor. Every ADODB query here and the
    ''' BeginTrans/CommitTrans pairs in the save handlers go through it.
    ''' </summary>
    Public conn As ADODB.Connection

    ''' <summary>
    ''' conn is assigned before InitializeComponent, so it is already set when the Load handler runs
    ''' Set_DataGrid and Add_Combo.
    ''' </summary>
    Public Sub New(ByVal frmMain As FormMain)
        formMain = frmMain
        conn = formMain.conn
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Replaced in Set_DataGrid by a DataSet named "Resep", which holds tCust as the grid's data
    ''' source.
    ''' </summary>
    Public DataSet As New DataSet
    ''' <summary>
    ''' Editable recipe lines, with columns Barang, Type, Jumlah and Unit. Fill_Datagrid_Edit writes
    ''' to it directly, and the other methods reach it through the grid's CurrencyManager.
    ''' </summary>
    Public tCust As DataTable = New DataTable
    Dim query As String
    ''' <summary>
    ''' Set to False by nametxt_KeyDown after Backspace, Delete or Space, so the next ComboResep
    ''' text change skips autocomplete. That handler then sets it back to True.
    ''' </summary>
    Dim keychange As Boolean
    Dim ds As DataSet = New DataSet
    Dim adap As New SqlDataAdapter
    Dim DataTable As New Windows.Forms.DataGridTableStyle

    Dim adapProgram As New SqlDataAdapter
    Dim adapProgramDetail As New SqlDataAdapter
    Dim dsProgram As New DataSet
    Dim dsProgramDetail As New DataSet
    ''' <summary>
    ''' Shared recordset used by Add_Combo and Fill_Datagrid_Edit. Each SQLCommand call reloads it.
    ''' </summary>
    Dim rs As New ADODB.Recordset
    Dim rs1 As New ADODB.Recordset
    ''' <summary>
    ''' Kept as a field because its item list is rebuilt for each row in
    ''' DataGridResep_CurrentCellChanged.
    ''' </summary>
    Private ComboTextCol_Unit As DataGridComboBoxColumn

    ''' <summary>
    ''' 0 means the current row's Barang has not been matched to an active item, so the search
    ''' dialog opens on the next cell change. 1 means it was matched or the dialog was already
    ''' shown.
    ''' </summary>
    Dim StatusBuka As Integer = 0

    ''' <summary>
    ''' The grid is built before the recipe combo. Any failure in either shows the full exception
    ''' text and closes the form.
    ''' </summary>
    Private Sub FormResep_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Set_DataGrid()
            Add_Combo()
            CBActive.Text = "YES"
        Catch ex As Exception
            WarningMsgBox(ex.ToString)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' F1 and F2 switch between the create and list panels from any control. Only these two keys
    ''' return True and are treated as handled.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim processed As Boolean = False
        Select Case keyData
            Case Keys.F1 : processed = True : Buat_Panel()
            Case Keys.F2 : processed = True : Lihat_Panel()
        End Select
        Return processed
    End Function
    ''' <summary>
    ''' Shows the create panel, marks its button black-on-white-inverted as the active tab, and puts
    ''' focus on the recipe name.
    ''' </summary>
    Public Sub Buat_Panel()
        PanelBuat.Visible = True
        PanelLihat.Visible = False
        ButtonBuat.BackColor = Color.Black
        ButtonBuat.ForeColor = Color.White
        ButtonLihat.BackColor = Color.White
        ButtonLihat.ForeColor = Color.Silver

        ComboResep.Select()
    End Sub
    ''' <summary>
    ''' Cari_PO runs before the panel is shown, so the list reflects any recipe saved since it was
    ''' last opened.
    ''' </summary>
    Public Sub Lihat_Panel()
        Cari_PO()
        PanelBuat.Visible = False
        PanelLihat.Visible = True
        ButtonBuat.BackColor = Color.White
        ButtonBuat.ForeColor = Color.Silver
        ButtonLihat.BackColor = Color.Black
        ButtonLihat.ForeColor = Color.White

        DataGridResepLihat.Select()
    End Sub
    ''' <summary>
    ''' Only active items flagged STATUSRESEP = 1 are offered as recipe names. The loop moves one
    ''' record at a time until EOF.
    ''' </summary>
    Public Sub Add_Combo()
        query = "SELECT NAMA FROM MASTERBARANG WHERE STATUSRESEP = 1 AND STATUSAKTIF = 1"
        SQLCommand(conn, rs, query)
        ComboResep.Items.Clear()
        Do While Not rs.EOF = True
            ComboResep.Items.Add(rs("Nama").Value)
            rs.Move(1)
        Loop
    End Sub
    Private Sub ButtonBuat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBuat.Click
        Buat_Panel()
    End Sub

    ''' <summary>
    ''' The table columns and the column styles are added in the same order, so grid column 0 is
    ''' Barang, 1 Type, 2 Jumlah and 3 Unit. DataGridResep_CurrentCellChanged and Check_Value depend
    ''' on these indexes.
    ''' </summary>
    Public Sub Set_DataGrid()
        DataSet = New DataSet("Resep")
        tCust = New DataTable("Resep")

        Dim column As New DataColumn("Barang")
        tCust.Columns.Add(column)
        column = New DataColumn("Type")
        tCust.Columns.Add(column)
        column = New DataColumn("Jumlah")
        tCust.Columns.Add(column)

        Dim ComboTextCol1, ComboTextCol2 As DataGridComboBoxColumn
        column = New DataColumn("Unit")
        tCust.Columns.Add(column)


        DataSet.Tables.Add(tCust)
        ' The table style below uses MappingName "Resep", which must equal this table name for the
        ' grid to use it.
        DataGridResep.SetDataBinding(DataSet, "Resep")

        Dim DataTableStyle As New Windows.Forms.DataGridTableStyle
        DataTableStyle.MappingName = "Resep"
        Set_Color_Grid(DataTableStyle)
        DataTableStyle.PreferredRowHeight = 28
        Dim rs As New ADODB.Recordset
        ' The Barang column uses DropDown style and lists every active item, so a name outside the
        ' list can be typed. DataGridResep_CurrentCellChanged then resolves that name through the
        ' search dialog.
        ComboTextCol1 = New DataGridComboBoxColumn(conn, 3)
        Set_TextCol(ComboTextCol1, "Barang", "ITEM(s)", 280, 1)
        DataTableStyle.GridColumnStyles.Add(ComboTextCol1)
        ComboTextCol1.ColumnComboBox.Items.Clear()
        query = "SELECT NAMA FROM MASTERBARANG WHERE STATUSAKTIF = 1"
        SQLCommand(conn, rs, query)
        Do While Not rs.EOF = True
            ComboTextCol1.ColumnComboBox.Items.Add(rs("Nama").Value)
            rs.Move(1)
        Loop
        ComboTextCol1.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDown

        ' DropDownList restricts Type to the two values added below.
        ComboTextCol2 = New DataGridComboBoxColumn(conn, -1)
        Set_TextCol(ComboTextCol2, "Type", "TYPE", 50, 1)
        DataTableStyle.GridColumnStyles.Add(ComboTextCol2)
        ComboTextCol2.ColumnComboBox.Items.Clear()
        ComboTextCol2.ColumnComboBox.Items.Add("BB")
        ComboTextCol2.ColumnComboBox.Items.Add("BJ")
        ComboTextCol2.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDownList


        Dim TextColDelivery4 As New DataGridTextBoxColumn
        Set_TextCol(TextColDelivery4, "Jumlah", "QTY", 135, 0)
        DataTableStyle.GridColumnStyles.Add(TextColDelivery4)

        ' Left empty here because the valid units depend on each row's item.
        ' DataGridResep_CurrentCellChanged fills it when Jumlah or Unit is entered.
        ComboTextCol_Unit = New DataGridComboBoxColumn(conn, -1)
        Set_TextCol(ComboTextCol_Unit, "Unit", "Unit", 80, 1)
        DataTableStyle.GridColumnStyles.Add(ComboTextCol_Unit)
        ComboTextCol_Unit.ColumnComboBox.Items.Clear()
        ComboTextCol_Unit.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDownList

        ' Sorting is off, so rows stay in entry order. Insert_Value writes rows in view order, and
        ' Fill_Datagrid_Edit reloads them by ascending RESEPDETAIL_ID.
        DataTableStyle.AllowSorting = False
        DataGridResep.TableStyles.Add(DataTableStyle)
    End Sub
    ''' <summary>
    ''' A nulltext flag of 0 marks a numeric column: its empty cells show "0" (the Integer converted
    ''' to text) and it is right-aligned. Any other value gives blank null text and left alignment.
    ''' For example, QTY passes 0, so a new row shows 0 in that cell.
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
    ''' Runs on every cell move. Entering column 1 checks that the typed Barang is an active item
    ''' and opens FormCariBarang if it is not. Entering column 2 or 3 reloads the Unit list for that
    ''' row. Exceptions are swallowed, so a failed lookup leaves the row as it is.
    ''' </summary>
    Private Sub DataGridResep_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridResep.CurrentCellChanged
        Try
            Dim rs As New ADODB.Recordset
            Dim BindMe As CurrencyManager = CType(Me.BindingContext.Item(DataGridResep.DataSource, DataGridResep.DataMember), CurrencyManager)
            Dim dv As DataView = CType(BindMe.List, DataView)
            ' Position is -1 when the grid has no rows, and dv.Item would fail without this check.
            If BindMe.Position = -1 Then Exit Sub
            Dim dr As DataRow = dv.Item(BindMe.Position).Row

            ' The check runs when the cursor lands on Type, which normally means it has just left
            ' Barang. Single quotes are doubled so that a name containing an apostrophe stays
            ' inside the SQL literal.
            If DataGridResep.CurrentCell.ColumnNumber = 1 Then
                query = "SELECT NAMA FROM MASTERBARANG WHERE STATUSAKTIF = 1 AND NAMA = '" + Replace(dv.Item(BindMe.Position).Row("Barang").ToString, "'", "''") + "'"
                SQLCommand(conn, rs, query)
                If rs.EOF Then
                    StatusBuka = 0
                Else
                    StatusBuka = 1
                End If
            End If

            ' StatusBuka keeps its last value when the column is not 1. Because it starts at 0,
            ' the dialog also opens on the first cell change after the form loads.
            If StatusBuka = 0 Then
                Dim myform As New FormCariBarang(formMain, IP(dr("Barang").ToString), 1)
                myform.LabelJudul.Text = "Recipe"
                myform.TextBarang.Text = IP(dv.Item(BindMe.Position).Row("Barang").ToString)
                myform.ShowDialog()
                ' Set to 1 even if the user picks nothing, so closing the dialog does not reopen
                ' it on the next cell move.
                StatusBuka = 1
                ' An empty returnBarang means no item was chosen, and the typed text stays in the
                ' row.
                If Not myform.returnBarang = "" Then
                    dr("Barang") = myform.returnBarang
                    query = "SELECT MASTERBARANG_ID, NAMA, NAMALAIN, grup, SUBGRUP, BARCODE, SATUAN, STATUSPAKET, STATUSINVENTORY, STATUSOPENITEM, STATUSRESEP FROM MASTERBARANG WHERE STATUSAKTIF = 1"
                    SQLCommand(conn, rs1, query)
                End If
            End If

            ' The unit list is the UNION of Unit1 and Unit2 from ConversiBarang plus the item's
            ' own SATUAN. UNION drops duplicates and the list is sorted. For example, an item with
            ' SATUAN PCS and a PCS-to-BOX conversion gets BOX, PCS.
            If DataGridResep.CurrentCell.ColumnNumber > 1 Then
                ComboTextCol_Unit.ColumnComboBox.Items.Clear()
                If IP(dv.Item(BindMe.Position).Row("BARANG")) <> "" Then
                    query = "(SELECT DISTINCT Unit1 Unit FROM ConversiBarang LEFT JOIN MasterBarang ON ConversiBarang.MasterBarang_ID = MasterBarang.MasterBarang_ID WHERE NAMA = '" & IP(dv.Item(BindMe.Position).Row("BARANG")) & "' )"
                    query = query + "UNION "
                    query = query & "(SELECT DISTINCT Unit2 Unit FROM ConversiBarang LEFT JOIN MasterBarang ON ConversiBarang.MasterBarang_ID = MasterBarang.MasterBarang_ID WHERE NAMA = '" & IP(dv.Item(BindMe.Position).Row("BARANG")) & "' )"
                    query = query + "UNION "
                    query = query & "(SELECT SATUAN Unit FROM MASTERBARANG WHERE NAMA = '" & IP(dv.Item(BindMe.Position).Row("BARANG")) & "' )"
                    query = query + "ORDER BY Unit "
                    SQLCommand(conn, rs, query)
                    Do While Not rs.EOF = True
                        ComboTextCol_Unit.ColumnComboBox.Items.Add(rs(0).Value)
                        rs.Move(1)
                    Loop
                    ' A unit the user already chose is kept. Only an empty Unit is defaulted to
                    ' the item's SATUAN.
                    If IP(dv.Item(BindMe.Position).Row("UNIT")) = "" Then
                        query = "SELECT SATUAN FROM MASTERBARANG WHERE NAMA = '" & IP(dv.Item(BindMe.Position).Row("BARANG")) & "'"
                        SQLCommand(conn, rs, query)
                        If rs.EOF = False Then
                            dv.Item(BindMe.Position).Row("UNIT") = rs("SATUAN").Value
                        End If
                    End If
                End If
            End If
            ' Only validates Jumlah and warns. Its Boolean result is ignored here.
            Hitung_Total()

        Catch ex As Exception

        End Try
    End Sub
    Private Sub DataGridResep_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridResep.MouseWheel
        DataGridResep.Select()
    End Sub
    Private Sub TextNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then DataGridResep.Select()
    End Sub
    ''' <summary>
    ''' Rows are removed from the last index down to 0, so removing one does not shift the indexes
    ''' still to be visited. Counting upward would skip every other row.
    ''' </summary>
    Public Sub Clear_Data()
        ComboResep.Text = ""
        Dim BindMe As CurrencyManager = CType(Me.BindingContext.Item(DataGridResep.DataSource, DataGridResep.DataMember), CurrencyManager)
        Dim dv As DataView = CType(BindMe.List, DataView)
        For i As Integer = BindMe.Count - 1 To 0 Step -1
            BindMe.RemoveAt(i)
        Next i
    End Sub
    Private Sub ButtonHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHapus.Click
        Clear_Data()
    End Sub
    ''' <summary>
    ''' Requires a recipe name, then checks each row's column 2 (Jumlah): it must be non-empty and
    ''' numeric after IA. On the first bad row it warns, selects the row and scrolls to it. A grid
    ''' with no rows passes.
    ''' </summary>
    Public Function Check_Value() As Boolean
        If ComboResep.Text = "" Then
            WarningMsgBox("Please input a name")
            Call ComboResep.Select()
            Return False
        End If
        Dim rs As New ADODB.Recordset
        Dim BindMe As CurrencyManager = CType(Me.BindingContext.Item(DataGridResep.DataSource, DataGridResep.DataMember), CurrencyManager)
        Dim dv As DataView = CType(BindMe.List, DataView)
        For i As Integer = 0 To BindMe.Count - 1
            Dim nama As String = dv.Item(i).Row.Item(2).ToString
            If nama = "" Then
                WarningMsgBox("Jumlah can not empty")
                DataGridResep.Select(i)
                DataGridResep.ScrollToRow(i)
                Return False
            End If
            If Not IsNumeric(IA(nama)) Then
                WarningMsgBox("Jumlah is not a valid format")
                DataGridResep.Select(i)
                DataGridResep.ScrollToRow(i)
                Return False
            End If
        Next i
        Return True
    End Function
    ''' <summary>
    ''' The ID is written to TextNomorPO before the transaction because Insert_Value reads it for
    ''' both header and detail inserts. inTrans makes the rollback happen only after BeginTrans
    ''' succeeded and before CommitTrans finished. After success the next ID is shown for the
    ''' following recipe.
    ''' </summary>
    Private Sub ButtonMasuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMasuk.Click
        If Check_Value() Then
            Dim inTrans As Boolean = False
            Try
                TextNomorPO.Text = Generate_ID(conn, "Resep")
                conn.BeginTrans() : inTrans = True
                Insert_Value()
                conn.CommitTrans() : inTrans = False
                Clear_Data()
                TextNomorPO.Text = Generate_ID(conn, "Resep")
                ShowMsgBox("Recipe successfully input")
            Catch ex As Exception
                If inTrans Then conn.RollbackTrans()
                WarningMsgBox("Error while input recipe. " + ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Expects the caller to have started a transaction on conn. Every failure here throws, so the
    ''' caller rolls back the header together with any details already written. Inserts use
    ''' positional VALUES, so their order must match the RESEP and RESEPDETAIL column order.
    ''' </summary>
    Public Sub Insert_Value()
        Dim barangid As String, unitid As String
        Dim jumlah As Double
        Dim rs As New ADODB.Recordset
        Dim rs11 As New ADODB.Recordset

        '     SELECTING BARANG INTO      '
        query = "SELECT MASTERBARANG_ID FROM MASTERBARANG WHERE NAMA = '" & IP(ComboResep.Text) & "'"
        SQLCommand(conn, rs, query)
        ' The recipe name must match a MASTERBARANG NAMA exactly. Otherwise focus returns to the
        ' name box and the save is aborted.
        If rs.EOF Then
            ComboResep.Select() : Throw New Exception("Item not found")
        End If
        barangid = rs("MasterBarang_ID").Value

        '           INSERTING RESEP        '
        query = "INSERT INTO RESEP VALUES ('" + TextNomorPO.Text + "','" + barangid + "')"
        conn.Execute(query)

        '               INSERTING RESEPDETAIL

        Dim BindMe As CurrencyManager = CType(Me.BindingContext.Item(DataGridResep.DataSource, DataGridResep.DataMember), CurrencyManager)
        Dim dv As DataView = CType(BindMe.List, DataView)

        ' Each grid row in view order becomes one RESEPDETAIL row, with a new detail ID from
        ' Generate_DetailID and the header ID from TextNomorPO.
        For i As Integer = 0 To BindMe.Count - 1
            Dim dr As DataRow = dv.Item(i).Row
            Dim barang As String = IP(dr("Barang").ToString)
            Dim tipe As String = IP(dr("Type").ToString)
            jumlah = IA(dr("Jumlah").ToString)
            unitid = IP(dr("Unit").ToString)

            '     SELECTING BARANG FROM      '
            query = "SELECT MASTERBARANG_ID FROM MASTERBARANG WHERE NAMA = '" & IP(barang) & "'"
            SQLCommand(conn, rs, query)
            ' One unknown item aborts the remaining rows, and the caller's rollback removes the
            ' header as well.
            If rs.EOF Then Throw New Exception("Item " & barang & " not found")
            barangid = rs("MasterBarang_ID").Value

            '   INSERTING RESEPDETAIL      '
            query = "INSERT INTO RESEPDETAIL VALUES (" + CStr(Generate_DetailID(conn, "RESEPDETAIL")) + ", '" + barangid + "','" + tipe + "'," + CStr(jumlah) + ",'" + unitid + "',1, '" + TextNomorPO.Text + "')"
            conn.Execute(query)

        Next i
    End Sub
    ''' <summary>
    ''' Validation only; despite its name it sums nothing. It flags the first row whose Jumlah is
    ''' non-empty and not numeric, so an empty Jumlah passes here though Check_Value rejects it. On
    ''' an exception it falls out of the Try and returns the default False.
    ''' </summary>
    Private Function Hitung_Total() As Boolean
        Try
            Dim BindMe As CurrencyManager = CType(Me.BindingContext.Item(DataGridResep.DataSource, DataGridResep.DataMember), CurrencyManager)
            Dim dv As DataView = CType(BindMe.List, DataView)

            Dim index As Integer = 0
            Dim total As Double = 0
            Do While index < BindMe.Count
                Dim dr As DataRow = dv.Item(index).Row
                If Not IsNumeric(IA(dr("Jumlah").ToString)) And Not dr("Jumlah").ToString = "" Then
                    WarningMsgBox("Jumlah harus dalam angka")
                    DataGridResep.Select(index)
                    DataGridResep.ScrollToRow(index)
                    Return False
                End If
                index += 1
            Loop
            Return True
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' Autocomplete: it tries an exact LIKE match first, then a prefix match with a trailing %,
    ''' taking the first name alphabetically. The text is replaced by the full name with the added
    ''' characters selected, so further typing overwrites them. For example, typing "Ro" that finds
    ''' "Roti Manis" sets SelectionStart 2 and selects the remaining 8 characters.
    ''' </summary>
    Private Sub ComboResep_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboResep.TextChanged
        Dim rs As New ADODB.Recordset
        If keychange = True Then
            Dim nama As String
            If ComboResep.Text = "" Then Exit Sub
            nama = ComboResep.Text
            query = "SELECT TOP 1 NAMA FROM MASTERBARANG WHERE NAMA Like '" & IP(nama) & "' AND " & "STATUSRESEP = 1 AND STATUSAKTIF = 1 ORDER BY NAMA "
            SQLCommand(conn, rs, query)
            If rs.EOF Then
                query = "SELECT TOP 1 NAMA FROM MASTERBARANG WHERE NAMA Like '" & IP(nama) & "%' AND " & "STATUSRESEP = 1 AND STATUSAKTIF = 1 ORDER BY NAMA "
                SQLCommand(conn, rs, query)
            End If
            If Not rs.EOF Then
                ' Setting Text raises TextChanged again inside this call. That inner call finds an
                ' exact match, and the selection set below runs after it returns.
                ComboResep.Text = rs("NAMA").Value
                ComboResep.SelectionStart = Len(nama)
                ComboResep.SelectionLength = Len(ComboResep.Text)
            End If
        Else
            ' Skips autocomplete for this one change after Backspace, Delete or Space, so removed
            ' characters are not filled back in at once, then re-arms it.
            keychange = True
        End If
    End Sub

    Private Sub ButtonLihat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLihat.Click
        Lihat_Panel()
    End Sub
    ''' <summary>
    ''' Each keystroke in the search box re-queries the list.
    ''' </summary>
    Private Sub TextCari_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextCari.TextChanged
        Cari_PO()
    End Sub
    Private Sub CBActive_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBActive.SelectedIndexChanged
        Cari_PO()
    End Sub
    Private Sub DateTimePicker1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Cari_PO()
    End Sub
    ''' <summary>
    ''' The list joins RESEP with MASTERBARANG. It optionally filters by a name containing TextCari
    ''' and by StatusAktif, where a blank CBActive applies no status filter. TextPOID is cleared, so
    ''' Edit, Repeat and Delete need a new selection after each refresh.
    ''' </summary>
    Public Sub Cari_PO()
        TextPOID.Text = ""
        dsProgram.Clear()
        dsProgramDetail.Clear()
        query = "SELECT RESEP_ID 'ID', R.MASTERBARANG_ID, NAMA 'NAME' FROM RESEP R, MASTERBARANG M WHERE R.MASTERBARANG_ID = M.MASTERBARANG_ID "
        If TextCari.Text <> "" Then query = query & ("AND " + "NAMA LIKE '%" & IP(TextCari.Text) & "%' ")
        If CBActive.Text <> "" Then
            If CBActive.Text = "YES" Then
                query = query + "AND StatusAktif = 1 "
            Else
                query = query + "AND StatusAktif = 0 "
            End If
        End If
        query = query + "ORDER BY NAMA"
        Enable_Grid(query)
    End Sub
    ''' <summary>
    ''' Fills the list through a SqlDataAdapter on myConn rather than the ADODB conn. The column
    ''' styles are created when the style is added to the bound grid, so the width settings must
    ''' come after the Add call. Width 0 hides MASTERBARANG_ID.
    ''' </summary>
    Sub Enable_Grid(ByVal query As String)
        ' Menampilkan data - data DataGrid PO Lihat
        dsProgram.Clear()
        DataGridResepLihat.TableStyles.Clear()
        adapProgram = New SqlDataAdapter(query, myConn)
        adapProgram.Fill(dsProgram, "Table_PO")
        DataGridResepLihat.DataSource = dsProgram
        DataGridResepLihat.DataMember = "Table_PO"
        Dim DataTableStyle As New DataGridTableStyle
        DataTableStyle.MappingName = "Table_PO"
        DataGridResepLihat.TableStyles.Add(DataTableStyle)
        Set_Color_Grid(DataTableStyle)
        DataTableStyle.GridColumnStyles.Item(0).Width = 100
        DataTableStyle.GridColumnStyles.Item(1).Width = 0
        DataTableStyle.GridColumnStyles.Item(2).Width = 280
    End Sub
    ''' <summary>
    ''' Column 0 of the current row is the RESEP_ID. It is stored in TextPOID, which the detail,
    ''' edit, repeat and delete actions all read. Errors, such as clicking an empty list, are
    ''' ignored.
    ''' </summary>
    Private Sub DataGridResepLihat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridResepLihat.Click
        Try
            Dim BindMe As CurrencyManager = CType(Me.BindingContext.Item(DataGridResepLihat.DataSource, DataGridResepLihat.DataMember), CurrencyManager)
            Dim dr As DataRow
            Dim dv As DataView = CType(BindMe.List, DataView)
            dr = dv.Item(BindMe.Position).Row
            TextPOID.Text = dr.Item(0).ToString
            Fill_LihatGrid()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' A hit test makes a click anywhere in a cell move the current row there before the details
    ''' load. Clicks on headers or empty space do nothing.
    ''' </summary>
    Private Sub DataGridResepLihat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridResepLihat.MouseUp
        Dim CurrentCell As New Point(e.X, e.Y)
        Dim hti As DataGrid.HitTestInfo = DataGridResepLihat.HitTest(CurrentCell)
        If hti.Type = DataGrid.HitTestType.Cell Then
            DataGridResepLihat.CurrentCell = New DataGridCell(hti.Row, hti.Column)
            DataGridResepLihat.Select(hti.Row)
            DataGridResepLihat_Click(sender, e)
        End If
    End Sub
    Private Sub DataGridResepLihat_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridResepLihat.MouseWheel
        DataGridResepLihat.Select()
    End Sub
    ''' <summary>
    ''' Details are shown newest first by RESEPDETAIL_ID. Column 0 holds the item ID and is hidden
    ''' with width 0, and QTY is right-aligned.
    ''' </summary>
    Public Sub Fill_LihatGrid()
        ' Menampilkan data - data DataGrid PO Lihat Detail
        query = "SELECT R.MASTERBARANG_ID, NAMA 'ITEM(s)', TYPE, JUMLAH 'QTY', UNIT FROM RESEPDETAIL R LEFT JOIN MASTERBARANG M ON R.MASTERBARANG_ID = M.MASTERBARANG_ID WHERE RESEP_ID = '" + TextPOID.Text + "' ORDER BY RESEPDETAIL_ID DESC"
        dsProgramDetail.Clear()
        DataGridResepDetail.TableStyles.Clear()
        adapProgramDetail = New SqlDataAdapter(query, myConn)
        adapProgramDetail.Fill(dsProgramDetail, "Table_PO_Detail")
        DataGridResepDetail.DataSource = dsProgramDetail
        DataGridResepDetail.DataMember = "Table_PO_Detail"
        Dim DataTableStyle As New DataGridTableStyle
        DataTableStyle.MappingName = "Table_PO_Detail"
        DataGridResepDetail.TableStyles.Add(DataTableStyle)
        Set_Color_Grid(DataTableStyle)
        DataTableStyle.GridColumnStyles.Item(0).Width = 0
        DataTableStyle.GridColumnStyles.Item(1).Width = 280
        DataTableStyle.GridColumnStyles.Item(2).Width = 70
        DataTableStyle.GridColumnStyles.Item(3).Width = 80
        DataTableStyle.GridColumnStyles.Item(3).Alignment = HorizontalAlignment.Right
        DataTableStyle.GridColumnStyles.Item(4).Width = 80
    End Sub

    ''' <summary>
    ''' The recipe is reloaded to confirm it still exists, then the create panel opens in edit mode.
    ''' Insert and Clear give way to Update and Cancel, and TextNomorPO keeps the existing ID so
    ''' ButtonUbahProgram_Click replaces that recipe.
    ''' </summary>
    Private Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click
        Dim rs As New ADODB.Recordset
        If TextPOID.Text = "" Then ShowMsgBox("Please select data") : Exit Sub
        query = "SELECT RESEP.* FROM RESEP WHERE RESEP_ID = '" + TextPOID.Text + "' "
        SQLCommand(conn, rs, query)
        If rs.EOF Then WarningMsgBox("Data " + TextPOID.Text + " can not be found") : Exit Sub
        ButtonBuat_Click(sender, e)
        ButtonUbahProgram.Visible = True
        ButtonBatal.Visible = True
        LabelEditProgram.Visible = True
        ButtonMasuk.Visible = False
        ButtonHapus.Visible = False
        TextNomorPO.Text = TextPOID.Text
        Fill_Datagrid_Edit(TextPOID.Text)
    End Sub

    ''' <summary>
    ''' Loads the selected recipe into the create panel without entering edit mode. Saving with
    ''' ButtonMasuk therefore stores a copy under a newly generated ID.
    ''' </summary>
    Private Sub ButtonRepeat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRepeat.Click
        Dim rs As New ADODB.Recordset
        If TextPOID.Text = "" Then ShowMsgBox("Please select the data") : Exit Sub
        query = "SELECT RESEP.* FROM RESEP WHERE RESEP_ID = '" + TextPOID.Text + "' "
        SQLCommand(conn, rs, query)
        If rs.EOF Then WarningMsgBox("Data " + TextPOID.Text + " tidak dapat ditemukan") : Exit Sub
        ButtonBuat_Click(sender, e)
        Fill_Datagrid_Edit(TextPOID.Text)
    End Sub
    ''' <summary>
    ''' Reads the header through the shared rs and the lines through rs2, both keyed by
    ''' TextPOID.Text. Setting ComboResep.Text can trigger its autocomplete handler.
    ''' </summary>
    Public Sub Fill_Datagrid_Edit(ByVal poid As String)
        Dim dr As DataRow
        Dim rs2 As New ADODB.Recordset

        '         SELECTING RESEP & PUT IT IN TEXTBOX       '
        query = "SELECT R.*, NAMA FROM RESEP R LEFT JOIN MASTERBARANG M ON R.MASTERBARANG_ID = M.MASTERBARANG_ID WHERE RESEP_ID = '" + TextPOID.Text + "'"
        SQLCommand(conn, rs, query)

        ComboResep.Text = IP(rs("Nama").Value)

        '          SELECTING RESEPDETAIL      '
        query = "SELECT R.*, NAMA FROM RESEPDETAIL R LEFT JOIN MASTERBARANG M ON R.MASTERBARANG_ID = M.MASTERBARANG_ID WHERE RESEP_ID = '" + TextPOID.Text + "' ORDER BY RESEPDETAIL_ID "
        SQLCommand(conn, rs2, query)
        ' tCust is emptied first, so rows from an earlier edit do not carry over. Lines are added
        ' by ascending RESEPDETAIL_ID, which is their original entry order.
        tCust.Rows.Clear()
        Do While Not rs2.EOF = True
            dr = tCust.NewRow()
            dr("BARANG") = IP(rs2("NAMA").Value)
            dr("TYPE") = IP(rs2("TYPE").Value)
            dr("JUMLAH") = IA(rs2("JUMLAH").Value)
            dr("UNIT") = IP(rs2("UNIT").Value)

            tCust.Rows.Add(dr)
            rs2.Move(1)
        Loop

    End Sub

    ''' <summary>
    ''' Deletes the header, then its details, and refreshes the list. These two statements do not
    ''' run inside a transaction.
    ''' </summary>
    Private Sub ButtonDeleteEstimasi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteEstimasi.Click
        If IP(TextPOID.Text) = "" Then ShowMsgBox("Please select the data") : Exit Sub
        If AskMsgBox("Erase?") Then
            Try
                query = "DELETE FROM RESEP WHERE RESEP_ID = '" & IP(TextPOID.Text) & "' "
                conn.Execute(query)
                query = "DELETE FROM RESEPDETAIL WHERE RESEP_ID = '" & IP(TextPOID.Text) & "' "
                conn.Execute(query)
                ShowMsgBox("Erased.")
                Cari_PO()
            Catch ex As Exception
                ShowMsgBox("Error while erasing Program Discount.")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Update is done as delete-then-reinsert under the same ID in one transaction, so a failure
    ''' rolls back to the old recipe. The detail rows receive new RESEPDETAIL IDs.
    ''' </summary>
    Private Sub ButtonUbahProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUbahProgram.Click
        If Check_Value() Then
            Dim inTrans As Boolean = False
            Try
                conn.BeginTrans() : inTrans = True
                query = "DELETE FROM RESEP WHERE RESEP_ID = '" + TextNomorPO.Text + "' "
                conn.Execute(query)
                query = "DELETE FROM RESEPDETAIL WHERE RESEP_ID = '" + TextNomorPO.Text + "' "
                conn.Execute(query)
                Insert_Value()
                conn.CommitTrans() : inTrans = False
                ButtonBatal_Click(sender, e)
                ShowMsgBox("Recipe successfully updated")
            Catch ex As Exception
                If inTrans Then conn.RollbackTrans()
                WarningMsgBox("Error while editing. " + ex.Message)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Leaves edit mode, restores the Insert and Clear buttons, and switches to the list panel,
    ''' which re-runs Cari_PO.
    ''' </summary>
    Private Sub ButtonBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatal.Click
        Clear_Data()
        LabelEditProgram.Visible = False
        ButtonUbahProgram.Visible = False
        ButtonBatal.Visible = False
        ButtonMasuk.Visible = True
        ButtonHapus.Visible = True
        ButtonLihat_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Shared by the buttons, the recipe combo and the grid. Backspace, Delete and Space disarm
    ''' autocomplete for the next ComboResep text change.
    ''' </summary>
    Private Sub nametxt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ButtonMasuk.KeyDown, ButtonHapus.KeyDown, _
        ComboResep.KeyDown, DataGridResep.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keychange = False
        End If
    End Sub


End Class
