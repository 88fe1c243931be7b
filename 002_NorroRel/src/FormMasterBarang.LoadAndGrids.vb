' Drives a stock item master form: it fills filter combos and grids from the database, switches
' between an item panel and a group panel, and edits an item's unit-conversion rows in a small
' in-memory grid. Load fills the combos, the item grid and the conversion grid's schema in that
' order, then sets the shared statusLoad flag to 1. That flag gates both the combo-triggered
' refreshes and whether the item grid's column layout is rebuilt. Conversion rows go through the
' shared DataSet and tCust: Set_DataGrid_ConversiBarang creates them, Fill_DataGridConversiBarang
' loads one item's rows into them, and Update_DataConversiBarang writes them back by deleting and
' re-inserting.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data
Imports Microsoft.VisualBasic
Imports ADODB
Partial Public Class FormMasterBarang
    Inherits System.Windows.Forms.Form

    Private Sub FormMasterBarang_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Combos are filled before the first grid query because Fill_DataGridStok reads their text
        ' as filters.
        Add_Combo()
        Fill_DataGridStok()
        ' Creates the DataSet and tCust fields that Fill_DataGridConversiBarang and the conversion
        ' grid handlers depend on, so it must run before any of them.
        Set_DataGrid_ConversiBarang()
        Stok_Panel()
        ' The initial fills above ran before this value was set, so the active-only filter applies
        ' from the next refresh onward.
        CBActive.Text = "YES"

        ' From this point ComboGrup changes refresh the grid, and Fill_DataGridStok keeps its
        ' existing column layout instead of rebuilding it.
        statusLoad = 1
    End Sub

    ''' <summary>
    ''' Reloads every lookup combo from distinct non-empty database values, sorted by name, reusing
    ''' the shared rs1 recordset for each query in turn.
    ''' </summary>
    Sub Add_Combo()
        'Cari
        ComboGrup.Items.Clear()
        ' The leading blank entry lets the user clear the group filter, since Fill_DataGridStok
        ' skips any filter whose text is empty.
        ComboGrup.Items.Add("")

        'Set
        ComboSetGrup.Items.Clear()
        ComboSetGrup.Items.Add("")

        query = "SELECT DISTINCT Grup FROM GRUP WHERE Grup <> '' ORDER BY Grup "
        SQLCommand(conn, rs1, query)
        Do While rs1.EOF <> True
            ComboGrup.Items.Add(rs1.Fields(0).Value)
            ComboSetGrup.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)
        Loop

        ComboSetSubGrup.Items.Clear()
        ComboSetSubGrup.Items.Add("")

        query = "SELECT DISTINCT SubGrup FROM masterbarang WHERE SubGrup <> '' ORDER BY SubGrup "
        SQLCommand(conn, rs1, query)
        Do While rs1.EOF <> True
            ComboSetSubGrup.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)
        Loop

        ' Unlike the other combos, the unit list gets no blank entry.
        ComboUnit.Items.Clear()
        query = "SELECT DISTINCT Satuan FROM masterbarang WHERE Satuan <> '' ORDER BY Satuan "
        SQLCommand(conn, rs1, query)
        Do While rs1.EOF <> True
            ComboUnit.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)
        Loop

        ComboItem.Items.Clear()
        ComboItem.Items.Add("")
        ' Leaves out the item currently loaded (TextMBID) and open items, so an item cannot pick
        ' itself as its parent.
        query = "SELECT DISTINCT Nama FROM masterbarang WHERE Nama <> '' AND MasterBarang_ID <> '" & Replace(TextMBID.Text, "'", "''") & "' AND StatusOpenItem = 0 ORDER BY Nama "
        SQLCommand(conn, rs1, query)
        Do While rs1.EOF <> True
            ComboItem.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)
        Loop

        ComboItemCari.Items.Clear()
        ComboItemCari.Items.Add("")
        query = "SELECT DISTINCT Nama FROM masterbarang WHERE Nama <> '' ORDER BY Nama "
        SQLCommand(conn, rs1, query)
        Do While rs1.EOF <> True
            ComboItemCari.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)
        Loop
        ComboPrinterName.Items.Clear()
        ComboPrinterName.Items.Add("")
        query = "SELECT DISTINCT PrinterName FROM printername WHERE PrinterName <> '' ORDER BY PrinterName "
        SQLCommand(conn, rs1, query)
        Do While rs1.EOF <> True
            ComboPrinterName.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)
        Loop

    End Sub

    Private Sub ButtonBarang_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBarang.Click
        ' Reloads the combos first, so groups or units added since the form opened show up before
        ' the item grid is refilled.
        Add_Combo()
        Stok_Panel()
    End Sub

    ''' <summary>
    ''' Shows the item panel, highlights its button, dims the group button and re-runs the item
    ''' query with the current filters.
    ''' </summary>
    Private Sub Stok_Panel()
        PanelStok.Visible = True
        PanelGrup.Visible = False
        PanelOpenItem.Visible = False
        ButtonBarang.BackColor = Color.Black
        ButtonBarang.ForeColor = Color.White
        ButtonGrup.BackColor = Color.White
        ButtonGrup.ForeColor = Color.Silver
        Fill_DataGridStok()
    End Sub

    ''' <summary>
    ''' Mirror of Stok_Panel for the group panel; each switch re-queries the group grid.
    ''' </summary>
    Private Sub Grup_Panel()
        PanelStok.Visible = False
        PanelGrup.Visible = True
        PanelOpenItem.Visible = False
        ButtonBarang.BackColor = Color.White
        ButtonBarang.ForeColor = Color.Silver
        ButtonGrup.BackColor = Color.Black
        ButtonGrup.ForeColor = Color.White
        Fill_DataGridGrup()
    End Sub

    ''' <summary>
    ''' F1 and F2 switch panels from anywhere on the form. Returning False means the key is not
    ''' treated as handled, so it still goes on to normal processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim retval As Boolean
        retval = False
        Select Case keyData
            Case Keys.F1
                Stok_Panel()
                Exit Select
            Case Keys.F2
                Grup_Panel()
                Exit Select
        End Select
        Return retval
    End Function

    Private Sub TextNama_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextNama.KeyDown
        If e.KeyCode = Keys.Enter Then
            Fill_DataGridStok()
            TextNama.Select()
        End If
    End Sub

    Private Sub TextNama_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextNama.TextChanged

    End Sub

    Private Sub ComboGrup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboGrup.SelectedIndexChanged
        ' Adding items to the combo during Add_Combo can raise this event; the flag keeps those
        ' changes from querying during load.
        If statusLoad = 1 Then
            Fill_DataGridStok()
        End If

    End Sub

    Private Sub ComboGrup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboGrup.KeyDown
        If e.KeyCode = Keys.Enter Then
            If statusLoad = 1 Then
                Fill_DataGridStok()
            End If
            ComboGrup.Select()
        End If
    End Sub

    Private Sub ComboGrup_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboGrup.TextChanged

    End Sub

    ''' <summary>
    ''' Re-queries on every keystroke, so the group grid narrows as the user types.
    ''' </summary>
    Private Sub TextGrupOut_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextGrupOut.TextChanged
        Fill_DataGridGrup()
        TextGrupOut.Select()
    End Sub

    Private Sub ComboSetGrup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboSetGrup.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Builds the item query from every non-empty filter control, binds the result to DataGridStok
    ''' and, while statusLoad is 0, lays out its columns.
    ''' </summary>
    Sub Fill_DataGridStok()

        Try
            ' Clear_Set runs before every refresh of either grid.
            Clear_Set()


            ' The column order here fixes the GridColumnStyles indexes used below; CAPITAL must
            ' stay last, at index 24. Style 1 for money text puts commas every three digits with
            ' two decimals, e.g. 1234567.5 becomes 1,234,567.50.
            query = "SELECT Nama AS ITEM_NAME, NamaLain AS ALIAS, Grup AS 'GROUP', SubGrup AS 'DEPARTMENT', " & _
            "BARCODE, Satuan As UNIT, MinimumStok As 'MinStok',MaksimumStok As 'MaxStok', convert(varchar(50),convert(money,hargajual),1) PRICE," & _
            " ReTransaksiPoint,  ToleranceSupplier, Warna, IndukBarang_ID, StatusPaket, StatusAktif, StatusInventory, StatusOpenItem, StatusResep," & _
            " StatusJual, StatusOutOfOrder, m.MasterBarang_ID, Jumlah, StatusKategoriSama, StatusPosisiStok, convert(varchar(50),convert(money,hargabeliterakhir),1) CAPITAL FROM masterbarang as m LEFT JOIN openitem as o ON m.MasterBarang_ID=o.MasterBarang_ID " & _
                    "WHERE m.MasterBarang_ID <> ''"

            If TextNama.Text <> "" Then
                query = query & "AND Nama LIKE '%" & IP(TextNama.Text) & "%' "
            End If

            If ComboGrup.Text <> "" Then
                query = query & "AND Grup = '" & IP(ComboGrup.Text) & "' "
            End If

            ' A non-empty item combo only switches this filter on; the value compared is
            ' TextIndukIDCari's text, not the combo's own text.
            If ComboItemCari.Text <> "" Then
                query = query & "AND IndukBarang_ID = '" & IP(TextIndukIDCari.Text) & "' "
            End If

            ' Each YES/NO combo works the same way: empty means no filter, YES means the flag is
            ' 1, and any other text means the flag is 0.
            If CBActive.Text <> "" Then
                If CBActive.Text = "YES" Then
                    query = query & "AND StatusAktif = 1 "
                Else
                    query = query & "AND StatusAktif = 0 "
                End If
            End If

            If CBSales.Text <> "" Then
                If CBSales.Text = "YES" Then
                    query = query & "AND StatusJual = 1 "
                Else
                    query = query & "AND StatusJual = 0 "
                End If
            End If

            If CBOut.Text <> "" Then
                If CBOut.Text = "YES" Then
                    query = query & "AND StatusOutOfOrder = 1 "
                Else
                    query = query & "AND StatusOutOfOrder = 0 "
                End If
            End If

            If CBPacket.Text <> "" Then
                If CBPacket.Text = "YES" Then
                    query = query & "AND StatusPaket = 1 "
                Else
                    query = query & "AND StatusPaket = 0 "
                End If
            End If

            If CBInv.Text <> "" Then
                If CBInv.Text = "YES" Then
                    query = query & "AND StatusInventory = 1 "
                Else
                    query = query & "AND StatusInventory = 0 "
                End If
            End If

            If CBOp.Text <> "" Then
                If CBOp.Text = "YES" Then
                    query = query & "AND StatusOpenItem = 1 "
                Else
                    query = query & "AND StatusOpenItem = 0 "
                End If
            End If

            If CBRecipe.Text <> "" Then
                If CBRecipe.Text = "YES" Then
                    query = query & "AND StatusResep = 1 "
                Else
                    query = query & "AND StatusResep = 0 "
                End If
            End If

            query = query & "ORDER BY Nama "

            ' Clearing the shared dataset first keeps rows from earlier refreshes from piling up
            ' in Table_Stok.
            dsHarga.Clear()
            adapHarga = New SqlDataAdapter(query, myConn)
            adapHarga.Fill(dsHarga, "Table_Stok")
            DataGridStok.DataSource = dsHarga
            DataGridStok.DataMember = "Table_Stok"

            ' The table style is built only while statusLoad is 0, so after load the widths and
            ' hidden columns stay as they were set.
            If statusLoad = 0 Then

                DataGridStok.TableStyles.Clear()

                Dim myGridTableStyle As New DataGridTableStyle
                myGridTableStyle.MappingName = "Table_Stok"
                DataGridStok.TableStyles.Add(myGridTableStyle)

                Set_Color_Grid(myGridTableStyle)


                ' Visible columns are 0 to 5 and 8 (price, right-aligned); every other column has
                ' width 0, so it stays in the row data but is not shown.
                myGridTableStyle.GridColumnStyles(0).Width = 250
                myGridTableStyle.GridColumnStyles(1).Width = 120
                myGridTableStyle.GridColumnStyles(2).Width = 100
                myGridTableStyle.GridColumnStyles(3).Width = 100
                myGridTableStyle.GridColumnStyles(4).Width = 80
                myGridTableStyle.GridColumnStyles(5).Width = 60
                myGridTableStyle.GridColumnStyles(6).Width = 0
                myGridTableStyle.GridColumnStyles(7).Width = 0
                myGridTableStyle.GridColumnStyles(8).Width = 100
                myGridTableStyle.GridColumnStyles(8).Alignment = HorizontalAlignment.Right
                myGridTableStyle.GridColumnStyles(9).Width = 0
                myGridTableStyle.GridColumnStyles(10).Width = 0
                myGridTableStyle.GridColumnStyles(11).Width = 0
                myGridTableStyle.GridColumnStyles(12).Width = 0
                myGridTableStyle.GridColumnStyles(13).Width = 0
                myGridTableStyle.GridColumnStyles(14).Width = 0
                myGridTableStyle.GridColumnStyles(15).Width = 0
                myGridTableStyle.GridColumnStyles(16).Width = 0
                myGridTableStyle.GridColumnStyles(17).Width = 0
                myGridTableStyle.GridColumnStyles(18).Width = 0
                myGridTableStyle.GridColumnStyles(19).Width = 0
                myGridTableStyle.GridColumnStyles(20).Width = 0
                myGridTableStyle.GridColumnStyles(21).Width = 0
                myGridTableStyle.GridColumnStyles(22).Width = 0
                myGridTableStyle.GridColumnStyles(23).Width = 0
                myGridTableStyle.GridColumnStyles(24).Width = 0
            End If

        Catch ex As SqlException
            ' Only SQL errors are reported. Any other exception is ignored, which can leave the
            ' grid empty after the Clear above.
            ShowMsgBox(ex.Message)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Lists groups with their color and printer name. Unlike the item grid, it rebuilds its table
    ''' style on every call and has no error handling.
    ''' </summary>
    Sub Fill_DataGridGrup()
        Clear_Set()


        ' The LEFT JOIN keeps groups that have no printer, and Coalesce turns their missing name
        ' into an empty string.
        query = "SELECT DISTINCT Grup AS 'GROUP',Warna AS COLOR, GRUP.PrinterName_ID AS 'ID', Coalesce(PrinterName,'') Printer " & _
         "FROM GRUP LEFT JOIN PRINTERNAME ON GRUP.PRINTERNAME_ID = PRINTERNAME.PRINTERNAME_ID " & _
        "WHERE Grup <> '' AND Warna <> '' "

        If TextGrupOut.Text <> "" Then
            query = query & "AND Grup LIKE '%" & IP(TextGrupOut.Text) & "%' "
        End If

        query = query & "ORDER BY Grup "

        dsGrup.Clear()

        DataGridGrup.TableStyles.Clear()
        adapGrup = New SqlDataAdapter(query, myConn)
        adapGrup.Fill(dsGrup, "Table_Grup")
        DataGridGrup.DataSource = dsGrup
        DataGridGrup.DataMember = "Table_Grup"

        Dim myGridTableStyle As New DataGridTableStyle
        myGridTableStyle.MappingName = "Table_Grup"
        DataGridGrup.TableStyles.Add(myGridTableStyle)

        Set_Color_Grid(myGridTableStyle)

        myGridTableStyle.GridColumnStyles(0).Width = 200
        myGridTableStyle.GridColumnStyles(1).Width = 110
        ' Column 2 holds the printer ID; it is hidden but stays in the row data.
        myGridTableStyle.GridColumnStyles(2).Width = 0
        myGridTableStyle.GridColumnStyles(3).Width = 110

    End Sub

    ''' <summary>
    ''' Sets up one text column. A nulltext of 0 marks a numeric column: empty cells show 0 and the
    ''' column is right-aligned. Any other value gives blank, left-aligned cells.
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
        ' Qty1 is the one exception: its empty cells show 1, the same value
        ' Update_DataConversiBarang always stores for it.
        If nulltext = 0 And mappingname = "Jumlah1" Then
            dgtc.NullText = 1
            dgtc.Alignment = HorizontalAlignment.Right
        End If
    End Sub

    ''' <summary>
    ''' Creates the in-memory ConversiBarang table and its grid style. The column style order sets
    ''' the indexes 0 to 5 that the cell and mouse handlers test.
    ''' </summary>
    Sub Set_DataGrid_ConversiBarang()

        '-----------------set tabelstyle tadi dengan nilai boolean
        DataSet = New DataSet("myDataSet")   ''set struktur dataset---
        tCust = New DataTable("ConversiBarang")

        DataGridConversiBarang.TableStyles.Clear()

        Dim myColumn As DataColumn
        Dim myColumn1 As DataColumn

        ' Columns made without a type default to String, so quantities and prices are stored as
        ' text; only Jual is Boolean.
        myColumn = New DataColumn("Jumlah1")
        tCust.Columns.Add(myColumn)

        myColumn = New DataColumn("Unit1")
        tCust.Columns.Add(myColumn)

        myColumn1 = New DataColumn("Jumlah2")
        tCust.Columns.Add(myColumn1)

        myColumn = New DataColumn("Unit2")
        tCust.Columns.Add(myColumn)

        myColumn = New DataColumn("Harga")
        tCust.Columns.Add(myColumn)

        Dim JualType As Type = Type.GetType("System.Boolean")
        myColumn = New DataColumn("Jual", JualType)
        tCust.Columns.Add(myColumn)


        DataSet.Tables.Add(tCust)
        DataGridConversiBarang.SetDataBinding(DataSet, "ConversiBarang")

        Dim gridTable As New DataGridTableStyle
        gridTable.MappingName = "ConversiBarang"
        Set_Color_Grid(gridTable)
        gridTable.PreferredRowHeight = 24

        Dim dgtcoll As New DataGridTextBoxColumn
        ' Qty1 and Unit2 are read-only because their values are filled in by code rather than
        ' typed.
        Set_TextCol(dgtcoll, "Jumlah1", "Qty1", 40, 0)
        dgtcoll.ReadOnly = True
        gridTable.GridColumnStyles.Add(dgtcoll)

        dgtcoll = New DataGridTextBoxColumn
        Set_TextCol(dgtcoll, "Unit1", "Unit1", 40, 1)
        dgtcoll.ReadOnly = False
        gridTable.GridColumnStyles.Add(dgtcoll)

        dgtcoll = New DataGridTextBoxColumn
        Set_TextCol(dgtcoll, "Jumlah2", "Qty2", 60, 0)
        dgtcoll.ReadOnly = False
        gridTable.GridColumnStyles.Add(dgtcoll)

        dgtcoll = New DataGridTextBoxColumn
        Set_TextCol(dgtcoll, "Unit2", "Unit2", 40, 1)
        dgtcoll.ReadOnly = True
        gridTable.GridColumnStyles.Add(dgtcoll)

        dgtcoll = New DataGridTextBoxColumn
        Set_TextCol(dgtcoll, "Harga", "Price", 70, 0)
        dgtcoll.ReadOnly = False
        gridTable.GridColumnStyles.Add(dgtcoll)

        Dim boolColHot As New DataGridBoolColumn
        boolColHot.MappingName = "Jual"
        boolColHot.HeaderText = "Sale"
        boolColHot.Width = 30
        boolColHot.AllowNull = False
        boolColHot.Alignment = HorizontalAlignment.Center
        gridTable.GridColumnStyles.Add(boolColHot)

        gridTable.AllowSorting = False

        DataGridConversiBarang.TableStyles.Add(gridTable)


        Dim myCurrencyManager As CurrencyManager
        myCurrencyManager = Me.BindingContext(DataGridConversiBarang.DataSource, DataGridConversiBarang.DataMember)
        ' AllowNew on the bound view gives the grid a blank row where the user can add a new
        ' conversion line.
        Dim MyDataView As DataView = myCurrencyManager.List()
        ' Make sure AllowNew is True.
        MyDataView.AllowNew = True


    End Sub

    ''' <summary>
    ''' On each cell move this handler defaults the current row's Sale flag, checks the quantity and
    ''' price text of every row, stamps Unit2 and skips past the read-only columns.
    ''' </summary>
    Private Sub DataGridConversiBarang_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridConversiBarang.CurrentCellChanged
        Dim nRow As Integer = 0
        Dim myCurrencyManager As CurrencyManager = CType(Me.BindingContext(DataGridConversiBarang.DataSource, DataGridConversiBarang.DataMember), CurrencyManager)
        Dim MyDataView As DataView = CType(myCurrencyManager.List(), DataView)


        ' A new row starts with a DBNull Sale value; setting False here lets
        ' Update_DataConversiBarang and the mouse toggle treat it as a plain Boolean.
        If IsDBNull(MyDataView(myCurrencyManager.Position).Row(5)) Then
            MyDataView(myCurrencyManager.Position).Row(5) = False
        End If

        While nRow < myCurrencyManager.Count
            Try
                ' VB's And does not short-circuit, so IA runs on each row's value whatever column
                ' is current. The Boolean results are unused; only an exception counts, and it
                ' shows a message and stops the scan at that row.
                Dim qty1Check As Boolean = (DataGridConversiBarang.CurrentCell.ColumnNumber = 0) And IA(MyDataView(nRow).Row(0).ToString())
            Catch ex As Exception
                ShowMsgBox("Qty1 must be a number.")
                Exit While
            End Try
            Try
                Dim qty2Check As Boolean = (DataGridConversiBarang.CurrentCell.ColumnNumber = 2) And IA(MyDataView(nRow).Row(2).ToString())
            Catch ex As Exception
                ShowMsgBox("Qty2 must be a number.")
                Exit While
            End Try
            Try
                Dim priceCheck As Boolean = (DataGridConversiBarang.CurrentCell.ColumnNumber = 4) And IA(MyDataView(nRow).Row(4).ToString())
            Catch ex As Exception
                ShowMsgBox("Price must be a number.")
                Exit While
            End Try
            nRow = nRow + 1
        End While

        If DataGridConversiBarang.CurrentCell.ColumnNumber = 1 Or DataGridConversiBarang.CurrentCell.ColumnNumber = 2 Or DataGridConversiBarang.CurrentCell.ColumnNumber = 4 Or DataGridConversiBarang.CurrentCell.ColumnNumber = 5 Then
            ' Unit2 always follows the item's own unit in ComboUnit whenever the user is on an
            ' editable or Sale column.
            MyDataView(myCurrencyManager.Position).Row.Item("UNIT2") = IP(ComboUnit.Text)
        End If

        If DataGridConversiBarang.CurrentCell.ColumnNumber = 0 Then
            ' Moving off read-only columns 0 and 3 reassigns CurrentCell. That raises this handler
            ' again for column 1 or 4, which then fills Unit2.
            DataGridConversiBarang.CurrentCell = New DataGridCell(DataGridConversiBarang.CurrentCell.RowNumber, 1)
        End If
        If DataGridConversiBarang.CurrentCell.ColumnNumber = 3 Then
            DataGridConversiBarang.CurrentCell = New DataGridCell(DataGridConversiBarang.CurrentCell.RowNumber, 4)
        End If

    End Sub

    ''' <summary>
    ''' Replaces the item's stored conversions with the grid's rows: it deletes every row for
    ''' TextMBID, then inserts one row per grid line.
    ''' </summary>
    Private Sub Update_DataConversiBarang()

        query = "DELETE FROM CONVERSIBARANG WHERE MASTERBARANG_ID='" & Replace(TextMBID.Text, "'", "''") & "'"
        conn.Execute(query)

        Dim myCurrencyManager As CurrencyManager
        myCurrencyManager = Me.BindingContext(DataGridConversiBarang.DataSource, DataGridConversiBarang.DataMember)
        Dim MyDataView As DataView = myCurrencyManager.List
        Dim nRow, StJual As Integer
        Dim tRow As DataRow
        Dim qty1, qty2, harga As Double
        Dim MasterBarangID, unit1, unit2 As String
        nRow = 0

        ' The inserts use the ID the delete uses: the item loaded for editing.
        MasterBarangID = TextMBID.Text

        While nRow < myCurrencyManager.Count
            tRow = MyDataView(nRow).Row
            ' Qty1 is always stored as 1 and Unit2 as ComboUnit's text, whatever the grid shows.
            ' For example, a line with Unit1 BOX, Qty2 12 and Sale ticked, with unit PCS, is
            ' written as 1, BOX, 12, PCS, price, 1.
            qty1 = 1
            qty2 = IA(tRow.Item("Jumlah2").ToString)
            unit1 = IP(tRow.Item("Unit1").ToString)
            unit2 = IP(ComboUnit.Text)

            harga = IA(tRow.Item("Harga").ToString)
            ' A Sale value that is not exactly True, including DBNull (which becomes an empty
            ' string), is stored as 0.
            If IP(tRow.Item("Jual").ToString) = "True" Then
                StJual = 1
            Else
                StJual = 0
            End If

            ' VALUES is positional, so these seven values must keep the CONVERSIBARANG table's
            ' column order.
            query = "INSERT INTO CONVERSIBARANG VALUES('" & MasterBarangID & "','" & qty1 & "','" & unit1 & "','" & qty2 & "','" & unit2 & "','" & harga & "','" & StJual & "') "

            conn.Execute(query)
            nRow = nRow + 1
        End While

    End Sub

    ''' <summary>
    ''' Loads the current item's stored conversions into tCust; the grid updates through its binding
    ''' to DataSet.
    ''' </summary>
    Sub Fill_DataGridConversiBarang()

        ' Clearing the shared DataSet empties tCust, so calling this again does not duplicate
        ' rows.
        DataSet.Clear()

        ' ConversiBarang_ID is selected only for ordering and is not copied into the grid.
        query = "SELECT DISTINCT ConversiBarang_ID, Jumlah1, Unit1, Jumlah2, Unit2, Harga, StatusJual " & _
        " FROM CONVERSIBARANG WHERE MASTERBARANG_ID = '" & IP(TextMBID.Text) & "' " & _
        "ORDER BY ConversiBarang_ID"

        Dim tRowCust As DataRow
        Dim rsCust As New ADODB.Recordset

        SQLCommand(conn, rsCust, query)

        While rsCust.EOF <> True
            tRowCust = tCust.NewRow
            tRowCust.Item("Jumlah1") = rsCust.Fields("Jumlah1").Value
            tRowCust.Item("Unit1") = rsCust.Fields("Unit1").Value
            tRowCust.Item("Jumlah2") = rsCust.Fields("Jumlah2").Value
            tRowCust.Item("Unit2") = rsCust.Fields("Unit2").Value
            ' Format "n" turns the stored price into grouped text with two decimals in the current
            ' culture, e.g. 15000 becomes 15,000.00 under en-US.
            tRowCust.Item("Harga") = Format(rsCust.Fields("Harga").Value, "n")
            ' StatusJual lands in the Boolean Jual column, which is the only typed column in
            ' tCust.
            tRowCust.Item("Jual") = rsCust.Fields("StatusJual").Value
            tCust.Rows.Add(tRowCust)
            rsCust.Move(1)
        End While
    End Sub

    ''' <summary>
    ''' A click on the Sale column (index 5) flips the current row's flag, and an unset flag becomes
    ''' True; any exception here is ignored.
    ''' </summary>
    Private Sub DataGridConversiBarang_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridConversiBarang.MouseUp
        Dim hTest As DataGrid.HitTestInfo = DataGridConversiBarang.HitTest(e.X, e.Y)

        Try
            Dim myCurrencyManager As CurrencyManager = Me.BindingContext(DataGridConversiBarang.DataSource, DataGridConversiBarang.DataMember)
            Dim MyDataView As DataView = myCurrencyManager.List()

            If hTest.Type = DataGrid.HitTestType.Cell AndAlso hTest.Column = 5 Then
                If Not IsDBNull(MyDataView(myCurrencyManager.Position).Row(5)) Then
                    If MyDataView(myCurrencyManager.Position).Row(5) = True Then
                        MyDataView(myCurrencyManager.Position).Row(5) = False
                    Else
                        MyDataView(myCurrencyManager.Position).Row(5) = True
                    End If
                Else
                    MyDataView(myCurrencyManager.Position).Row(5) = True
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub DataGridStok_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridStok.MouseWheel
        ' Giving the grid focus lets the wheel event scroll it even when another control had
        ' focus.
        DataGridStok.Select()
    End Sub
End Class
