' Runs the purchase receiving form. On load it builds the entry grid, fills the supplier and
' warehouse lists and generates a new receipt number. F1–F3 or the three tab buttons switch
' between the entry, browse and print panels. Rows reach the grid in two ways: they are pulled
' from a purchase order's outstanding lines through the PO search dialog, or they are typed in by
' hand. While typing, the supplier box autocompletes, and each cell move validates the item, fills
' its group and unit, and rebuilds that row's unit list. Fill_DataGrid fixes the column order, and
' the cell-change handler relies on it by index. The query field, the tCust table and the
' ComboTextCol_Unit column carry state from one method to another.
Partial Public Class FormPembelian
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any failure during setup is shown as a warning and the form is closed, so a half-built form
    ''' is never left open.
    ''' </summary>
    Private Sub FormPembelian_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The form opens on the entry panel. The edit label and the change and cancel buttons
            ' stay hidden until a receipt is opened for editing.
            PanelBuat.Visible = True
            PanelLihat.Visible = False
            LabelEdit.Visible = False
            ButtonUbah.Visible = False
            ButtonBatal.Visible = False


            ' The blank entry is added before the month and year lists are filled, so it becomes
            ' the first choice in the month box.
            ComboBulan.Items.Add("")
            Input_Time_Combo(ComboBulan, ComboTahun)


            ' The grid is built before Add_Combo runs, and both run before StatusLoad is set to 1.
            ' That means the warehouse part of Add_Combo runs during load only if StatusLoad is
            ' still 0.
            Fill_DataGrid()
            Add_Combo()

            ' The receipt number comes from Generate_Nomor, using the date picker's value as it
            ' stands at load time.
            TextNomorPenerimaan.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "Penerimaan", "B")
            DateTimeTanggal.[Select]()
            StatusLoad = 1
        Catch ex As Exception
            WarningMsgBox(Err.Description)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' F1, F2 and F3 switch panels and are reported as handled by returning True. Every other key
    ''' returns False.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim result As Boolean = False

        Select Case keyData
            Case Keys.F1
                Buat_Panel()
                result = True
            Case Keys.F2
                Lihat_Panel()
                result = True
            Case Keys.F3
                Cetak_Panel()
                result = True
        End Select

        Return result
    End Function

    ''' <summary>
    ''' Shows the entry panel and hides the other two. Its tab button is drawn black on white and
    ''' the other buttons white on black. Lihat_Panel and Cetak_Panel follow the same pattern for
    ''' their own panels.
    ''' </summary>
    Sub Buat_Panel()
        ComboDari.[Select]()

        PanelBuat.Visible = True
        PanelLihat.Visible = False
        PanelPrint.Visible = False

        ButtonBuat.BackColor = Color.White
        ButtonBuat.ForeColor = Color.Black
        ButtonLihat.BackColor = Color.Black
        ButtonLihat.ForeColor = Color.White
        ButtonCetak.BackColor = Color.Black
        ButtonCetak.ForeColor = Color.White
    End Sub

    Sub Lihat_Panel()
        ComboLokasi.[Select]()

        PanelBuat.Visible = False
        PanelLihat.Visible = True
        PanelPrint.Visible = False

        ButtonBuat.BackColor = Color.Black
        ButtonBuat.ForeColor = Color.White
        ButtonLihat.BackColor = Color.White
        ButtonLihat.ForeColor = Color.Black
        ButtonCetak.BackColor = Color.Black
        ButtonCetak.ForeColor = Color.White
    End Sub

    Sub Cetak_Panel()
        ButtonP.[Select]()

        PanelBuat.Visible = False
        PanelLihat.Visible = False
        PanelPrint.Visible = True

        ButtonBuat.BackColor = Color.Black
        ButtonBuat.ForeColor = Color.White
        ButtonLihat.BackColor = Color.Black
        ButtonLihat.ForeColor = Color.White
        ButtonCetak.BackColor = Color.White
        ButtonCetak.ForeColor = Color.Black
    End Sub

    Private Sub ButtonBuat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBuat.Click
        Buat_Panel()
    End Sub

    Private Sub ButtonLihat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLihat.Click
        Lihat_Panel()
    End Sub

    Private Sub ButtonCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCetak.Click
        Cetak_Panel()
    End Sub

    ''' <summary>
    ''' Refills both supplier lists, for entry and for browsing, with active suppliers in name
    ''' order. On every call the old items are cleared first, so repeated calls do not leave
    ''' duplicates.
    ''' </summary>
    Sub Add_Combo()
        Dim RS As New ADODB.Recordset

        ComboDari.Items.Clear()
        ComboDariLihat.Items.Clear()

        query = "SELECT DISTINCT NAMA FROM SUPPLIER WHERE STATUSAKTIF = 1 ORDER BY NAMA "
        SQLCommand(conn, RS, query)
        Do Until RS.EOF
            ComboDari.Items.Add(RS.Fields(0).Value)
            ComboDariLihat.Items.Add(RS.Fields(0).Value)
            RS.Move(1)
        Loop

        ' The warehouse lists are only rebuilt while StatusLoad is 0. The browse list gets a
        ' leading blank entry, and both boxes start on the warehouse whose ID matches GID when
        ' that row exists.
        If StatusLoad = 0 Then
            ComboGudang.Items.Clear()
            ComboLokasi.Items.Clear()
            ComboLokasi.Items.Add("")
            ComboLokasi.Text = ""
            query = "SELECT DISTINCT GUDANG FROM GUDANG ORDER BY GUDANG "
            SQLCommand(conn, RS, query)
            Do Until RS.EOF
                ComboGudang.Items.Add(RS.Fields(0).Value)
                ComboLokasi.Items.Add(RS.Fields(0).Value)
                RS.Move(1)
            Loop

            query = "SELECT GUDANG FROM GUDANG WHERE Gudang_ID = '" & GID & "'"
            SQLCommand(conn, RS, query)
            If Not RS.EOF Then
                ComboLokasi.Text = IP(RS.Fields(0).Value)
                ComboGudang.Text = IP(RS.Fields(0).Value)
            End If
        End If
    End Sub

    Private Sub ComboDari_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDari.SelectedIndexChanged
    End Sub

    Private Sub ComboDari_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboDari.TextChanged
        Dim TextRS As String
        Dim RS As New ADODB.Recordset

        ' When the previous key was Backspace, Delete or Space, KeyDown cleared keychange. This
        ' text change is then let through without autocompletion, and the flag is set back so the
        ' next change is completed again.
        If keychange = False Then
            keychange = True
            Exit Sub
        End If

        If ComboDari.Text = "" Then Exit Sub

        TextRS = ComboDari.Text

        ' The typed text is first tried as an exact match. If that fails, it is tried as a prefix,
        ' and TOP 1 with ORDER BY NAMA picks the alphabetically first active supplier.
        query = "SELECT TOP 1 NAMA FROM SUPPLIER WHERE NAMA Like '" & Replace(IP(TextRS), "'", "''") & "' AND STATUSAKTIF = 1 ORDER BY NAMA "
        SQLCommand(conn, RS, query)

        If RS.EOF Then
            query = "SELECT TOP 1 NAMA FROM SUPPLIER WHERE NAMA Like '" & Replace(IP(TextRS), "'", "''") & "%' AND STATUSAKTIF = 1 ORDER BY NAMA "
            SQLCommand(conn, RS, query)
        End If

        ' Example: typing "AB" when "ABCDE" exists fills in "ABCDE" and selects from position 2
        ' onward. Only the added "CDE" is highlighted, so the next keystroke overwrites it.
        If Not RS.EOF Then
            ComboDari.Text = RS.Fields("NAMA").Value
            ComboDari.SelectionStart = Len(TextRS)
            ComboDari.SelectionLength = Len(ComboDari.Text)
        End If
    End Sub

    Private Sub ComboDari_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboDari.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keychange = False
        End If

        ' Enter is turned into Tab, so the supplier box moves to the next field like other entry
        ' controls.
        If e.KeyCode = Keys.Enter Then
            SendKeys.Send("{Tab}")
        End If
    End Sub

    ''' <summary>
    ''' Builds a new data set and table each time it is called, then binds the grid to it. The
    ''' column order is Kode 0, Nama 1, Grup 2, Jumlah 3, Satuan 4, Harga 5, BarangID 6.
    ''' DataGridPO_CurrentCellChanged relies on these indices.
    ''' </summary>
    Sub Fill_DataGrid()
        Dim RS As New ADODB.Recordset

        DataSet = New DataSet("myDataSet")
        tCust = New DataTable("PurchaseOrder")

        Dim dcKode As DataColumn = New DataColumn("Kode")
        tCust.Columns.Add(dcKode)

        Dim dcNama As DataColumn = New DataColumn("Nama")
        tCust.Columns.Add(dcNama)

        Dim dcGrup As DataColumn = New DataColumn("Grup")
        tCust.Columns.Add(dcGrup)

        Dim dcJumlah As DataColumn = New DataColumn("Jumlah")
        tCust.Columns.Add(dcJumlah)

        Dim dcSatuan As DataColumn = New DataColumn("Satuan")
        tCust.Columns.Add(dcSatuan)

        Dim dcHarga As DataColumn = New DataColumn("Harga")
        tCust.Columns.Add(dcHarga)

        Dim dcBarangID As DataColumn = New DataColumn("BarangID")
        tCust.Columns.Add(dcBarangID)

        DataSet.Tables.Add(tCust)
        DataGridPO.SetDataBinding(DataSet, "PurchaseOrder")

        Dim ts As New DataGridTableStyle
        ts.MappingName = "PurchaseOrder"
        Set_Color_Grid(ts)
        ts.PreferredRowHeight = 22

        Dim TextCol As DataGridTextBoxColumn
        TextCol = New DataGridTextBoxColumn
        ' The barcode column has width 0, so it stays hidden. The cell-change handler moves any
        ' landing on column 0 on to column 1.
        Call Set_TextCol(TextCol, "Kode", "Barcode", 0, 1)
        ts.GridColumnStyles.Add(TextCol)

        Dim ComboTextCol_Item As New DataGridComboBoxColumn(conn, 4)
        Call Set_TextCol(ComboTextCol_Item, "Nama", "ITEM NAME", 300, 1)
        ts.GridColumnStyles.Add(ComboTextCol_Item)

        query = "SELECT DISTINCT Nama, HargaBeli Harga FROM MasterBarang WHERE STATUSINVENTORY = 1 AND STATUSAKTIF = 1 ORDER BY Nama"
        SQLCommand(conn, RS, query)
        ComboTextCol_Item.ColumnComboBox.Items.Clear()
        Do Until RS.EOF
            ComboTextCol_Item.ColumnComboBox.Items.Add(RS.Fields(0).Value)
            RS.Move(1)
        Loop
        ' The item and group columns use DropDown, which allows free text that is checked later
        ' when the cell changes. The unit column below uses DropDownList, which limits input to
        ' the units loaded for the current row.
        ComboTextCol_Item.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDown

        Dim ComboTextCol_Grup As New DataGridComboBoxColumn(conn, 2)
        Call Set_TextCol(ComboTextCol_Grup, "Grup", "GROUP", 200, 1)
        ts.GridColumnStyles.Add(ComboTextCol_Grup)

        query = "SELECT DISTINCT Grup FROM Grup ORDER BY Grup"
        SQLCommand(conn, RS, query)
        ComboTextCol_Grup.ColumnComboBox.Items.Clear()
        Do Until RS.EOF
            ComboTextCol_Grup.ColumnComboBox.Items.Add(RS.Fields("Grup").Value)
            RS.Move(1)
        Loop
        ComboTextCol_Grup.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDown

        TextCol = New DataGridTextBoxColumn
        Call Set_TextCol(TextCol, "Jumlah", "QTY", 70, 0)
        ts.GridColumnStyles.Add(TextCol)

        ' Kept in a field rather than a local so the cell-change handler can clear and refill its
        ' list for whichever row is current. It starts with no units.
        ComboTextCol_Unit = New DataGridComboBoxColumn(conn, -1)
        Call Set_TextCol(ComboTextCol_Unit, "Satuan", "Unit", 50, 1)
        ts.GridColumnStyles.Add(ComboTextCol_Unit)
        ComboTextCol_Unit.ColumnComboBox.Items.Clear()
        ComboTextCol_Unit.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDownList

        TextCol = New DataGridTextBoxColumn
        Call Set_TextCol(TextCol, "Harga", "PRICE", 100, 0)
        ts.GridColumnStyles.Add(TextCol)

        TextCol = New DataGridTextBoxColumn
        ' The hidden, read-only BarangID column is the last column. Landing on it sends the cursor
        ' to the next row.
        Call Set_TextCol(TextCol, "BarangID", "", 0, 1)
        TextCol.ReadOnly = True
        ts.GridColumnStyles.Add(TextCol)

        ts.AllowSorting = False
        DataGridPO.TableStyles.Add(ts)
    End Sub

    ''' <summary>
    ''' A nulltext of 0 marks a numeric column: empty cells show 0 and values are right aligned. Any
    ''' other value leaves empty cells blank with the default alignment.
    ''' </summary>
    Sub Set_TextCol(ByRef dgtc As DataGridTextBoxColumn, ByVal mappingname As String, _
                          ByVal headertext As String, ByVal width As Integer, ByVal nulltext As Integer)
        dgtc.MappingName = mappingname
        dgtc.HeaderText = headertext
        dgtc.Width = width

        If nulltext = 0 Then
            dgtc.NullText = nulltext
            dgtc.Alignment = HorizontalAlignment.Right
        Else
            dgtc.NullText = ""
        End If
    End Sub

    Private Sub ButtonAmbilPO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonAmbilPO.Click
        Dim frmCariPO As New FormCariPO(conn, formMain, "PO")
        frmCariPO.ShowDialog()

        ' TextNoID holds the included PO IDs, each followed by a space. A found substring is
        ' treated as already included, and the user is asked before it is loaded again.
        Dim POID As String = frmCariPO.returnID

        If POID <> "" Then
            If TextNoID.Text.IndexOf(POID) >= 0 Then
                If AskMsgBox("PO " & POID & " have been included, would be include again?") = False Then Exit Sub
            End If

            ' With no edit in progress, the PO's supplier is taken and its lines are loaded. While
            ' editing, a PO from a different supplier is refused. A PO with the same supplier has
            ' its ID recorded, but its lines are not loaded.
            If LabelEdit.Visible = False Then
                ComboDari.Text = frmCariPO.returnName
                Fill_Value(frmCariPO.returnID)
            ElseIf frmCariPO.returnName <> ComboDari.Text Then
                WarningMsgBox("Supplier aren't the same as PO")
                Exit Sub
            End If

            If TextNoID.Text.IndexOf(POID) < 0 Then TextNoID.Text &= POID & " "
        End If

        ' Runs even when the dialog returns no ID.
        Hitung_Harga()
    End Sub

    ''' <summary>
    ''' Appends one grid row for each purchase order line that still has quantity to receive.
    ''' Example: 10 ordered and 4 already received gives a row with quantity 6. A fully received
    ''' line is skipped.
    ''' </summary>
    Sub Fill_Value(ByVal poid As String)
        Dim RS As New ADODB.Recordset
        Dim datarow As DataRow

        query = "SELECT Barcode, Nama, Grup, P.Unit, Harga, Jumlah-JumlahDatang Jumlah " & _
               "FROM PODetail AS P " & _
               "LEFT JOIN MasterBarang AS B ON P.BarangMaster_ID = B.MasterBarang_ID " & _
               "WHERE P.PO_ID = '" & Replace(poid, "'", "''") & "' AND Jumlah-JumlahDatang > 0 " & _
               "ORDER BY PODetail_ID "
        SQLCommand(conn, RS, query)

        ' If no line is outstanding, the method stops here, so the supplier and note stay
        ' unchanged and Clean_Up is not called.
        If RS.EOF Then Exit Sub

        ' Only name, group, quantity, unit and price are filled. Kode and BarangID stay empty in
        ' these rows.
        Do Until RS.EOF
            datarow = tCust.NewRow()
            datarow("Nama") = RS.Fields("Nama").Value
            datarow("Grup") = RS.Fields("Grup").Value
            datarow("Jumlah") = Angka(IA(RS.Fields("Jumlah").Value))
            datarow("Satuan") = RS.Fields("Unit").Value
            datarow("Harga") = Angka(IA(RS.Fields("Harga").Value))

            tCust.Rows.Add(datarow)
            RS.Move(1)
        Loop

        ' The PO header sets the supplier and copies the PO note into the receipt note.
        query = "SELECT NAMA, KETERANGAN FROM PO, SUPPLIER WHERE PO.SUPPLIER_ID = SUPPLIER.SUPPLIER_ID AND PO_ID = '" & Replace(poid, "'", "''") & "' "
        SQLCommand(conn, RS, query)
        If Not RS.EOF Then
            ComboDari.Text = RS.Fields("NAMA").Value
            TextKeterangan.Text = RS.Fields("KETERANGAN").Value
        End If

        Call Clean_Up(0)
    End Sub

    Private Sub DataGridPO_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPO.MouseWheel
        ' Gives the grid focus so wheel scrolling goes to it.
        DataGridPO.Select()
    End Sub

    Private Sub DataGridPO_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPO.Enter
        ' Entering the grid jumps to column 0 of the current row. The cell-change handler then
        ' moves this on to the item name column.
        DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 0)
    End Sub

    ''' <summary>
    ''' Runs on every cell move. Each column index from Fill_DataGrid triggers its own step. Lookups
    ''' read and write the bound row through the currency manager's position in the data view, and
    ''' the handler does nothing when there is no current row, which is position -1.
    ''' </summary>
    Private Sub DataGridPO_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridPO.CurrentCellChanged
        Try
            Dim RS As New ADODB.Recordset
            If DataGridPO.DataSource Is Nothing Then Exit Sub

            Dim myCurrencyManager As CurrencyManager = _
            CType(Me.BindingContext(DataGridPO.DataSource, _
            DataGridPO.DataMember), CurrencyManager)
            Dim myDataView As DataView = CType(myCurrencyManager.List, DataView)

            If myCurrencyManager.Position = -1 Then Exit Sub

            ' Setting CurrentCell here raises this handler again for the new cell, and the rest of
            ' this run continues with the updated cell.
            If DataGridPO.CurrentCell.ColumnNumber = 0 Then
                DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 1)
            End If

            ' Leaving the hidden BarangID column wraps to column 0 of the next row, which is then
            ' moved on to its item name.
            If DataGridPO.CurrentCell.ColumnNumber = 6 Then
                DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber + 1, 0)
            End If

            ' Arriving at the group column means the item name was just left. A name with text is
            ' checked against active inventory items.
            If DataGridPO.CurrentCell.ColumnNumber = 2 And IP(myDataView(myCurrencyManager.Position).Row(1).ToString) <> "" Then
                Dim Barang As String = IP(myDataView(myCurrencyManager.Position).Row(1).ToString)

                ' A " :> " suffix is cut off before the lookup, for example "Pen :> Box" becomes
                ' "Pen". A suffix at position 0 is not cut because the test is > 0.
                If Barang.IndexOf(" :> ") > 0 Then Barang = Barang.Substring(0, Barang.IndexOf(" :> "))

                query = "SELECT Nama, Grup, Satuan FROM MasterBarang WHERE Nama = '" & Replace(Barang, "'", "''") & "' AND STATUSINVENTORY = 1 AND STATUSAKTIF = 1 "
                SQLCommand(conn, RS, query)
                If Not RS.EOF Then
                    myDataView(myCurrencyManager.Position).Row(2) = RS.Fields("Grup").Value
                    If IP(myDataView(myCurrencyManager.Position).Row(4)) = "" Then myDataView(myCurrencyManager.Position).Row(4) = RS.Fields("Satuan").Value
                    DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 3)
                Else
                    ' With no exact match, the item search dialog opens with the typed name
                    ' already filled in and the inventory filter set. Choosing an item fills the
                    ' row and moves to quantity. Cancelling clears item, group and unit and sends
                    ' the cursor back to the start of the row.
                    Dim frmCariBarang As New FormCariBarang(formMain, "PO", 1)
                    frmCariBarang.LabelJudul.Text = "Receiving"
                    frmCariBarang.TextBarang.Text = IP(myDataView(myCurrencyManager.Position).Row("Nama").ToString)
                    frmCariBarang.CBInv.Text = "YES"
                    frmCariBarang.ShowDialog()

                    If frmCariBarang.returnBarang <> "" Then
                        myDataView(myCurrencyManager.Position).Row(1) = frmCariBarang.returnBarang
                        myDataView(myCurrencyManager.Position).Row(2) = frmCariBarang.returnGrup
                        If IP(myDataView(myCurrencyManager.Position).Row(4)) = "" Then myDataView(myCurrencyManager.Position).Row(4) = frmCariBarang.returnSatuan
                        DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 3)
                    Else
                        myDataView(myCurrencyManager.Position).Row(1) = ""
                        myDataView(myCurrencyManager.Position).Row(2) = ""
                        myDataView(myCurrencyManager.Position).Row(4) = ""
                        DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 0)
                    End If
                End If
            End If

            ' At the quantity column the name is checked again. A match writes the name back
            ' without its " :> " suffix. A non-inventory name clears the unit and returns the
            ' cursor to column 0.
            If DataGridPO.CurrentCell.ColumnNumber = 3 And IP(myDataView(myCurrencyManager.Position).Row(1).ToString) <> "" Then
                Dim Barang As String = IP(myDataView(myCurrencyManager.Position).Row(1).ToString)

                If Barang.IndexOf(" :> ") > 0 Then Barang = Barang.Substring(0, Barang.IndexOf(" :> "))

                query = "SELECT Barcode, Grup, Satuan FROM MasterBarang WHERE Nama = '" & Replace(Barang, "'", "''") & "' AND STATUSINVENTORY = 1 AND STATUSAKTIF = 1 "
                SQLCommand(conn, RS, query)
                If Not RS.EOF Then
                    myDataView(myCurrencyManager.Position).Row(1) = Barang
                    myDataView(myCurrencyManager.Position).Row(2) = RS.Fields("Grup").Value
                    If IP(myDataView(myCurrencyManager.Position).Row(4)) = "" Then myDataView(myCurrencyManager.Position).Row(4) = RS.Fields("Satuan").Value
                Else
                    ShowMsgBox("Item is not an inventory item")
                    myDataView(myCurrencyManager.Position).Row(4) = ""
                    DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 0)
                End If
            End If

            ' From the group column onward, the unit list is rebuilt for the current row's item.
            ' It combines both sides of every conversion plus the item's base unit. UNION lists
            ' a unit that appears in more than one part only once.
            If DataGridPO.CurrentCell.ColumnNumber > 1 Then
                ' The unit list is also cleared for rows with no item name, so such rows offer no
                ' units.
                ComboTextCol_Unit.ColumnComboBox.Items.Clear()
                If IP(myDataView(myCurrencyManager.Position).Row("Nama")) <> "" Then
                    query = "(SELECT DISTINCT Unit1 Unit FROM ConversiBarang LEFT JOIN MasterBarang ON ConversiBarang.MasterBarang_ID = MasterBarang.MasterBarang_ID WHERE NAMA = '" & Replace(IP(myDataView(myCurrencyManager.Position).Row("Nama")), "'", "''") & "' )"
                    query &= "UNION "
                    query &= "(SELECT DISTINCT Unit2 Unit FROM ConversiBarang LEFT JOIN MasterBarang ON ConversiBarang.MasterBarang_ID = MasterBarang.MasterBarang_ID WHERE NAMA = '" & Replace(IP(myDataView(myCurrencyManager.Position).Row("Nama")), "'", "''") & "' )"
                    query &= "UNION "
                    query &= "(SELECT SATUAN Unit FROM MASTERBARANG WHERE NAMA = '" & Replace(IP(myDataView(myCurrencyManager.Position).Row("Nama")), "'", "''") & "' )"
                    query &= "ORDER BY Unit "
                    SQLCommand(conn, RS, query)
                    Do Until RS.EOF
                        ComboTextCol_Unit.ColumnComboBox.Items.Add(RS.Fields(0).Value)
                        RS.Move(1)
                    Loop

                    ' A row still without a unit gets the item's base unit as its default.
                    If IP(myDataView(myCurrencyManager.Position).Row("Satuan")) = "" Then
                        query = "SELECT SATUAN FROM MASTERBARANG WHERE NAMA = '" & Replace(IP(myDataView(myCurrencyManager.Position).Row("Nama")), "'", "''") & "'"
                        SQLCommand(conn, RS, query)
                        If Not RS.EOF Then myDataView(myCurrencyManager.Position).Row("Satuan") = RS.Fields("SATUAN").Value
                    End If
                End If
            End If

            ' Every cell move rewrites a non-empty quantity through the same formatting used for
            ' rows loaded from a PO. After that, Hitung_Harga runs.
            If myDataView(myCurrencyManager.Position).Row(3).ToString <> "" Then _
                myDataView(myCurrencyManager.Position).Row(3) = Angka(IA(myDataView(myCurrencyManager.Position).Row(3)))

            Hitung_Harga()
        Catch ex As Exception
            ' Errors are shown as warnings and the grid stays as it is. The cell move is not
            ' undone.
            WarningMsgBox(Err.Description)
        End Try
    End Sub

End Class
