' Drives the stock-count entry screen. On load it builds a bound grid of quantity, barcode and
' item name, fills the warehouse and category pickers from the database, and enables the warehouse
' pickers only when LID is "P". Five menu buttons and the F1, F2 and F5 keys switch panels so that
' one panel is visible and its button is highlighted. Rows reach the grid in bulk through
' Filter_Barcode or by typing into cells, where DataGridPO_CurrentCellChanged completes a row from
' its barcode or name and refreshes the total through Hitung_Total. Saving runs Check_Value and
' then Input_Temp inside BEGIN/COMMIT on the shared connection, rolling back on any exception and
' clearing the grid after success. Hitung_Total does nothing while StatusLoad is 0, and the load
' handler sets StatusLoad to 1 only after the grid and pickers are built.
Imports ADODB
Partial Public Class FormStokOpname
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The grid and pickers are built first and StatusLoad is set to 1 last, so grid events raised
    ''' while the table is being bound do not trigger totals. Any exception during setup is shown in
    ''' full and the form closes instead of opening half built.
    ''' </summary>
    Private Sub FormPO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Set_DataGrid()
            Add_Combo()
            ComboUrut.Text = "Kode"
            ' The three warehouse pickers are editable only when LID is exactly "P". For any other
            ' value they stay disabled and keep whatever they show.
            If LID = "P" Then
                ComboGudang.Enabled = True
                ComboLokasi.Enabled = True
                ComboLokasiJadwal.Enabled = True
            Else
                ComboGudang.Enabled = False
                ComboLokasi.Enabled = False
                ComboLokasiJadwal.Enabled = False
            End If
            TextKode.Select()
            StatusLoad = 1
        Catch ex As Exception
            WarningMsgBox(ex.ToString)
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Clears every picker before refilling it, so calling this again does not duplicate entries.
    ''' One query over GUDANG feeds the same sorted, distinct list to all three warehouse pickers.
    ''' </summary>
    Private Sub Add_Combo()
        ComboGudang.Items.Clear()
        ComboLokasi.Items.Clear()
        ComboLokasiJadwal.Items.Clear()
        query = "SELECT DISTINCT GUDANG FROM GUDANG ORDER BY GUDANG "
        SQLCommand(conn, rs1, query)
        Do While rs1.EOF = False
            ComboGudang.Items.Add(rs1.Fields(0).Value)
            ComboLokasi.Items.Add(rs1.Fields(0).Value)
            ComboLokasiJadwal.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)
        Loop

        ComboKategori.Items.Clear()
        ' The blank first entry lets the user choose no category. Filter_Barcode adds a GRUP
        ' condition only when the category text is non-empty.
        ComboKategori.Items.Add("")
        ' GROUP BY gives one entry per group, and only groups that contain items with
        ' STATUSINVENTORY = 1 are listed.
        query = "SELECT GRUP FROM MASTERBARANG WHERE STATUSINVENTORY = 1 GROUP BY GRUP ORDER BY GRUP "
        SQLCommand(conn, rs1, query)
        Do While rs1.EOF = False
            ComboKategori.Items.Add(rs1.Fields("GRUP").Value)
            rs1.Move(1)
        Loop
    End Sub
    ''' <summary>
    ''' Intercepts the shortcut keys before the focused control sees them: F1 opens the entry panel,
    ''' F2 the listing panel and F5 the print panel. Returning True marks the key as handled; for
    ''' every other key the function returns False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, _
                                           ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim blnWasKeyMappingFound As Boolean = False
        Select Case keyData
            Case Keys.F1
                Buat_Panel()
                blnWasKeyMappingFound = True
            Case Keys.F2
                Lihat_Panel()
                blnWasKeyMappingFound = True
            Case Keys.F5
                Cetak_Panel()
                blnWasKeyMappingFound = True
        End Select
        Return blnWasKeyMappingFound
    End Function
    ''' <summary>
    ''' Each of the five panel methods shows its own panel, hides the other four, and paints its
    ''' menu button white with silver text while the other buttons turn black with white text. A new
    ''' panel must therefore be added to all five methods.
    ''' </summary>
    Sub Buat_Panel()
        Highlight_Text(TextNoJadwal)
        panelbuat.Visible = True
        PanelTemp.Visible = False
        PanelLihat.Visible = False
        PanelCetak.Visible = False
        PanelJadwal.Visible = False

        ButtonBuat.BackColor = Color.White
        ButtonBuat.ForeColor = Color.Silver
        ButtonTemp.BackColor = Color.Black
        ButtonTemp.ForeColor = Color.White
        ButtonLihat.BackColor = Color.Black
        ButtonLihat.ForeColor = Color.White
        ButtonMenuCetak.BackColor = Color.Black
        ButtonMenuCetak.ForeColor = Color.White
        ButtonJadwal.BackColor = Color.Black
        ButtonJadwal.ForeColor = Color.White
    End Sub
    Sub Temp_Panel()
        ' Cari_Temp runs before the panel is made visible, so its content is in place by the time
        ' the panel appears.
        Cari_Temp()
        panelbuat.Visible = False
        PanelTemp.Visible = True
        PanelLihat.Visible = False
        PanelCetak.Visible = False
        PanelJadwal.Visible = False

        ButtonBuat.BackColor = Color.Black
        ButtonBuat.ForeColor = Color.White
        ButtonTemp.BackColor = Color.White
        ButtonTemp.ForeColor = Color.Silver
        ButtonLihat.BackColor = Color.Black
        ButtonLihat.ForeColor = Color.White
        ButtonMenuCetak.BackColor = Color.Black
        ButtonMenuCetak.ForeColor = Color.White
        ButtonJadwal.BackColor = Color.Black
        ButtonJadwal.ForeColor = Color.White
    End Sub
    Sub Lihat_Panel()
        ' The listing panel and the print panel both put focus on DateDari.
        DateDari.Select()
        panelbuat.Visible = False
        PanelTemp.Visible = False
        PanelLihat.Visible = True
        PanelCetak.Visible = False
        PanelJadwal.Visible = False

        ButtonBuat.BackColor = Color.Black
        ButtonBuat.ForeColor = Color.White
        ButtonTemp.BackColor = Color.Black
        ButtonTemp.ForeColor = Color.White
        ButtonLihat.BackColor = Color.White
        ButtonLihat.ForeColor = Color.Silver
        ButtonMenuCetak.BackColor = Color.Black
        ButtonMenuCetak.ForeColor = Color.White
        ButtonJadwal.BackColor = Color.Black
        ButtonJadwal.ForeColor = Color.White
    End Sub
    Sub Cetak_Panel()
        DateDari.Select()
        panelbuat.Visible = False
        PanelTemp.Visible = False
        PanelLihat.Visible = False
        PanelCetak.Visible = True
        PanelJadwal.Visible = False

        ButtonBuat.BackColor = Color.Black
        ButtonBuat.ForeColor = Color.White
        ButtonTemp.BackColor = Color.Black
        ButtonTemp.ForeColor = Color.White
        ButtonLihat.BackColor = Color.Black
        ButtonLihat.ForeColor = Color.White
        ButtonMenuCetak.BackColor = Color.White
        ButtonMenuCetak.ForeColor = Color.Silver
        ButtonJadwal.BackColor = Color.Black
        ButtonJadwal.ForeColor = Color.White
    End Sub
    Sub Jadwal_Panel()
        ComboLokasiJadwal.Select()
        panelbuat.Visible = False
        PanelTemp.Visible = False
        PanelLihat.Visible = False
        PanelCetak.Visible = False
        PanelJadwal.Visible = True

        ButtonBuat.BackColor = Color.Black
        ButtonBuat.ForeColor = Color.White
        ButtonTemp.BackColor = Color.Black
        ButtonTemp.ForeColor = Color.White
        ButtonLihat.BackColor = Color.Black
        ButtonLihat.ForeColor = Color.White
        ButtonMenuCetak.BackColor = Color.Black
        ButtonMenuCetak.ForeColor = Color.White
        ButtonJadwal.BackColor = Color.White
        ButtonJadwal.ForeColor = Color.Silver
    End Sub
    Private Sub ButtonBuat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBuat.Click
        Buat_Panel()
    End Sub
    Private Sub ButtonTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTemp.Click
        Temp_Panel()
    End Sub
    Private Sub ButtonLihat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLihat.Click
        Lihat_Panel()
    End Sub
    Private Sub ButtonMenuCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMenuCetak.Click
        Cetak_Panel()
    End Sub
    Private Sub ButtonJadwal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonJadwal.Click
        Jadwal_Panel()
    End Sub

    ''' <summary>
    ''' Creates a fresh DataSet holding a single table named PurchaseOrder and binds the grid to it.
    ''' The table style's MappingName must equal that table name, or the grid will not apply the
    ''' style. The styled column order is Jumlah 0, Kode 1, Nama 2, Jumlah2 3, Jumlah3 4, and
    ''' DataGridPO_CurrentCellChanged depends on these column numbers.
    ''' </summary>
    Sub Set_DataGrid()
        DataSet = New DataSet("myDataSet")
        tCust = New DataTable("PurchaseOrder")
        With DataGridPO
            .TableStyles.Clear()
            Dim colComboA As DataGridComboBoxColumn
            Dim colTxtA As DataGridTextBoxColumn

            Dim c1 As New DataColumn("Jumlah")
            tCust.Columns.Add(c1)
            Dim c2 As New DataColumn("Kode")
            tCust.Columns.Add(c2)
            Dim c3 As New DataColumn("Nama")
            tCust.Columns.Add(c3)
            Dim c4 As New DataColumn("Jumlah2")
            tCust.Columns.Add(c4)
            Dim c5 As New DataColumn("Jumlah3")
            tCust.Columns.Add(c5)
            ' Size and Harga exist in the table but get no column style, so the grid never
            ' displays them.
            tCust.Columns.Add("Size")
            tCust.Columns.Add("Harga")
            DataSet.Tables.Add(tCust)
            .SetDataBinding(DataSet, "PurchaseOrder")

            Dim aGridTableStyle3 = New DataGridTableStyle
            aGridTableStyle3.MappingName = "PurchaseOrder"
            Set_Color_Grid(aGridTableStyle3)
            aGridTableStyle3.PreferredRowHeight = 24

            colTxtA = New DataGridTextBoxColumn
            Set_TextCol(colTxtA, "Jumlah", "Jumlah", 80, 0)
            aGridTableStyle3.GridColumnStyles.Add(colTxtA)

            colTxtA = New DataGridTextBoxColumn
            Set_TextCol(colTxtA, "Kode", "Kode", 150, 1)
            aGridTableStyle3.GridColumnStyles.Add(colTxtA)

            ' Nama is edited through a combo column whose drop-down list is filled below with the
            ' distinct names of active inventory items.
            colComboA = New DataGridComboBoxColumn(conn, 1)
            Set_TextCol(colComboA, "Nama", "Nama", 220, 1)
            aGridTableStyle3.GridColumnStyles.Add(colComboA)
            query = "SELECT DISTINCT NAMA FROM MasterBarang WHERE STATUSINVENTORY = 1 AND STATUSAKTIF = 1 ORDER BY Nama"
            SQLCommand(conn, rs, query)
            colComboA.ColumnComboBox.Items.Clear()
            Do While rs.EOF = False
                colComboA.ColumnComboBox.Items.Add(rs.Fields(0).Value)
                rs.Move(1)
            Loop
            ' DropDown style lets the user type a name that is not in the list as well as pick one
            ' from it.
            colComboA.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDown

            colTxtA = New DataGridTextBoxColumn
            ' Zero width and an empty header hide Jumlah2 and Jumlah3 from view, but they remain
            ' in the style and still occupy column numbers 3 and 4.
            Set_TextCol(colTxtA, "Jumlah2", "", 0, 0)
            aGridTableStyle3.GridColumnStyles.Add(colTxtA)

            colTxtA = New DataGridTextBoxColumn
            Set_TextCol(colTxtA, "Jumlah3", "", 0, 0)
            aGridTableStyle3.GridColumnStyles.Add(colTxtA)

            ' Header-click sorting is off, so the view's row order stays the order in which rows
            ' were entered, which keeps the row indexes used by the other methods matched to the
            ' screen.
            aGridTableStyle3.AllowSorting = False
            .TableStyles.Add(aGridTableStyle3)
        End With
    End Sub
    ''' <summary>
    ''' nulltext works as a flag. A value of 0 makes null cells display "-" centred, and it is used
    ''' for the quantity columns; any other value displays nothing and aligns left, and it is used
    ''' for Kode and Nama. Check_Value treats a "-" quantity like an empty one.
    ''' </summary>
    Sub Set_TextCol(ByRef dgtc As DataGridTextBoxColumn, ByVal mappingname As String, ByVal headertext As String, _
                    ByVal width As Integer, ByVal nulltext As Integer)
        dgtc.MappingName = mappingname
        dgtc.HeaderText = headertext
        dgtc.Width = width
        If nulltext = 0 Then
            dgtc.NullText = "-"
            dgtc.Alignment = HorizontalAlignment.Center
        Else
            dgtc.NullText = ""
            dgtc.Alignment = HorizontalAlignment.Left
        End If
    End Sub
    ''' <summary>
    ''' Enter in the barcode box runs the bulk filter and then empties the box, so the next scan
    ''' starts from blank text.
    ''' </summary>
    Private Sub TextKode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextKode.KeyDown
        If e.KeyCode = Keys.Enter Then
            Filter_Barcode()
            TextKode.Text = ""
        End If
    End Sub
    Private Sub ButtonFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFilter.Click
        Filter_Barcode()
    End Sub
    ''' <summary>
    ''' Adds rows only while TextNoJadwal is empty; otherwise it just recalculates the total. It
    ''' appends one row per matching barcode and name pair, each with quantity 1, after the rows
    ''' already in the grid.
    ''' </summary>
    Sub Filter_Barcode()
        If TextNoJadwal.Text = "" Then
            Dim Im As Double = Now.Month
            Dim Iy As Double = Now.Year
            Dim Itext As String = ""
            Im -= 6
            If Im < 0 Then
                Im += 12
                Iy -= 1
            End If
            Itext = Iy.ToString.Substring(2)
            If Im < 10 Then
                Itext &= "0"
            End If
            Itext &= Im
            ' The base query keeps only active inventory items that have a non-empty barang_id.
            query = "select distinct barcode as kode, nama as Barang from masterbarang left join barang on masterbarang.masterbarang_id = barang.masterbarang_id WHERE barang_id <> '' AND STATUSINVENTORY = 1 AND STATUSAKTIF = 1 "
            If TextKode.Text <> "" Then
                ' This is a prefix match: TextKode "AB" adds barcode like 'AB%', which matches
                ' every barcode starting with AB. Single quotes are doubled so that a quote in the
                ' text cannot end the SQL literal.
                query &= "and barcode like '" & Replace(IP(TextKode.Text), "'", "''") & "%' "
            End If
            If ComboKategori.Text <> "" Then
                query &= "and GRUP = '" & Replace(ComboKategori.Text, "'", "''") & "' "
            End If
            ' Grouping by barcode and nama yields one result per pair, sorted by item name.
            query &= "group by barcode, nama order by nama "
            SQLCommand(conn, rs1, query)
            Do While rs1.EOF = False
                Dim row = tCust.NewRow
                row.Item("Kode") = IP(rs1.Fields("Kode").Value)
                row.Item("Nama") = IP(rs1.Fields("Barang").Value)
                row.Item("Jumlah") = 1
                tCust.Rows.Add(row)
                rs1.Move(1)
            Loop
        End If
        ' Runs even when TextNoJadwal blocked the query.
        Hitung_Total()
    End Sub
    ''' <summary>
    ''' Walks every row of the grid's bound view and returns False at the first row whose Kode,
    ''' passed through IP, equals Kode. True means the code is not in the grid yet, which includes
    ''' the case of an empty grid.
    ''' </summary>
    Private Function Check_Barang(ByVal Kode As String) As Boolean
        'for checking duplicates item
        Dim myCurrencyManager As CurrencyManager = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        Dim v As DataView = myCurrencyManager.List
        Dim c As Integer
        For c = 0 To myCurrencyManager.Count - 1
            If IP(v(c).Row("Kode").ToString) = Kode Then
                Return False
            End If
        Next
        Return True
    End Function
    ''' <summary>
    ''' Returns -1 without touching anything before the form has loaded. It also returns -1 after
    ''' warning about and selecting the first row whose Jumlah is not numeric, and in that case
    ''' TextTotalItem keeps its old value. It returns 1 after writing the sum. For example, rows
    ''' with Jumlah 1, 2 and 3 write Angka(6), and an empty grid writes Angka(0).
    ''' </summary>
    Function Hitung_Total() As Integer
        If StatusLoad = 0 Then
            Return -1
        End If
        Dim myCurrencyManager As CurrencyManager = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        Dim v As DataView = myCurrencyManager.List
        Dim i As Integer = myCurrencyManager.Count - 1
        i = 0
        Dim Itot As Double = 0
        Do While i < myCurrencyManager.Count
            If Not IsNumeric(IA(v(i).Row("Jumlah").ToString)) Then
                WarningMsgBox("Jumlah tidak dalam format angka")
                DataGridPO.Select(i)
                Return -1
            End If
            Itot += IA(v(i).Row("Jumlah").ToString)
            i += 1
        Loop
        TextTotalItem.Text = Angka(Itot)
        Return 1
    End Function
    ''' <summary>
    ''' Runs on every cursor move in the grid. It first sets a blank Jumlah to 1 and then completes
    ''' the current row from the database. Leaving Kode for column 2 or beyond looks up the barcode;
    ''' reaching column 3 or 4 with a name but no code looks up the name. Setting CurrentCell inside
    ''' the handler raises the event again, but the new cell is in column 0 or 1, so neither lookup
    ''' runs a second time.
    ''' </summary>
    Private Sub DataGridPO_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPO.CurrentCellChanged
        Dim myCurrencyManager As CurrencyManager = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        Dim a As DataView = myCurrencyManager.List
        ' Position -1 means there is no current row, for example in an empty grid, and indexing
        ' the view would fail.
        If myCurrencyManager.Position = -1 Then Return
        If IP(a(myCurrencyManager.Position).Row("Jumlah").ToString) = "" Then
            a(myCurrencyManager.Position).Row("Jumlah") = 1
        End If
        Dim currpos As DataGridCell = DataGridPO.CurrentCell
        ' The barcode branch wins whenever Kode has text. For example, typing a barcode on row 0
        ' and tabbing to Nama looks up that exact Barcode, overwrites Kode and Nama from the
        ' database, and moves the cursor to column 0 of row 1.
        If currpos.ColumnNumber >= 2 And IP(a(myCurrencyManager.Position).Row("Kode").ToString) <> "" Then
            query = "SELECT DISTINCT Barcode Kode, Nama Barang FROM Barang LEFT JOIN MasterBarang ON Barang.MasterBarang_ID = MasterBarang.MasterBarang_ID WHERE (Barcode = '" & Replace(IP(a(myCurrencyManager.Position).Row("Kode").ToString), "'", "''") & "') " & _
            "AND STATUSINVENTORY = 1 AND STATUSAKTIF = 1 "
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                a(myCurrencyManager.Position).Row("Kode") = IP(rs.Fields("Kode").Value)
                a(myCurrencyManager.Position).Row("Nama") = IP(rs.Fields("Barang").Value)
                DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber + 1, 0)
            Else
                ShowMsgBox("Barcode can't be found")
                ' When the barcode is not found, the cursor returns to the Kode cell of the same
                ' row for correction, and the row keeps what was typed.
                DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 1)
            End If
        ElseIf DataGridPO.CurrentCell.ColumnNumber >= 3 AndAlso IP(a(myCurrencyManager.Position).Row("Nama").ToString) <> "" And IP(a(myCurrencyManager.Position).Row("Kode").ToString) = "" Then
            query = "SELECT DISTINCT Barcode Kode, Nama Barang FROM Barang LEFT JOIN MasterBarang ON Barang.MasterBarang_ID = MasterBarang.MasterBarang_ID WHERE (Nama = '" & Replace(IP(a(myCurrencyManager.Position).Row("Nama").ToString), "'", "''") & "') " & _
            "AND STATUSINVENTORY = 1 AND STATUSAKTIF = 1 "
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                a(myCurrencyManager.Position).Row("Kode") = IP(rs.Fields("Kode").Value)
                DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber + 1, 0)
            Else
                ShowMsgBox("Barcode can't be found")
                DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 1)
            End If
        End If
        ' The total is refreshed after every cursor move, whichever branch ran.
        Hitung_Total()
    End Sub
    ''' <summary>
    ''' Skips row posA so that a row is not compared with itself. It warns and returns False at the
    ''' first other row with the same Nama.
    ''' </summary>
    Private Function Check_Barang(ByVal Nama As String, ByVal posA As Integer) As Boolean
        'for checking duplicates item
        Dim myCurrencyManager As CurrencyManager = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        Dim v As DataView = myCurrencyManager.List
        Dim c As Integer
        For c = 0 To myCurrencyManager.Count - 1
            If c <> posA AndAlso IP(v(c).Row("Nama").ToString) = Nama Then
                WarningMsgBox("Barang sudah ada di tabel")
                Return False
            End If
        Next
        Return True
    End Function
    Private Sub DataGridPO_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPO.MouseWheel
        DataGridPO.Select()
    End Sub
    ''' <summary>
    ''' Returns the form to a blank new entry and hides the edit-mode label while showing the print
    ''' button again.
    ''' </summary>
    Sub Clear_Data()
        Dim myCurrencyManager As CurrencyManager = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        Dim a As DataView = myCurrencyManager.List
        Dim c As Integer
        ' Rows are removed from last to first so that each removal does not shift the indexes
        ' still to be visited. Removal goes through the CurrencyManager so the grid and its view
        ' stay in step.
        For c = myCurrencyManager.Count - 1 To 0 Step -1
            myCurrencyManager.RemoveAt(c)
        Next
        TextKode.Text = ""
        TextNoJadwal.Text = ""
        ' The value is a string of today's date followed by hour and minute, with the minute not
        ' zero-padded (14:05 becomes "14:5"). It is converted to a Date on assignment.
        DateTimeTanggal.Value = Now.Date & ", " & Now.Hour & ":" & Now.Minute
        TextNoJadwal.Select()
        TextTotalItem.Text = ""
        LabelEditMode.Visible = False
        ButtonPrint.Visible = True
    End Sub
    Private Sub ButtonHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHapus.Click
        Clear_Data()
    End Sub
    ''' <summary>
    ''' Checks the whole grid before saving, stopping at the first bad row after selecting it and
    ''' scrolling to it. It returns True only when every row passes. Hitung_Total runs first so the
    ''' displayed total is current.
    ''' </summary>
    Function Check_Value() As Boolean
        Hitung_Total()
        Dim myCurrencyManager As CurrencyManager = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        Dim v As DataView = myCurrencyManager.List
        Dim i As Integer = 0
        ' An empty grid is rejected before any row checks run.
        If myCurrencyManager.Count <= 0 Then
            WarningMsgBox("The list is still empty!")
            Return False
        End If
        Do While i < myCurrencyManager.Count
            Dim dataR As DataRow = v(i).Row
            Dim kode As String = IP(dataR("Kode").ToString)
            Dim nblg As String = IP(dataR("Nama").ToString)
            Dim qty1 As String = dataR("Jumlah").ToString
            Dim qty2 As String = dataR("Jumlah2").ToString
            Dim qty3 As String = dataR("Jumlah3").ToString
            If nblg = "" Then
                WarningMsgBox("Item is empty")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Return False
            End If
            ' Only the first of Jumlah, Jumlah2 and Jumlah3 that holds something other than blank
            ' or "-" is checked for a number. For example, Jumlah "5" with Jumlah2 "x" passes,
            ' because Jumlah2 is never reached.
            If qty1 <> "-" And IP(qty1) <> "" Then
                If Not IsNumeric(IA(qty1)) Then
                    ShowMsgBox("Quantity 1 is not numeric")
                    DataGridPO.Select(i)
                    DataGridPO.ScrollToRow(i)
                    Return False
                End If
            ElseIf qty2 <> "-" And IP(qty2) <> "" Then
                If Not IsNumeric(IA(qty2)) Then
                    ShowMsgBox("Quantity 2 is not numeric")
                    DataGridPO.Select(i)
                    DataGridPO.ScrollToRow(i)
                    Return False
                End If
            ElseIf qty3 <> "-" And IP(qty3) <> "" Then
                If Not IsNumeric(IA(qty3)) Then
                    ShowMsgBox("Quantity 3 is not numeric")
                    DataGridPO.Select(i)
                    DataGridPO.ScrollToRow(i)
                    Return False
                End If
            End If
            ' Each row's Nama must match at least one active inventory item, which costs one query
            ' per row.
            query = "SELECT Barang_ID FROM Barang LEFT JOIN MasterBarang ON Barang.MasterBarang_ID = MasterBarang.MasterBarang_ID WHERE Nama = '" & Replace(nblg, "'", "''") & "' " & _
            "AND STATUSINVENTORY = 1 AND STATUSAKTIF = 1 "
            SQLCommand(conn, rs, query)
            If rs.EOF Then
                ShowMsgBox("Item can't be found")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Return False
            End If
            i += 1
        Loop


        Return True
    End Function
    ''' <summary>
    ''' Validates first, then runs Input_Temp between explicit BEGIN and COMMIT on the shared
    ''' connection so its writes are kept or dropped together. On any exception it rolls back,
    ''' reports the message and returns without clearing, which leaves the rows for another attempt.
    ''' The success message and Clear_Data come only after COMMIT.
    ''' </summary>
    Private Sub ButtonMasuk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMasuk.Click
        If Check_Value() Then
            Try
                conn.Execute("BEGIN")
                Input_Temp()
                conn.Execute("COMMIT")
            Catch ex As Exception
                conn.Execute("ROLLBACK")
                WarningMsgBox("Error ditemukan pada saat menyimpan StokOpname. " & ex.Message)
                Exit Sub
            End Try
            ShowMsgBox("Stok Opname berhasil dimasukkan")
            Clear_Data()
        End If
    End Sub
End Class
