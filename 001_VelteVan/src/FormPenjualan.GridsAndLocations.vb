' Sets up the sales form's in-memory grids and the paged location buttons that start item
' selection. Set_DataGrid builds four DataGrids: transaction, order, payment and a third table
' bound to DataGridZ. Each gets a new DataSet and DataTable of untyped columns plus a table style
' built with the two column helpers. Display_Location shows rows of the gudang table four at a
' time, starting at the offset held in TextLocation. Picking a location stores its name in
' TextLocationPilih and resets the category and food pages through Set_InitialKategoriFood, which
' may pick a lone category or item itself.
Imports ADODB

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    Public Sub Set_DataGrid()
        Dim Col_No, Col_Category, Col_Item, Col_Notes, Col_Qty, Col_Harga, Col_Disc, Col_Status, Col_Print, Col_Split As DataColumn
        Dim Col_ID, Col_Tipe As DataColumn
        Dim Col_Jumlah As DataColumn
        Dim Cm, CmC, CmZ As CurrencyManager

        ' Every call replaces DataSet, DataSetC, dsPembayaran and DataSetZ with empty ones, so
        ' rows already in the grids are dropped; rows should be added only after this has run.
        DataSet = New DataSet("myDataSet")
        tCust = New DataTable("PurchaseOrder")

        DataGridTransaksi.TableStyles.Clear()

        ' Columns made with only a name hold strings, so Qty, Harga and Disc must be converted
        ' before any arithmetic; Num and Print exist so code can keep values per row that the grid
        ' hides further down.
        Col_No = New DataColumn("No") : tCust.Columns.Add(Col_No)
        Col_Item = New DataColumn("Item") : tCust.Columns.Add(Col_Item)
        Col_Qty = New DataColumn("Qty") : tCust.Columns.Add(Col_Qty)
        Col_Harga = New DataColumn("Harga") : tCust.Columns.Add(Col_Harga)
        Col_Disc = New DataColumn("Disc") : tCust.Columns.Add(Col_Disc)
        Col_Status = New DataColumn("Status") : tCust.Columns.Add(Col_Status)
        Col_Notes = New DataColumn("Num") : tCust.Columns.Add(Col_Notes)
        Col_Print = New DataColumn("Print") : tCust.Columns.Add(Col_Print)
        DataSet.Tables.Add(tCust)

        ' The style's MappingName must equal the bound table's name, "PurchaseOrder", or the grid
        ' ignores the style and shows default columns; all four tables can share that name because
        ' each sits in its own DataSet.
        DataGridTransaksi.SetDataBinding(DataSet, "PurchaseOrder")

        Dim gridCustList As New DataGridTableStyle
        gridCustList.MappingName = "PurchaseOrder"
        Set_Color_Grid(gridCustList)
        gridCustList.PreferredRowHeight = 28

        Dim colCustomernumber As New DataGridTextBoxColumn
        ' The last argument 1 would left-align, but the next lines override it with centre
        ' alignment and make the column read-only.
        Set_TextCol(colCustomernumber, "No", "#", 30, 1)
        colCustomernumber.ReadOnly() = True
        colCustomernumber.Alignment = HorizontalAlignment.Center
        gridCustList.GridColumnStyles.Add(colCustomernumber)

        Dim colCustomerName As New DataGridTextBoxColumn
        Set_TextCol(colCustomerName, "Item", "Item", 210, 1)
        colCustomerName.ReadOnly = True
        gridCustList.GridColumnStyles.Add(colCustomerName)

        Dim colQty As New DataGridTextBoxColumn
        Set_TextCol(colQty, "Qty", "Qty", 30, 0)
        colQty.ReadOnly = True
        gridCustList.GridColumnStyles.Add(colQty)

        Dim colAddress As New DataGridTextBoxColumn
        Set_TextCol(colAddress, "Harga", "Price", 60, 0)
        colAddress.ReadOnly = True
        gridCustList.GridColumnStyles.Add(colAddress)

        Dim colDisc As New DataGridTextBoxColumn
        ' Width 0 hides the column on screen while the grid still carries its value; Disc, Status,
        ' Num and Print are all hidden this way.
        Set_TextCol(colDisc, "Disc", "", 0, 0)
        colDisc.ReadOnly = True
        gridCustList.GridColumnStyles.Add(colDisc)

        Dim colstatus As New DataGridTextBoxColumn
        Set_TextCol(colstatus, "Status", "", 0, 1)
        colstatus.ReadOnly = True
        gridCustList.GridColumnStyles.Add(colstatus)

        Dim colNum As New DataGridTextBoxColumn
        Set_TextCol(colNum, "Num", "", 0, 1)
        colNum.ReadOnly = True
        gridCustList.GridColumnStyles.Add(colNum)

        Dim colPrint As New DataGridTextBoxColumn
        Set_TextCol(colPrint, "Print", "", 0, 1)
        colPrint.ReadOnly = True
        gridCustList.GridColumnStyles.Add(colPrint)

        gridCustList.AllowSorting = False 'set not sorting
        DataGridTransaksi.TableStyles.Add(gridCustList)

        ' The CurrencyManager for the bound table yields the DataView the grid really shows;
        ' turning off AllowNew and AllowDelete removes the blank new row and Delete-key removal,
        ' so rows change only through code acting on tCust.
        Cm = BindingContext.Item(DataGridTransaksi.DataSource, DataGridTransaksi.DataMember)
        Dim dv As DataView = CType(Cm.List, DataView)

        dv.AllowNew = False
        dv.AllowDelete = False

        DataSetC = New DataSet("myDataSetC")
        tCustC = New DataTable("PurchaseOrder")

        DataGridOrder.TableStyles.Clear()

        ' The order table also holds Kategori, Notes and Split; Kategori, Disc and Num are hidden
        ' below, while Status and Split stay visible.
        Col_No = New DataColumn("No") : tCustC.Columns.Add(Col_No)
        Col_Category = New DataColumn("Kategori") : tCustC.Columns.Add(Col_Category)
        Col_Item = New DataColumn("Item") : tCustC.Columns.Add(Col_Item)
        Col_Notes = New DataColumn("Notes") : tCustC.Columns.Add(Col_Notes)
        Col_Qty = New DataColumn("Qty") : tCustC.Columns.Add(Col_Qty)
        Col_Harga = New DataColumn("Harga") : tCustC.Columns.Add(Col_Harga)
        Col_Disc = New DataColumn("Disc") : tCustC.Columns.Add(Col_Disc)
        Col_Status = New DataColumn("Status") : tCustC.Columns.Add(Col_Status)
        Col_Print = New DataColumn("Num") : tCustC.Columns.Add(Col_Print)
        Col_Split = New DataColumn("Split") : tCustC.Columns.Add(Col_Split)
        DataSetC.Tables.Add(tCustC)

        DataGridOrder.SetDataBinding(DataSetC, "PurchaseOrder")

        Dim gridOrderList As New DataGridTableStyle
        gridOrderList.MappingName = "PurchaseOrder"
        Set_Color_Grid(gridOrderList)
        gridOrderList.PreferredRowHeight = 34

        Dim colOrderNo As New FormattableTextBoxColumn
        colOrderNo = New FormattableTextBoxColumn
        ' FormattableTextBoxColumn is set up through its own helper because Set_TextCol takes only
        ' a DataGridTextBoxColumn.
        Set_FormattableTextBoxColumn(colOrderNo, "No", "#", 30, 1)
        colOrderNo.ReadOnly() = True
        colOrderNo.Alignment = HorizontalAlignment.Center
        gridOrderList.GridColumnStyles.Add(colOrderNo)

        Dim colOrderCategory As New FormattableTextBoxColumn
        Set_FormattableTextBoxColumn(colOrderCategory, "Kategori", "", 0, 1)
        colOrderCategory.ReadOnly() = True
        gridOrderList.GridColumnStyles.Add(colOrderCategory)

        Dim colOrderItem As New FormattableTextBoxColumn
        Set_FormattableTextBoxColumn(colOrderItem, "Item", "Item", 240, 1)
        colOrderItem.ReadOnly() = True
        gridOrderList.GridColumnStyles.Add(colOrderItem)

        Dim colOrderNotes As New FormattableTextBoxColumn
        Set_FormattableTextBoxColumn(colOrderNotes, "Notes", "Notes", 120, 1)
        colOrderNotes.ReadOnly() = True
        gridOrderList.GridColumnStyles.Add(colOrderNotes)

        Dim colOrderQty As New FormattableTextBoxColumn
        Set_FormattableTextBoxColumn(colOrderQty, "Qty", "Qty", 60, 0)
        colOrderQty.ReadOnly() = True
        gridOrderList.GridColumnStyles.Add(colOrderQty)

        Dim colOrderPrice As New FormattableTextBoxColumn
        Set_FormattableTextBoxColumn(colOrderPrice, "Harga", "Price", 80, 0)
        colOrderPrice.ReadOnly() = True
        gridOrderList.GridColumnStyles.Add(colOrderPrice)

        Dim colOrderDisc As New FormattableTextBoxColumn
        Set_FormattableTextBoxColumn(colOrderDisc, "Disc", "", 0, 0)
        colOrderDisc.ReadOnly() = True
        gridOrderList.GridColumnStyles.Add(colOrderDisc)

        Dim colOrderStatus As New FormattableTextBoxColumn
        Set_FormattableTextBoxColumn(colOrderStatus, "Status", "Status", 70, 1)
        colOrderStatus.ReadOnly() = True
        gridOrderList.GridColumnStyles.Add(colOrderStatus)

        Dim colOrderNum As New FormattableTextBoxColumn
        Set_FormattableTextBoxColumn(colOrderNum, "Num", "", 0, 0)
        colOrderNum.ReadOnly() = True
        gridOrderList.GridColumnStyles.Add(colOrderNum)

        Dim colOrderSplit As New FormattableTextBoxColumn
        Set_FormattableTextBoxColumn(colOrderSplit, "Split", "Split", 40, 0)
        colOrderSplit.ReadOnly() = True
        gridOrderList.GridColumnStyles.Add(colOrderSplit)

        gridOrderList.AllowSorting = False 'set not sorting
        DataGridOrder.TableStyles.Add(gridOrderList)

        CmC = BindingContext.Item(DataGridOrder.DataSource, DataGridOrder.DataMember)
        Dim dvC As DataView = CType(CmC.List, DataView)

        dvC.AllowNew = False
        dvC.AllowDelete = False

        ' The payment grid keeps an ID for each row in a hidden zero-width column, with Tipe and
        ' Jumlah shown as Type and Amount.
        dsPembayaran = New DataSet("Pembayaran")
        tCustPembayaran = New DataTable("Pembayaran")

        Col_ID = New DataColumn("ID") : tCustPembayaran.Columns.Add(Col_ID)
        Col_Tipe = New DataColumn("Tipe") : tCustPembayaran.Columns.Add(Col_Tipe)
        Col_Jumlah = New DataColumn("Jumlah") : tCustPembayaran.Columns.Add(Col_Jumlah)
        dsPembayaran.Tables.Add(tCustPembayaran)

        DataGridPembayaran.TableStyles.Clear()
        DataGridPembayaran.SetDataBinding(dsPembayaran, "Pembayaran")
        Dim gridPembayaran As New DataGridTableStyle()
        gridPembayaran.MappingName = "Pembayaran"
        Set_Color_Grid(gridPembayaran)

        Dim colPembayaranID, colPembayaranTipe, colPembayaranNilai As DataGridTextBoxColumn
        colPembayaranID = New DataGridTextBoxColumn()
        Set_TextCol(colPembayaranID, "ID", "", 0, 0)
        gridPembayaran.GridColumnStyles.Add(colPembayaranID)

        colPembayaranTipe = New DataGridTextBoxColumn()
        Set_TextCol(colPembayaranTipe, "Tipe", "Type", 100, 1)
        gridPembayaran.GridColumnStyles.Add(colPembayaranTipe)

        colPembayaranNilai = New DataGridTextBoxColumn()
        Set_TextCol(colPembayaranNilai, "Jumlah", "Amount", 70, 0)
        gridPembayaran.GridColumnStyles.Add(colPembayaranNilai)

        DataGridPembayaran.TableStyles.Add(gridPembayaran)

        DataSetZ = New DataSet("myDataSetZ")
        tCustZ = New DataTable("PurchaseOrder")

        DataGridZ.TableStyles.Clear()

        ' Jumlah holds the value shown under the header "Qty" in this grid.
        Col_No = New DataColumn("No") : tCustZ.Columns.Add(Col_No)
        Col_Item = New DataColumn("Item") : tCustZ.Columns.Add(Col_Item)
        Col_Jumlah = New DataColumn("Jumlah") : tCustZ.Columns.Add(Col_Jumlah)
        DataSetZ.Tables.Add(tCustZ)

        DataGridZ.SetDataBinding(DataSetZ, "PurchaseOrder")

        Dim gridCustListZ As New DataGridTableStyle
        gridCustListZ.MappingName = "PurchaseOrder"
        Set_Color_Grid(gridCustListZ)
        gridCustListZ.PreferredRowHeight = 34

        Dim colZNo As New FormattableTextBoxColumn
        Set_FormattableTextBoxColumn(colZNo, "No", "No", 40, 1)
        colZNo.ReadOnly() = True
        colZNo.Alignment = HorizontalAlignment.Center
        gridCustListZ.GridColumnStyles.Add(colZNo)

        Dim colZItem As New FormattableTextBoxColumn
        Set_FormattableTextBoxColumn(colZItem, "Item", "Item", 200, 1)
        colZItem.ReadOnly() = True
        gridCustListZ.GridColumnStyles.Add(colZItem)

        Dim colJumlah As New FormattableTextBoxColumn
        Set_FormattableTextBoxColumn(colJumlah, "Jumlah", "Qty", 70, 0)
        ' Set after the helper call, this replaces the empty NullText the helper sets, so a
        ' missing Jumlah shows "-"; done the other way round, the dash would be lost.
        colJumlah.NullText = "-"
        colJumlah.Alignment = HorizontalAlignment.Center
        gridCustListZ.GridColumnStyles.Add(colJumlah)

        gridCustListZ.AllowSorting = False
        DataGridZ.TableStyles.Add(gridCustListZ)

        CmZ = BindingContext.Item(DataGridZ.DataSource, DataGridZ.DataMember)
        Dim dvZ As DataView = CType(CmZ.List, DataView)

        dvZ.AllowNew = False
        dvZ.AllowDelete = False
    End Sub

    ''' <summary>
    ''' Despite its name, the last parameter sets only alignment: 0 aligns right for numbers and any
    ''' other value aligns left. For example, ("Harga", "Price", 60, 0) gives a right-aligned
    ''' 60-pixel Price column. NullText is always empty, so DBNull cells show blank.
    ''' </summary>
    Public Sub Set_TextCol(ByRef dgtc As DataGridTextBoxColumn, ByVal mappingname As String, _
                           ByVal headertext As String, ByVal width As Integer, ByVal nulltext As Integer)
        dgtc.MappingName = mappingname
        dgtc.HeaderText = headertext
        dgtc.Width = width
        dgtc.NullText = ""
        If nulltext = 0 Then
            dgtc.Alignment = HorizontalAlignment.Right
        Else
            dgtc.Alignment = HorizontalAlignment.Left
        End If
    End Sub

    ''' <summary>
    ''' Applies the same rules as Set_TextCol to a FormattableTextBoxColumn: mapping, header, width,
    ''' empty NullText, and right alignment only when the last argument is 0.
    ''' </summary>
    Public Sub Set_FormattableTextBoxColumn(ByRef dgtc As FormattableTextBoxColumn, ByVal mappingname As String, ByVal headertext As String, ByVal width As Integer, ByVal nulltext As Integer)
        dgtc.MappingName = mappingname
        dgtc.HeaderText = headertext
        dgtc.Width = width
        dgtc.NullText = ""
        If nulltext = 0 Then
            dgtc.Alignment = HorizontalAlignment.Right
        Else
            dgtc.Alignment = HorizontalAlignment.Left
        End If
    End Sub

#Region "Location"
    ''' <summary>
    ''' All four buttons are hidden first so that, when a page returns fewer than four rows, buttons
    ''' left over from the previous page do not stay visible.
    ''' </summary>
    Private Sub Display_Location()
        ButtonLocation1.Visible = False
        ButtonLocation2.Visible = False
        ButtonLocation3.Visible = False
        ButtonLocation4.Visible = False

        Dim rs As New Recordset
        Dim a As Integer
        a = 0

        ' ROW_NUMBER over gudang_id gives a fixed order; the BETWEEN range covers four positions
        ' after the offset, so if IA(TextLocation.Text) gives 4, rows 5 through 8 are returned.
        query = "SELECT * FROM (" & _
                    "SELECT *, ROW_NUMBER() OVER (ORDER BY gudang_id) RowNumber " & _
                    "FROM gudang) T " & _
                "WHERE T.RowNumber BETWEEN " & IA(TextLocation.Text) + 1 & " AND " & IA(TextLocation.Text) + 4 & " "
        Call SQLCommand(conn, rs, query)
        ' a counts returned rows from 0 and chooses which of the four buttons each row fills; the
        ' range limits a page to four rows.
        Do While Not rs.EOF
            Create_Gudang(rs, a)

            a = a + 1

            rs.Move(1)
        Loop
    End Sub

    ''' <summary>
    ''' Fills the button picked by counter (0 to 3) with the Gudang value; any other counter changes
    ''' nothing. The button whose text equals TextLocationPilih gets Popup style, so the current
    ''' choice stays marked when pages change.
    ''' </summary>
    Private Sub Create_Gudang(ByVal rs As Recordset, ByVal counter As Integer)
        If counter = 0 Then
            ButtonLocation1.Visible = True

            ButtonLocation1.Text = rs.Fields("Gudang").Value

            If rs.Fields("Gudang").Value = TextLocationPilih.Text Then
                ButtonLocation1.FlatStyle = Windows.Forms.FlatStyle.Popup
            Else
                ButtonLocation1.FlatStyle = Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 1 Then
            ButtonLocation2.Visible = True

            ButtonLocation2.Text = rs.Fields("Gudang").Value

            If rs.Fields("Gudang").Value = TextLocationPilih.Text Then
                ButtonLocation2.FlatStyle = Windows.Forms.FlatStyle.Popup
            Else
                ButtonLocation2.FlatStyle = Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 2 Then
            ButtonLocation3.Visible = True

            ButtonLocation3.Text = rs.Fields("Gudang").Value

            If rs.Fields("Gudang").Value = TextLocationPilih.Text Then
                ButtonLocation3.FlatStyle = Windows.Forms.FlatStyle.Popup
            Else
                ButtonLocation3.FlatStyle = Windows.Forms.FlatStyle.Flat
            End If
        ElseIf counter = 3 Then
            ButtonLocation4.Visible = True

            ButtonLocation4.Text = rs.Fields("Gudang").Value

            If rs.Fields("Gudang").Value = TextLocationPilih.Text Then
                ButtonLocation4.FlatStyle = Windows.Forms.FlatStyle.Popup
            Else
                ButtonLocation4.FlatStyle = Windows.Forms.FlatStyle.Flat
            End If
        End If
    End Sub

    ''' <summary>
    ''' Advances the location page by four, wrapping to the first page once the next offset would
    ''' pass the row count.
    ''' </summary>
    Private Sub ButtonNextLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonNextLocation.Click
        Dim rs As New Recordset

        query = "select count(*) from gudang "
        Call SQLCommand(conn, rs, query)

        ' Example with 10 gudang rows: offset 4 gives 8 < 10, so offset 8 shows rows 9 and 10;
        ' from offset 8, 12 >= 10 wraps back to "0". With exactly 8 rows, offset 4 also wraps,
        ' since 8 >= 8.
        If IA(TextLocation.Text) + 4 >= rs.Fields(0).Value Then
            TextLocation.Text = "0"
        Else
            TextLocation.Text = IA(TextLocation.Text) + 4
        End If

        Call Display_Location()
    End Sub

    ''' <summary>
    ''' Each location button passes its fixed position, 0 to 3, to Set_LocationAktif.
    ''' </summary>
    Private Sub ButtonLocation1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLocation1.Click
        Call Set_LocationAktif(0)
    End Sub

    Private Sub ButtonLocation2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLocation2.Click
        Call Set_LocationAktif(1)
    End Sub

    Private Sub ButtonLocation3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLocation3.Click
        Call Set_LocationAktif(2)
    End Sub

    Private Sub ButtonLocation4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLocation4.Click
        Call Set_LocationAktif(3)
    End Sub

    ''' <summary>
    ''' All four buttons go back to Flat first, so at most one ends up Popup after this runs.
    ''' </summary>
    Private Sub Set_LocationAktif(ByVal counter As Integer)
        ButtonLocation1.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonLocation2.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonLocation3.FlatStyle = Windows.Forms.FlatStyle.Flat
        ButtonLocation4.FlatStyle = Windows.Forms.FlatStyle.Flat

        ' Call_Batal runs before any new location is chosen, including when a white button only
        ' hides the panels.
        Call Call_Batal()

        If counter = 0 Then
            ' A white button does not select a location; it hides the category and food panels.
            ' Any other colour marks the button, stores its text in TextLocationPilih for
            ' Create_Gudang to match later, and reloads categories and food.
            If ButtonLocation1.BackColor = Color.White Then
                PanelKategori.Visible = False
                PanelFood.Visible = False
            Else
                ButtonLocation1.FlatStyle = Windows.Forms.FlatStyle.Popup
                TextLocationPilih.Text = ButtonLocation1.Text

                Call Set_InitialKategoriFood()
            End If
        ElseIf counter = 1 Then
            If ButtonLocation2.BackColor = Color.White Then
                PanelKategori.Visible = False
                PanelFood.Visible = False
            Else
                ButtonLocation2.FlatStyle = Windows.Forms.FlatStyle.Popup
                TextLocationPilih.Text = ButtonLocation2.Text

                Call Set_InitialKategoriFood()
            End If
        ElseIf counter = 2 Then
            If ButtonLocation3.BackColor = Color.White Then
                PanelKategori.Visible = False
                PanelFood.Visible = False
            Else
                ButtonLocation3.FlatStyle = Windows.Forms.FlatStyle.Popup
                TextLocationPilih.Text = ButtonLocation3.Text

                Call Set_InitialKategoriFood()
            End If
        ElseIf counter = 3 Then
            If ButtonLocation4.BackColor = Color.White Then
                PanelKategori.Visible = False
                PanelFood.Visible = False
            Else
                ButtonLocation4.FlatStyle = Windows.Forms.FlatStyle.Popup
                TextLocationPilih.Text = ButtonLocation4.Text

                Call Set_InitialKategoriFood()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets category and food paging to the first page, shows both panels, then sets paging
    ''' buttons and automatic picks from counts that use the same filter as the lists.
    ''' </summary>
    Private Sub Set_InitialKategoriFood()
        Dim rs As New Recordset

        ' The offsets go back to "0" before Display_Kategori and Display_Food read them, so the
        ' first page is shown.
        TextKategori.Text = "0"
        TextFood.Text = "0"

        PanelKategori.Visible = True
        PanelFood.Visible = True

        Call Display_Kategori()
        Call Display_Food(False)

        ' The next-category button is hidden first and shown again only when the count below is
        ' above 8, the number of category buttons.
        ButtonNextKategori.Visible = False

        ' Uses the same statusaktif, statusjual and statusopenitem filter as Display_Kategori, so
        ' the count matches the groups that can appear as buttons.
        query = "select count(distinct grup) from MasterBarang where statusaktif = 1 and statusjual = 1 and statusopenitem = 0 "
        Call SQLCommand(conn, rs, query)

        ' With exactly one group there is nothing to choose, so its grup is put in
        ' TextKategoriPilih and the first category button is made active right away.
        If IA(rs.Fields(0).Value) = 1 Then
            query = "select grup from MasterBarang where statusaktif = 1 and statusjual = 1 and statusopenitem = 0 "
            Call SQLCommand(conn, rs, query)

            If rs.EOF = False Then
                TextKategoriPilih.Text = rs.Fields(0).Value

                Call Set_KategoriAktif(0)
            End If
        ElseIf IA(rs.Fields(0).Value) > 8 Then
            ButtonNextKategori.Visible = True
        End If

        ' The second count also counts the unit variants that Display_Food lists.
        query = "select count(distinct nama), count(distinct entry) from " & MenuEntries & "where statusaktif = 1 and statusjual = 1 and statusopenitem = 0 "
        ' The same rs is passed to each SQLCommand call and read straight after it, so each check
        ' reads the result of the query just before it.
        Call SQLCommand(conn, rs, query)

        ' One distinct nama means a single item, which is selected at once through
        ' Set_FoodAktif(0).
        If IA(rs.Fields(0).Value) = 1 Then
            query = "select nama from MasterBarang where statusaktif = 1 and statusjual = 1 and statusopenitem = 0 "
            Call SQLCommand(conn, rs, query)

            If rs.EOF = False Then
                TextFoodPilih.Text = rs.Fields(0).Value

                Call Set_FoodAktif(0)
            End If
        ElseIf IA(rs.Fields(1).Value) > 30 Then
            ButtonPrevFood.Visible = True
            ButtonNextFood.Visible = True
        End If
    End Sub
#End Region

#Region "Kategori"
    ''' <summary>
    ''' All eight category buttons are hidden before filling, so a short last page leaves no stale
    ''' buttons.
    ''' </summary>
    Private Sub Display_Kategori()
        ButtonKategori1.Visible = False
        ButtonKategori2.Visible = False
        ButtonKategori3.Visible = False
        ButtonKategori4.Visible = False
        ButtonKategori5.Visible = False
        ButtonKategori6.Visible = False
        ButtonKategori7.Visible = False
        ButtonKategori8.Visible = False

        Dim rs As New Recordset
        Dim a As Integer
        a = 0

        ' DENSE_RANK is used with DISTINCT so each grup appears once with gap-free ranks: groups
        ' A, A, B, C rank 1, 1, 2, 3 and collapse to A1, B2, C3. ROW_NUMBER would give each row
        ' its own number and keep duplicates. The BETWEEN range then takes eight ranks after the
        ' offset.
        query = "select * from (select distinct grup, dense_rank() over (order by grup) rownumber from MasterBarang where statusaktif = 1 and statusjual = 1 and statusopenitem = 0) t " & _
                "where t.rownumber between " & IA(TextKategori.Text) + 1 & " AND " & IA(TextKategori.Text) + 8 & " "
        Call SQLCommand(conn, rs, query)
        ' Each returned group goes to Create_Kategori with its position on the page, 0 upward.
        Do While Not rs.EOF
            Create_Kategori(rs, a)

            a = a + 1

            rs.Move(1)
        Loop
    End Sub

#End Region
End Class
