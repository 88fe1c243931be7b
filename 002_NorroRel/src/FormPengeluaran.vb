' Records, lists, edits and prints outgoing stock transfers, stored as PENGELUARAN header rows
' with PengeluaranDetail lines. On the create panel, lines go into a six-column DataTable bound to
' DataGridPO. DataGridPO_CurrentCellChanged handles cell navigation, item lookup and totals, and
' several handlers also call it directly to recalculate. Saving runs Check_Value, then Save_Value
' writes the header and one detail row per grid line through Run_Query's positional parameters; an
' edit first reverses stock with Barang_Adjustment, deletes the stored rows and re-saves under the
' same number inside one ADO transaction. The view panel lists transfers by year and month through
' SqlClient adapters on myConn, and the print panel fills a scratch Print table on conn_temp
' before binding a Crystal report; F1, F2 and F3 switch among the three panels.
Imports System.Data.SqlClient

Public Class FormPengeluaran

    ''' <summary>
    ''' Set once in the constructor; it also supplies both connections and the user name written to
    ''' the log and the report.
    ''' </summary>
    Public formMain As FormMain
    ''' <summary>
    ''' Both connections come from the main form and are not opened here; conn carries all transfer
    ''' reads and writes, and conn_temp only the scratch Print table used for reports.
    ''' </summary>
    Public conn, conn_temp As ADODB.Connection
    ''' <summary>
    ''' Scratch SQL text shared by almost every method; each one overwrites it before use, so its
    ''' value means something only right after it is set.
    ''' </summary>
    Private query As String
    ''' <summary>
    ''' DataSet and tCust are rebuilt by Fill_DataGrid. tCust is the "PurchaseOrder" table bound to
    ''' DataGridPO, and other methods address its columns by position: 0 Kode, 1 Nama, 2 Grup, 3
    ''' Jumlah, 4 Satuan, 5 BarangID.
    ''' </summary>
    Dim DataSet As New DataSet()
    Private tCust As DataTable
    ''' <summary>
    ''' Type-ahead guard shared by ComboDari and ComboDariLihat. While it is False, the next
    ''' TextChanged on either combo skips its lookup and sets the flag back to True. It starts
    ''' False, so the first text change after load is not completed automatically.
    ''' </summary>
    Private keychange As Boolean
    ''' <summary>
    ''' ds and dsdetail back the read-only view grids; Enable_Grid and Fill_LihatGrid clear them
    ''' before each fill so rows from an earlier fill don't remain.
    ''' </summary>
    Dim ds As New DataSet()
    Dim dsdetail As New DataSet()
    Dim dsImport As New DataSet()
    Dim dsImportDetail As New DataSet()
    ''' <summary>
    ''' These adapters are replaced on each fill rather than reused. They run over SqlClient and
    ''' myConn, not over the ADODB conn used everywhere else.
    ''' </summary>
    Dim adap As New SqlClient.SqlDataAdapter
    Dim adapDetail As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Starts as a plain Object and is replaced by a report object in Print.
    ''' </summary>
    Dim cc As Object = New Object
    ''' <summary>
    ''' 0 until Load finishes, then 1; Add_Combo fills the warehouse lists only while it is 0.
    ''' </summary>
    Dim StatusLoad As Integer = 0

    ''' <summary>
    ''' Takes both connections from the main form before InitializeComponent, so they are already
    ''' set when the Load handler runs.
    ''' </summary>
    Public Sub New(ByVal frmMain As FormMain)
        MyBase.New()

        formMain = frmMain
        conn = formMain.conn
        conn_temp = formMain.conn_temp

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The grid and its column styles are built first. Add_Combo then runs while StatusLoad is
    ''' still 0, so the warehouse combos are filled and preset once, and only after that is
    ''' StatusLoad raised. The blank first month entry stands for the whole year in Cari_PO.
    ''' </summary>
    Private Sub FormPengeluaran_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        PanelBuat.Visible = True
        PanelLihat.Visible = False
        LabelEdit.Visible = False
        ButtonUbah.Visible = False
        ButtonBatal.Visible = False

        ComboBulan.Items.Add("")
        Input_Time_Combo(ComboBulan, ComboTahun)
        Fill_DataGrid()
        Add_Combo()

        ' The number generated here is only a preview; ButtonMasuk_Click generates it again from
        ' the chosen date just before saving.
        TextNomorTransfer.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "PENGELUARAN", "P")
        DateTimeTanggal.Select()
        StatusLoad = 1

    End Sub

    ''' <summary>
    ''' F1, F2 and F3 switch to the create, view and print panels and return True, so the key counts
    ''' as handled. Any other key returns False without calling MyBase.ProcessCmdKey.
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
    ''' Each of the three panel routines shows one panel and hides the other two, gives its own tab
    ''' button a white background with black text, gives the other buttons a black background with
    ''' white text, and moves focus into its panel.
    ''' </summary>
    Sub Buat_Panel()
        ComboDari.Select()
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
        ComboLokasi.Select()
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
        ButtonP.Select()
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
    ''' Reloads active supplier names into both the entry combo and the view combo on every call.
    ''' Warehouse names go into ComboGudang and ComboLokasi only on the first call from Load, and
    ''' the warehouse whose Gudang_ID equals GID is preselected in both; later calls leave those
    ''' lists and selections as they are.
    ''' </summary>
    Sub Add_Combo()

        Dim rs As New ADODB.Recordset
        Dim idx As String = ""

        ComboDari.Items.Clear()
        ComboDariLihat.Items.Clear()

        query = "SELECT DISTINCT NAMA FROM SUPPLIER WHERE STATUSAKTIF = 1 ORDER BY NAMA "
        SQLCommand(conn, rs, query)
        Do While Not rs.EOF
            ComboDari.Items.Add(rs(0).Value)
            ComboDariLihat.Items.Add(rs(0).Value)
            rs.Move(1)
        Loop

        If StatusLoad = 0 Then
            ComboGudang.Items.Clear()
            ComboLokasi.Items.Clear()

            ComboLokasi.Items.Add("")
            ComboLokasi.Text = ""

            query = "SELECT DISTINCT GUDANG FROM GUDANG ORDER BY GUDANG "
            SQLCommand(conn, rs, query)
            Do While Not rs.EOF
                ComboGudang.Items.Add(rs(0).Value)
                ComboLokasi.Items.Add(rs(0).Value)
                rs.Move(1)
            Loop

            query = "SELECT GUDANG FROM GUDANG WHERE Gudang_ID = '" & GID & "'"
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                ComboLokasi.Text = IP(rs(0).Value)
                ComboGudang.Text = IP(rs(0).Value)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Runs sql with each '?' bound in order to values: p0 to the first value, p1 to the second,
    ''' and so on. Each value is sent as an input wide-string parameter; Nothing becomes an empty
    ''' string, and the declared size is the value's length but never less than 1. Callers read the
    ''' result of Execute as a recordset for SELECTs and ignore it for INSERT and DELETE.
    ''' </summary>
    Private Function Run_Query(ByVal connection As ADODB.Connection, ByVal sql As String, ByVal ParamArray values() As String) As ADODB.Recordset

        Dim cmd As New ADODB.Command
        Dim i As Integer

        cmd.ActiveConnection = connection
        cmd.CommandText = sql
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        For i = 0 To values.Length - 1
            Dim value As String = If(values(i), "")
            cmd.Parameters.Append(cmd.CreateParameter("p" & i, ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(value.Length, 1), value))
        Next

        Return cmd.Execute()

    End Function

    Private Sub ComboDari_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboDari.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Type-ahead for the supplier name. The typed text is tried first as an exact LIKE pattern and
    ''' then with "%" appended. For example, typing "Ab" when no supplier is named exactly "Ab"
    ''' fills in the first active name in sort order that starts with "Ab", such as "Abadi". The
    ''' text from position 2 to the end is then selected, so further typing replaces the suggestion.
    ''' </summary>
    Private Sub ComboDari_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboDari.TextChanged

        Dim ComboText As String
        Dim rs As New ADODB.Recordset

        ' One lookup is skipped after Back, Delete or Space, so the user can shorten or extend the
        ' text without the suggestion coming straight back; reading the flag also sets it again.
        If Not keychange Then
            keychange = True
            Exit Sub
        End If

        If ComboDari.Text = "" Then
            Exit Sub
        End If

        ComboText = ComboDari.Text

        query = "SELECT TOP 1 NAMA FROM SUPPLIER WHERE NAMA Like ? AND STATUSAKTIF = 1 ORDER BY NAMA "
        rs = Run_Query(conn, query, IP(ComboText))
        If rs.EOF Then
            query = "SELECT TOP 1 NAMA FROM SUPPLIER WHERE NAMA Like ? AND STATUSAKTIF = 1 ORDER BY NAMA "
            rs = Run_Query(conn, query, IP(ComboText) & "%")
        End If

        If Not rs.EOF Then
            ComboDari.Text = rs.Fields("NAMA").Value
            ComboDari.SelectionStart = Len(ComboText)
            ComboDari.SelectionLength = Len(ComboDari.Text)
        End If
    End Sub

    Private Sub ComboDari_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboDari.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keychange = False
        End If

        ' Enter hands focus on to the invoice box through Highlight_Text.
        If e.KeyCode = Keys.Enter Then
            Highlight_Text(TextFaktur)
        End If

    End Sub

    ''' <summary>
    ''' Defines the six columns of the entry table; their order fixes the positional indexes used
    ''' across the form. Kode and BarangID get width 0 and stay hidden. The item name and group
    ''' columns are combo box columns filled from active inventory items and from the Grup table.
    ''' </summary>
    Sub Fill_DataGrid()
        Dim rs As New ADODB.Recordset

        DataSet = New DataSet("myDataSet")
        tCust = New DataTable("PurchaseOrder")

        Dim Kode As DataColumn = New DataColumn("Kode")
        tCust.Columns.Add(Kode)

        Dim Nama As DataColumn = New DataColumn("Nama")
        tCust.Columns.Add(Nama)

        Dim Grup As DataColumn = New DataColumn("Grup")
        tCust.Columns.Add(Grup)

        Dim Jumlah As DataColumn = New DataColumn("Jumlah")
        tCust.Columns.Add(Jumlah)

        Dim satuan As DataColumn = New DataColumn("Satuan")
        tCust.Columns.Add(satuan)

        Dim BarangID As DataColumn = New DataColumn("BarangID")
        tCust.Columns.Add(BarangID)

        DataSet.Tables.Add(tCust)

        ' The grid applies the table style because the style's MappingName matches the table name
        ' given here.
        DataGridPO.SetDataBinding(DataSet, "PurchaseOrder")

        Dim myDataGridTableStyle As New DataGridTableStyle()
        myDataGridTableStyle.MappingName = "PurchaseOrder"

        Set_Color_Grid(myDataGridTableStyle)

        myDataGridTableStyle.PreferredRowHeight = 22

        Dim ColStyle As New DataGridTextBoxColumn
        Set_TextCol(ColStyle, "Kode", "Barcode", 0, 1)
        myDataGridTableStyle.GridColumnStyles.Add(ColStyle)

        Dim ColStyleB As DataGridComboBoxColumn
        ColStyleB = New DataGridComboBoxColumn(conn, 4)
        Set_TextCol(ColStyleB, "Nama", "ITEM NAME", 300, 1)
        myDataGridTableStyle.GridColumnStyles.Add(ColStyleB)

        ' Only the name (field 0) is added to the list; the price column is selected but not read
        ' here.
        query = "SELECT DISTINCT Nama, HargaBeli Harga FROM MasterBarang WHERE STATUSINVENTORY = 1 AND STATUSAKTIF = 1 ORDER BY Nama"
        SQLCommand(conn, rs, query)
        ColStyleB.ColumnComboBox.Items.Clear()
        Do While Not rs.EOF
            ColStyleB.ColumnComboBox.Items.Add(rs(0).Value)
            rs.Move(1)
        Loop
        ColStyleB.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDown

        ColStyleB = New DataGridComboBoxColumn(conn, 2)
        Set_TextCol(ColStyleB, "Grup", "GROUP", 200, 1)
        myDataGridTableStyle.GridColumnStyles.Add(ColStyleB)
        query = "SELECT DISTINCT Grup FROM Grup ORDER BY Grup"
        SQLCommand(conn, rs, query)
        ColStyleB.ColumnComboBox.Items.Clear()
        Do While Not rs.EOF
            ColStyleB.ColumnComboBox.Items.Add(rs("Grup").Value)
            rs.Move(1)
        Loop
        ColStyleB.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDown

        ColStyle = New DataGridTextBoxColumn
        Set_TextCol(ColStyle, "Jumlah", "QTY", 100, 0)
        myDataGridTableStyle.GridColumnStyles.Add(ColStyle)

        ColStyle = New DataGridTextBoxColumn
        Set_TextCol(ColStyle, "Satuan", "UNIT", 100, 1)
        ' Unit is read-only because DataGridPO_CurrentCellChanged fills it from the item lookup.
        ColStyle.ReadOnly = True
        myDataGridTableStyle.GridColumnStyles.Add(ColStyle)

        ColStyle = New DataGridTextBoxColumn
        Set_TextCol(ColStyle, "BarangID", "", 0, 1)
        ColStyle.ReadOnly = True
        myDataGridTableStyle.GridColumnStyles.Add(ColStyle)

        myDataGridTableStyle.AllowSorting = False
        DataGridPO.TableStyles.Add(myDataGridTableStyle)

    End Sub

    ''' <summary>
    ''' nulltext 0 marks a numeric column: empty cells show "0" (the integer converted to text) and
    ''' values are right-aligned. Any other value makes empty cells show blank. The method only sets
    ''' properties on the column object passed in.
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
        End If

    End Sub

    ''' <summary>
    ''' Opens the PO search dialog and does nothing if no PO is chosen. In create mode it copies the
    ''' PO's supplier name and appends the PO's outstanding lines. In edit mode it loads nothing and
    ''' only warns when the PO's supplier differs from the one on screen.
    ''' </summary>
    Private Sub ButtonAmbilPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim frmCariPO As New FormCariPO(conn, formMain, "PO")
        Dim POID As String

        frmCariPO.ShowDialog()

        POID = frmCariPO.returnID

        If Not POID = "" Then
            If Not LabelEdit.Visible Then

                ComboDari.Text = frmCariPO.returnName
                Fill_Value(frmCariPO.returnID)

            ElseIf Not frmCariPO.returnName = ComboDari.Text Then

                WarningMsgBox("Supplier aren't the same as PO")
                Exit Sub

            End If
        End If

    End Sub

    ''' <summary>
    ''' Appends one row for each PO line that still has quantity outstanding, computed as ordered
    ''' minus arrived. For example, 10 ordered with 4 arrived gives a row of 6, and a fully
    ''' delivered line is left out. Rows already in the grid are kept. Barcode and price are
    ''' selected but not copied, so Kode stays empty.
    ''' </summary>
    Sub Fill_Value(ByVal poid As String)

        Dim rs As New ADODB.Recordset

        query = "SELECT Barcode, Nama, Grup, Satuan, Harga, " _
        & "Jumlah-JumlahDatang Jumlah " _
        & "FROM PODetail AS P LEFT JOIN MasterBarang AS B ON P.BarangMaster_ID = B.MasterBarang_ID " _
        & "WHERE P.PO_ID = ? AND Jumlah-JumlahDatang > 0 ORDER BY PODetail_ID "

        rs = Run_Query(conn, query, poid)
        If rs.EOF Then Exit Sub

        Dim Row As DataRow

        Do While Not rs.EOF
            Row = tCust.NewRow()
            Row("Nama") = rs("Nama").Value
            Row("Grup") = rs("Grup").Value
            Row("Jumlah") = Angka(IA(rs("Jumlah").Value))
            Row("Satuan") = rs("Satuan").Value
            tCust.Rows.Add(Row)
            rs.Move(1)
        Loop

        ' The PO's supplier name is written into the notes box. Clean_Up is called only for its
        ' messages; its result is ignored.
        query = "SELECT NAMA FROM PO, SUPPLIER WHERE PO.SUPPLIER_ID = SUPPLIER.SUPPLIER_ID AND PO_ID = ? "
        rs = Run_Query(conn, query, poid)
        If Not rs.EOF Then
            TextKeterangan.Text = rs("NAMA").Value
        End If

        Clean_Up(0)

    End Sub

    Private Sub DataGridPO_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPO.MouseWheel
        DataGridPO.Select()
    End Sub

    ''' <summary>
    ''' Entering the grid resets focus to column 0. DataGridPO_CurrentCellChanged then moves it on
    ''' to the item name, because the barcode column is hidden.
    ''' </summary>
    Private Sub DataGridPO_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPO.Enter

        DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 0)

    End Sub

    ''' <summary>
    ''' Runs on every cell move and is also called directly to recalculate by the discount, tax and
    ''' extra-charge boxes and by the save, edit and update buttons. Assigning CurrentCell inside it
    ''' raises this event again, so each jump below re-enters the handler for the new cell. Any
    ''' exception ends the handler silently and leaves the totals unchanged, for example non-numeric
    ''' text in TextDiscount reaching the division.
    ''' </summary>
    Private Sub DataGridPO_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPO.CurrentCellChanged

        Try

            Dim rs As New ADODB.Recordset
            ' Set up the CurrencyManager of the DataGrid, based on
            ' the DataSource and DataMember.
            Dim myCurrencyManager As CurrencyManager = CType(BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)

            Dim myDV As DataView = CType(myCurrencyManager.List, DataView)

            Dim i As Integer
            Dim Total As Double

            ' Position is -1 when the table has no rows; nothing is checked or totalled then.
            If myCurrencyManager.Position = -1 Then
                Exit Sub
            End If

            Dim NamaBarang, Satuan, Grup As String
            ' Column 0 is skipped to the item name. Leaving the read-only unit column (4) moves to
            ' column 0 of the next row, which in turn lands on that row's item name.
            If DataGridPO.CurrentCell.ColumnNumber = 0 Then
                DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 1)
            End If

            If DataGridPO.CurrentCell.ColumnNumber = 4 Then
                DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber + 1, 0)
            End If

            ' Moving from the name to the group column starts a lookup. Text from " :> " onward is
            ' dropped first, so "Soap :> 5kg" is looked up as "Soap". Because IndexOf must be
            ' above 0, the marker counts only after the first character.
            If DataGridPO.CurrentCell.ColumnNumber = 2 And Not IP(myDV.Item(myCurrencyManager.Position).Row(1).ToString) = "" Then

                NamaBarang = IP(myDV.Item(myCurrencyManager.Position).Row(1).ToString)
                If NamaBarang.IndexOf(" :> ") > 0 Then
                    NamaBarang = NamaBarang.Substring(0, NamaBarang.IndexOf(" :> "))
                End If
                query = "SELECT Nama, Grup, Satuan FROM MasterBarang WHERE Nama = ? AND STATUSINVENTORY = 1 AND STATUSAKTIF = 1 "
                rs = Run_Query(conn, query, NamaBarang)
                ' An exact match among active inventory items fills in group and unit and moves to
                ' the quantity column.
                If Not rs.EOF Then
                    myDV.Item(myCurrencyManager.Position).Row(2) = rs("Grup").Value
                    myDV.Item(myCurrencyManager.Position).Row(4) = rs("Satuan").Value
                    DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 3)
                Else
                    Dim frmCariBarang As New FormCariBarang(formMain, "PO", 1)
                    frmCariBarang.LabelJudul.Text = "Transfer Item"
                    frmCariBarang.TextBarang.Text = IP(myDV.Item(myCurrencyManager.Position).Row("Nama").ToString)
                    frmCariBarang.CBInv.Text = "YES"
                    frmCariBarang.ShowDialog()

                    If Not frmCariBarang.returnBarang = "" Then
                        myDV.Item(myCurrencyManager.Position).Row(1) = frmCariBarang.returnBarang
                        myDV.Item(myCurrencyManager.Position).Row(2) = frmCariBarang.returnGrup
                        myDV.Item(myCurrencyManager.Position).Row(4) = frmCariBarang.returnSatuan
                        DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 3)
                    Else
                        myDV.Item(myCurrencyManager.Position).Row(1) = ""
                        myDV.Item(myCurrencyManager.Position).Row(2) = ""
                        myDV.Item(myCurrencyManager.Position).Row(4) = ""
                        DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 0)
                    End If
                End If
            End If

            ' On the quantity column the name is checked again and the stripped name is written
            ' back, so a name carrying a " :> " suffix is stored without it. A name that is not an
            ' inventory item clears the unit, shows a message and sends the cursor back to column
            ' 0.
            If DataGridPO.CurrentCell.ColumnNumber = 3 And Not IP(myDV.Item(myCurrencyManager.Position).Row(1).ToString) = "" Then

                NamaBarang = IP(myDV.Item(myCurrencyManager.Position).Row(1).ToString)
                If NamaBarang.IndexOf(" :> ") > 0 Then
                    NamaBarang = NamaBarang.Substring(0, NamaBarang.IndexOf(" :> "))
                End If
                query = "SELECT Barcode, Grup, Satuan FROM MasterBarang WHERE Nama = ? AND STATUSINVENTORY = 1 AND STATUSAKTIF = 1 "
                rs = Run_Query(conn, query, NamaBarang)
                If Not rs.EOF Then
                    myDV.Item(myCurrencyManager.Position).Row(1) = NamaBarang
                    myDV.Item(myCurrencyManager.Position).Row(2) = rs("Grup").Value
                    myDV.Item(myCurrencyManager.Position).Row(4) = rs("Satuan").Value
                Else
                    ShowMsgBox("Item is not an inventory item")
                    myDV.Item(myCurrencyManager.Position).Row(4) = ""
                    DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber, 0)
                End If
            End If

            ' A quantity that is not blank is reformatted in place for display.
            If Not myDV.Item(myCurrencyManager.Position).Row(3).ToString = "" Then
                myDV.Item(myCurrencyManager.Position).Row(3) = Angka(IA(myDV.Item(myCurrencyManager.Position).Row(3)))
            End If

            ' Total starts at 0 and this loop only validates quantities. The first non-blank
            ' quantity that is not numeric stops the handler before TextTotalItem and TextTotal
            ' are updated.
            Total = 0
            For i = 0 To myCurrencyManager.Count - 1

                If Not IsNumeric(IA(myDV.Item(i).Row("Jumlah").ToString)) And (Not myDV.Item(i).Row("Jumlah").ToString = "") Then
                    ShowMsgBox("Qty must be a number")
                    DataGridPO.Select(i)
                    DataGridPO.ScrollToRow(i)
                    Exit Sub
                End If

            Next

            ' TextTotalItem counts rows, not quantities.
            TextTotalItem.Text = Angka(myCurrencyManager.Count)

            ' The discount applies to the running Total, then the extra charge is added and tax is
            ' taken as a percentage of that result. Starting from 0, an extra charge of 1,000 with
            ' PPN 10 gives 0 + 1,000 + 100 = 1,100.
            Total *= (1 - TextDiscount.Text / 100)
            Total += IA(TextTambahan.Text)
            Dim emang As Double = IA(TextPPN.Text) / 100 * Total
            Total += emang
            TextTotal.Text = Angka(Total)

            If DataGridPO.CurrentCell.ColumnNumber = 6 Then
                DataGridPO.CurrentCell = New DataGridCell(DataGridPO.CurrentCell.RowNumber + 1, 0)
            End If
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Numeric text with no "." is rewritten with digit grouping and no decimals, and the caret
    ''' moves to the end; for example, 1234 becomes "1,234" in a culture that groups with commas.
    ''' Text containing "." is left as typed. TextPPN, TextTambahan and TextTotal repeat the same
    ''' pattern.
    ''' </summary>
    Private Sub TextTotalItem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTotalItem.TextChanged

        If IsNumeric(TextTotalItem.Text) And Not TextTotalItem.Text = "" Then
            Dim dblText As Double
            dblText = TextTotalItem.Text.IndexOf(".")
            If dblText < 0 Then
                TextTotalItem.Text = FormatNumber(TextTotalItem.Text, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
                TextTotalItem.SelectionStart = Len(TextTotalItem.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Any change to the discount triggers a recalculation, even for non-numeric text, which the
    ''' handler's Try then swallows.
    ''' </summary>
    Private Sub TextDiscount_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextDiscount.TextChanged
        DataGridPO_CurrentCellChanged(sender, e)
    End Sub

    ''' <summary>
    ''' Unlike the discount and the extra charge, tax text triggers a recalculation only when it is
    ''' numeric.
    ''' </summary>
    Private Sub TextPPN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextPPN.TextChanged

        If IsNumeric(TextPPN.Text) And Not TextPPN.Text = "" Then
            Dim dblText As Double
            dblText = TextPPN.Text.IndexOf(".")
            If dblText < 0 Then
                TextPPN.Text = FormatNumber(TextPPN.Text, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
                TextPPN.SelectionStart = Len(TextPPN.Text)
            End If
            DataGridPO_CurrentCellChanged(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' The extra charge triggers a recalculation on every change, numeric or not.
    ''' </summary>
    Private Sub TextTambahan_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTambahan.TextChanged
        If IsNumeric(TextTambahan.Text) And Not TextTambahan.Text = "" Then
            Dim dblText As Double
            dblText = TextTambahan.Text.IndexOf(".")
            If dblText < 0 Then
                TextTambahan.Text = FormatNumber(TextTambahan.Text, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
                TextTambahan.SelectionStart = Len(TextTambahan.Text)
            End If
        End If

        DataGridPO_CurrentCellChanged(sender, e)
    End Sub

    Private Sub TextTotal_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextTotal.TextChanged

        If IsNumeric(TextTotal.Text) And Not TextTotal.Text = "" Then
            Dim dblText As Double
            dblText = TextTotal.Text.IndexOf(".")
            If dblText < 0 Then
                TextTotal.Text = FormatNumber(TextTotal.Text, 0, TriState.UseDefault, TriState.UseDefault, TriState.True)
                TextTotal.SelectionStart = Len(TextTotal.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the create panel. Rows are removed from last to first so each RemoveAt index still
    ''' points at an existing row. AllowDelete is switched on first because Fill_Datagrid_Edit
    ''' switches it off. Add_Combo then reloads the supplier list.
    ''' </summary>
    Sub Clear_Data()

        Dim myCurrencyManager As CurrencyManager = CType(BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)
        Dim myDV As DataView = CType(myCurrencyManager.List, DataView)

        Dim n As Integer = myCurrencyManager.Count - 1

        myDV.AllowDelete = True
        Do Until n < 0
            myCurrencyManager.RemoveAt(n)
            n -= 1
        Loop

        Add_Combo()
        ComboDari.Text = ""
        ' Today's date joined with the current hour and minute is converted back to a Date on
        ' assignment, so seconds are dropped.
        DateTimeTanggal.Value = Now.Date & ", " & Now.Hour & ":" & Now.Minute
        DateTimeJatuhTempo.Value = Now.Date
        TextNoSuratJalan.Text = ""
        TextGudang.Text = ""
        TextFaktur.Text = ""
        TextKeterangan.Text = ""
        ' Setting these boxes raises their TextChanged handlers, and each recalculation stops at
        ' once because the grid is now empty.
        TextPPN.Text = "0"
        TextDiscount.Text = "0"
        TextTambahan.Text = "0"
        TextTotalItem.Text = "0"
        TextTotal.Text = "0"

    End Sub

    ''' <summary>
    ''' Asks for confirmation first; answering no leaves everything as it is.
    ''' </summary>
    Private Sub ButtonHapus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHapus.Click

        Dim msg As String
        Dim reply As Boolean

        msg = "Sure you want to clear all?"
        reply = AskMsgBox(msg)

        If reply = True Then
            Clear_Data()
        Else
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Checks each grid row for a non-blank item name (column 1) and a quantity (column 3) that is
    ''' numeric once passed through IA. The first failing row is selected and scrolled into view and
    ''' -1 is returned. 1 means every row passed, which includes a grid with no rows.
    ''' </summary>
    Function Clean_Up(ByVal tipe As Integer) As Integer

        Dim myCurrencyManager As CurrencyManager = CType(BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)
        Dim myDV As DataView = CType(myCurrencyManager.List, DataView)

        Dim i As Integer

        For i = 0 To myCurrencyManager.Count - 1

            Dim q, bQty As String

            q = myDV.Item(i).Row(1).ToString
            bQty = myDV.Item(i).Row(3).ToString

            If q = "" Then
                ShowMsgBox("Item can not be empty")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Return -1
            End If

            If Not IsNumeric(IA(bQty)) Then
                ShowMsgBox("Qty must be a number")
                DataGridPO.Select(i)
                DataGridPO.ScrollToRow(i)
                Return -1
            End If

        Next

        Return 1

    End Function

    ''' <summary>
    ''' Checks run in this order: row contents through Clean_Up, permit number uniqueness, at least
    ''' one row, then each row against an active inventory item. The first failure shows a message
    ''' and returns False.
    ''' </summary>
    Function Check_Value() As Boolean

        Dim rs, rs2 As New ADODB.Recordset

        Dim k As Integer = Clean_Up(0)

        If k < 0 Then
            Return False
        End If

        If IP(TextNoSuratJalan.Text) <> "" Then
            ' The permit number must not belong to any other transfer. Excluding the current
            ' transfer number lets an edited transfer keep its own permit number. A blank permit
            ' number is not checked.
            query = "SELECT NOSURATJALAN FROM PENGELUARAN WHERE NOSURATJALAN = ? " _
            & "AND PENGELUARAN_ID <> ? "
            rs = Run_Query(conn, query, IP(TextNoSuratJalan.Text), IP(TextNomorTransfer.Text))
            If Not rs.EOF Then
                ShowMsgBox("Permit Number already exist in database")
                Highlight_Text(TextNoSuratJalan)
                Return False
            End If
        End If

        Dim myCurrencyManager As CurrencyManager = CType(BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)
        Dim myDV As DataView = CType(myCurrencyManager.List, DataView)

        Dim ii As Integer = 0
        Dim id, nama, group, satuan As String

        If myCurrencyManager.Count <= 0 Then
            WarningMsgBox("Items must be filled")
            DataGridPO.Select()
            Return False
        End If

        Do While ii < myCurrencyManager.Count
            id = IP(myDV.Item(ii).Row(0).ToString)
            nama = IP(myDV.Item(ii).Row(1).ToString)
            group = IP(myDV.Item(ii).Row(2).ToString)

            satuan = IP(myDV.Item(ii).Row(4).ToString)

            If nama = "" Then
                ShowMsgBox("Item can not be empty")
                DataGridPO.Select(ii)
                DataGridPO.ScrollToRow(ii)
                Return False
            End If

            ' Name, group and unit must all match one master item, so a row is rejected if its
            ' unit differs from the master record, even when the name exists. Save_Value later
            ' builds Barang from the same three values.
            query = "SELECT MasterBarang_ID FROM MasterBarang WHERE Nama = ? AND Grup = ? AND Satuan = ? AND STATUSINVENTORY = 1 AND STATUSAKTIF = 1 "
            rs = Run_Query(conn, query, nama, group, satuan)
            If rs.EOF Then
                ShowMsgBox("Item not found or not an inventory item")
                DataGridPO.Select(ii)
                DataGridPO.ScrollToRow(ii)
                Return False
            End If

            ii += 1
        Loop

        Return True

    End Function

    ''' <summary>
    ''' Returns True at the first row whose column 5 value is non-zero and differs from the latest
    ''' non-zero HargaBeli recorded for the same item name on a transfer dated before the chosen
    ''' day. Otherwise it returns False.
    ''' </summary>
    Function Check_KenaikanHarga() As Boolean

        Dim rs As New ADODB.Recordset

        Dim myCurrencyManager As CurrencyManager = CType(BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)
        Dim myDV As DataView = CType(myCurrencyManager.List, DataView)

        Dim ii As Integer = 0

        Do While ii < myCurrencyManager.Count

            Dim nama As String = IP(myDV.Item(ii).Row(1).ToString)
            Dim price As Double = IA(myDV.Item(ii).Row(5).ToString)

            If Not price = 0 Then
                ' Dates are compared as text: CONVERT style 20 cut to ten characters gives
                ' yyyy-mm-dd, and it is compared with Format_Date's output, so the ordering holds
                ' only when both use that form. The strict < leaves out transfers on the same day.
                query = "select TOP 1 hargabeli from PengeluaranDetail pd left join barang b on pd.barang_id = b.barang_id " _
                & "left join masterbarang mb on b.masterbarang_id = mb.masterbarang_id " _
                & "left join Pengeluaran p on pd.Pengeluaran_ID = p.Pengeluaran_ID " _
                & "where CONVERT(VARCHAR(10),TANGGAL, 20) < ? and nama = ? and hargabeli <> 0 order by tanggal desc "
                rs = Run_Query(conn, query, Format_Date(DateTimeTanggal.Value), nama)
                If Not rs.EOF Then
                    If Not IA(rs.Fields("hargabeli").Value) = price Then
                        Return True
                    End If
                End If
            End If

            ii += 1
        Loop

        Return False

    End Function

    ''' <summary>
    ''' Saves a new transfer in this order: validate, recalculate, take a fresh number for the
    ''' chosen date, write the header and lines, write the log, then clear the form and propose the
    ''' next number. An exception after validation shows its message and skips the clearing.
    ''' </summary>
    Private Sub ButtonMasuk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMasuk.Click

        If Not Check_Value() Then Exit Sub

        Try

            DataGridPO_CurrentCellChanged(sender, e)
            ' The number is generated from the current date value just before saving, so a date
            ' changed after load is reflected in it.
            TextNomorTransfer.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "PENGELUARAN", "P")
            Save_Value()

            Insert_Log(conn, "Creating Transfer", formMain.userLevel.nama, "Transfer", TextNomorTransfer.Text)

            ShowMsgBox("Transfer Item is successfully saved")
            Clear_Data()
            Add_Combo()
            TextNomorTransfer.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "PENGELUARAN", "P")
            ComboDari.Select()

        Catch ex As Exception

            ShowMsgBox("Error when saving Transfer Item data. " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Writes one PENGELUARAN header and one PengeluaranDetail row per grid row, all under
    ''' TextNomorTransfer. Both new saves and updates use it. The INSERTs give no column list, so
    ''' the values must follow each table's column order.
    ''' </summary>
    Private Sub Save_Value()

        Dim myCurrencyManager As CurrencyManager = CType(BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)
        Dim myDV As DataView = CType(myCurrencyManager.List, DataView)

        Dim nama, group, tanggal, waktu, satuan As String
        Dim idx, i As Integer

        Dim rss As New ADODB.Recordset
        Dim rs As New ADODB.Recordset
        Dim IP_Address As String
        Dim tempid, gudang, idbarang, jatuhtempo As String

        ' The value's general string form is split on its first space. Format_Date reformats only
        ' the date part, and the time part is appended back unchanged. The general form has the time
        ' also at midnight, where the plain string form drops it.
        tanggal = Format(DateTimeTanggal.Value, "G")
        idx = tanggal.IndexOf(" ")
        jatuhtempo = Format_Date(tanggal.Substring(0, idx))
        waktu = tanggal.Substring(idx + 1)
        IP_Address = ""
        tempid = ""
        ' jatuhtempo holds the reformatted transfer date, which is joined with waktu in the header
        ' insert below.
        gudang = GID

        ' Header values in order: transfer number, date with time, TextGudang as the destination,
        ' permit number, notes.
        query = "INSERT INTO PENGELUARAN VALUES (?,?,?,?,?)"
        Run_Query(conn, query, TextNomorTransfer.Text, jatuhtempo & " " & waktu, _
        IP(TextGudang.Text), IP(TextNoSuratJalan.Text), IP(TextKeterangan.Text))

        Dim barang As Barang
        Dim ket As String
        Dim jum As Double

        ' Grid columns are read by position; column 5 holds the stored Barang_ID when the row came
        ' from Fill_Datagrid_Edit.
        For i = 0 To myCurrencyManager.Count - 1

            idbarang = IP(myDV.Item(i).Row(0).ToString)
            nama = IP(myDV.Item(i).Row(1).ToString)
            group = IP(myDV.Item(i).Row(2).ToString)
            jum = IA(myDV.Item(i).Row(3).ToString)
            satuan = IP(myDV.Item(i).Row(4).ToString)
            ket = IP(myDV.Item(i).Row(5).ToString)

            ' Barang is built from the name, group and unit that Check_Value matched, and
            ' AddPenjualan receives the quantity and the transfer date. Barang_Adjustment later
            ' passes the negated quantity for the same lines.
            barang = New Barang(conn, nama, group, satuan, 0)
            barang.AddPenjualan(jum, DateTimeTanggal.Value)
            ' The detail ID from Generate_DetailID and the quantity are written into the SQL text;
            ' Barang_ID, unit and transfer number are passed as parameters.
            query = "INSERT INTO PengeluaranDetail VALUES (" & Generate_DetailID(conn, "PengeluaranDetail") & ",?," & jum & ",?,0,?)"
            Run_Query(conn, query, CStr(barang.Barang_ID), satuan, TextNomorTransfer.Text)

        Next

    End Sub

#Region " Lihat PO "

    ''' <summary>
    ''' Same type-ahead as ComboDari_TextChanged, here for the view panel's supplier filter; it
    ''' shares the keychange flag with ComboDari.
    ''' </summary>
    Private Sub ComboDariLihat_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboDariLihat.TextChanged

        Dim ComboText As String
        Dim rs As New ADODB.Recordset

        If Not keychange Then
            keychange = True
            Exit Sub
        End If

        If ComboDariLihat.Text = "" Then
            Exit Sub
        End If

        ComboText = ComboDariLihat.Text

        query = "SELECT TOP 1 NAMA FROM SUPPLIER WHERE NAMA Like ? AND STATUSAKTIF = 1 ORDER BY NAMA "
        rs = Run_Query(conn, query, IP(ComboText))
        If rs.EOF Then
            query = "SELECT TOP 1 NAMA FROM SUPPLIER WHERE NAMA Like ? AND STATUSAKTIF = 1 ORDER BY NAMA "
            rs = Run_Query(conn, query, IP(ComboText) & "%")
        End If

        If Not rs.EOF Then
            ComboDariLihat.Text = rs(0).Value
            ComboDariLihat.SelectionStart = Len(ComboText)
            ComboDariLihat.SelectionLength = Len(ComboDariLihat.Text)
        End If
    End Sub

    Private Sub ComboDariLihat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboDariLihat.KeyDown

        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keychange = False
        End If

    End Sub

    Private Sub ButtonCariPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCariPO.Click

        Cari_PO()

    End Sub

    ''' <summary>
    ''' Lists the transfers of the chosen year with the highest number first; a blank month lists
    ''' the whole year. Year and month are Integers joined into the SQL text, so ComboTahun must
    ''' hold a number or the conversion throws before the query runs.
    ''' </summary>
    Sub Cari_PO()

        DataGridPOLihat.TableStyles.Clear()
        dsdetail.Clear()

        Dim bln, thn As Integer
        bln = Month_String3(ComboBulan.Text)
        thn = ComboTahun.Text

        query = "SELECT Pengeluaran_ID AS ID, CONVERT(VARCHAR(10),TANGGAL, 103) 'Date', NoSuratJalan 'Permit Number', GUDANG_ID 'Sent To', Keterangan Notes "
        query &= "FROM PENGELUARAN AS P WHERE YEAR(TANGGAL) = " & thn & " "

        If Not ComboBulan.Text = "" Then query &= " AND MONTH(TANGGAL) = " & bln & " "

        query &= "ORDER BY PENGELUARAN_ID DESC "

        Enable_Grid(query)

    End Sub

    ''' <summary>
    ''' Fills the list grid through a SqlClient adapter on myConn. The table style is added before
    ''' the widths are set, because adding a style that has no columns to a bound grid makes it
    ''' generate one column style per result column. The five widths then apply to ID, Date, Permit
    ''' Number, Sent To and Notes, in that order.
    ''' </summary>
    Sub Enable_Grid(ByVal query As String)

        ds.Clear()
        DataGridPOLihat.TableStyles.Clear()

        adap = New SqlClient.SqlDataAdapter(query, myConn)
        adap.Fill(ds, "Table_PO")
        DataGridPOLihat.DataSource = ds
        DataGridPOLihat.DataMember = "Table_PO"

        Dim myDataGridTableStyle As New DataGridTableStyle()
        myDataGridTableStyle.MappingName = "Table_PO"

        DataGridPOLihat.TableStyles.Add(myDataGridTableStyle)
        Set_Color_Grid(myDataGridTableStyle)
        myDataGridTableStyle.GridColumnStyles(0).Width = 85
        myDataGridTableStyle.GridColumnStyles(1).Width = 70
        myDataGridTableStyle.GridColumnStyles(2).Width = 110
        myDataGridTableStyle.GridColumnStyles(3).Width = 200
        myDataGridTableStyle.GridColumnStyles(4).Width = 120

    End Sub

    Private Sub DataGridPOLihat_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPOLihat.MouseWheel
        DataGridPOLihat.Select()
    End Sub

    ''' <summary>
    ''' Copies the ID of the current list row into TextNP, which Edit, Log and Print all read, and
    ''' loads that transfer's lines into the detail grid.
    ''' </summary>
    Private Sub DataGridPOLihat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridPOLihat.Click

        'When the DataGrid is filled, select the row automatically
        Dim myCurrencyManager As CurrencyManager = CType(BindingContext(DataGridPOLihat.DataSource, DataGridPOLihat.DataMember), CurrencyManager)

        Dim dr As DataRow
        Dim dv As DataView = CType(myCurrencyManager.List, DataView)
        dr = dv.Item(myCurrencyManager.Position).Row

        TextNP.Text = dr(0).ToString

        Fill_LihatGrid()

    End Sub

    ''' <summary>
    ''' A click on a cell moves the current cell and the row selection to the clicked point before
    ''' the click handler is reused, so TextNP follows the row under the mouse. Clicks on headers or
    ''' empty space do nothing.
    ''' </summary>
    Private Sub DataGridPOLihat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPOLihat.MouseUp

        Dim hti As DataGrid.HitTestInfo = DataGridPOLihat.HitTest(New Point(e.X, e.Y))
        If hti.Type = DataGrid.HitTestType.Cell Then

            DataGridPOLihat.CurrentCell = New DataGridCell(hti.Row, hti.Column)
            DataGridPOLihat.Select(hti.Row)

            DataGridPOLihat_Click(sender, e)

        End If
    End Sub

    Private Sub DataGridPODetail_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPODetail.MouseWheel
        DataGridPODetail.Select()
    End Sub

    Sub Fill_LihatGrid()

        Dim rs As New ADODB.Recordset

        query = "SELECT Barcode, Nama Item_Name,Grup, CONVERT(varchar, CAST(Sum(P.Jumlah) AS money), 1) Qty, P.Unit, "

        query &= "REPLACE(CONVERT(VARCHAR(20), (CAST(HARGA AS MONEY)), 1), '.00', '') as 'Net Price' "
        query &= "FROM PengeluaranDetail AS P LEFT JOIN Barang AS B ON P.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang MB ON B.MasterBarang_ID = MB.MasterBarang_ID WHERE P.Pengeluaran_ID = @id "
        query &= "GROUP BY Barcode, Nama, Harga, P.Unit,Grup "

        dsdetail.Clear()
        DataGridPODetail.TableStyles.Clear()
        adapDetail = New SqlClient.SqlDataAdapter(query, myConn)
        adapDetail.SelectCommand.Parameters.AddWithValue("@id", TextNP.Text)
        adapDetail.Fill(dsdetail, "Table_PO_Detail")
        DataGridPODetail.DataSource = dsdetail
        DataGridPODetail.DataMember = "Table_PO_Detail"

        Dim myDataGridTableStyle As New DataGridTableStyle()
        myDataGridTableStyle.MappingName = "Table_PO_Detail"

        DataGridPODetail.TableStyles.Add(myDataGridTableStyle)
        Set_Color_Grid(myDataGridTableStyle)

        myDataGridTableStyle.GridColumnStyles(0).Width = -1
        myDataGridTableStyle.GridColumnStyles(1).Width = 270
        myDataGridTableStyle.GridColumnStyles(2).Width = 120
        myDataGridTableStyle.GridColumnStyles(3).Width = 120
        myDataGridTableStyle.GridColumnStyles(3).Alignment = HorizontalAlignment.Right
        myDataGridTableStyle.GridColumnStyles(4).Width = 80
        myDataGridTableStyle.GridColumnStyles(5).Width = 0

    End Sub

    Private Sub ButtonLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLog.Click
        If TextNP.Text = "" Then
            ShowMsgBox("Please select data")
            Exit Sub
        End If

        Dim frmLog As New FormLog(TextNP.Text, "Transfer")
        frmLog.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the selected transfer on the create panel in edit mode: header first, then lines, then
    ''' a recalculation of the totals.
    ''' </summary>
    Private Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click

        Dim rs As New ADODB.Recordset

        If TextNP.Text = "" Then
            WarningMsgBox("Please select data")
            Exit Sub
        End If

        Input_Data()
        Fill_Datagrid_Edit()
        DataGridPO_CurrentCellChanged(sender, e)

    End Sub

    ''' <summary>
    ''' Clear_Data runs before the buttons switch to edit mode, so the grid is empty first. If the
    ''' header is not found, the message is shown but edit mode stays on until Cancel is pressed.
    ''' </summary>
    Sub Input_Data()

        Dim rs As New ADODB.Recordset
        Dim rs3 As New ADODB.Recordset

        Clear_Data()

        ButtonEdit.Enabled = False
        ButtonUbah.Visible = True
        ButtonBatal.Visible = True
        LabelEdit.Visible = True
        ButtonMasuk.Visible = False
        ButtonHapus.Visible = False

        Buat_Panel()

        query = "SELECT * FROM Pengeluaran WHERE Pengeluaran_ID = ?"
        rs = Run_Query(conn, query, TextNP.Text)

        If rs.EOF Then
            ShowMsgBox("Transfer " & TextNP.Text & " cannot be found")
            Exit Sub
        End If

        TextGudang.Text = rs.Fields("Gudang_ID").Value
        ' The transfer number stays as loaded, and ButtonUbah_Click saves under it again.
        TextNomorTransfer.Text = rs.Fields("Pengeluaran_ID").Value
        DateTimeTanggal.Value = rs.Fields("TANGGAL").Value
        TextNoSuratJalan.Text = rs.Fields("NOSURATJALAN").Value
        TextKeterangan.Text = rs.Fields("KETERANGAN").Value

    End Sub

    ''' <summary>
    ''' Appends the stored lines with Kode blank and the Barang_ID in column 5, then blocks row
    ''' deletion; Clear_Data allows deletion again when edit mode ends.
    ''' </summary>
    Sub Fill_Datagrid_Edit()

        query = "SELECT P.Barang_ID, Barcode, Nama, Grup, " _
        & "P.Jumlah, " _
        & "Satuan, Harga " _
        & "FROM PengeluaranDetail AS P LEFT JOIN Barang AS B ON P.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang MB ON B.MasterBarang_ID = MB.MasterBarang_ID " _
        & "WHERE P.Pengeluaran_ID = ? " _
        & "ORDER BY PengeluaranDetail_ID "

        Dim myCurrencyManager As CurrencyManager
        Dim myDV As DataView
        Dim Row As DataRow
        Dim rs As New ADODB.Recordset

        rs = Run_Query(conn, query, TextNP.Text)
        Do While Not rs.EOF
            Row = tCust.NewRow

            Row(0) = ""
            Row(1) = IP(rs.Fields("Nama").Value)
            Row(2) = IP(rs.Fields("Grup").Value)
            Row(3) = Angka(IA(rs.Fields("Jumlah").Value))
            Row(4) = IP(rs.Fields("Satuan").Value)
            Row(5) = IP(rs.Fields("Barang_ID").Value)

            tCust.Rows.Add(Row)
            rs.Move(1)
        Loop

        myCurrencyManager = CType(BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)
        myDV = CType(myCurrencyManager.List, DataView)

        myDV.AllowDelete = False

        Clean_Up(0)

    End Sub

    ''' <summary>
    ''' Leaves edit mode and proposes a fresh number for the current date.
    ''' </summary>
    Private Sub ButtonBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatal.Click

        Default_Value()
        TextNomorTransfer.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "PENGELUARAN", "P")

    End Sub

    Sub Default_Value()

        Clear_Data()

        ButtonEdit.Enabled = True
        LabelEdit.Visible = False
        ButtonUbah.Visible = False
        ButtonBatal.Visible = False
        ButtonMasuk.Visible = True
        ButtonHapus.Visible = True

    End Sub

    ''' <summary>
    ''' Updates a transfer inside one ADO transaction on conn. Barang_Adjustment must run first
    ''' because it reads the stored lines that the DELETEs then remove. Save_Value then re-inserts
    ''' the header and lines under the same number. Any exception rolls back if the transaction has
    ''' started. The log entry is written only after commit.
    ''' </summary>
    Private Sub ButtonUbah_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUbah.Click

        If Not Check_Value() Then Exit Sub

        Dim msg As String
        Dim inTrans As Boolean = False

        Try

            'Catat Log jika akan mengupdate data pengeluaran
            msg = "Editing Transfer Item"
            DataGridPO_CurrentCellChanged(sender, e)
            conn.BeginTrans()
            inTrans = True
            Barang_Adjustment()

            query = "DELETE FROM Pengeluaran WHERE Pengeluaran_ID = ? "
            Run_Query(conn, query, TextNomorTransfer.Text)
            query = "DELETE FROM PengeluaranDetail WHERE Pengeluaran_ID = ? "
            Run_Query(conn, query, TextNomorTransfer.Text)

            Save_Value()
            conn.CommitTrans()
            inTrans = False

            Insert_Log(conn, msg, formMain.userLevel.nama, "Transfer", TextNomorTransfer.Text)
            ShowMsgBox("Tranfer Item is successfully updated")
            ' Returns the form to create mode and reloads the list with the current year and month
            ' filter.
            ButtonBatal_Click(sender, e)
            ButtonCariPO_Click(sender, e)

        Catch ex As Exception

            If inTrans Then conn.RollbackTrans()
            ShowMsgBox("Error when updating Transfer Item data. " & ex.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Reverses each stored line of the transfer. The master item is found from the line's
    ''' Barang_ID, and AddPenjualan receives the negated quantity at the transfer's stored date, so
    ''' a stored 5 is passed as -5. If no Barang row matches, msid stays empty and Barang is built
    ''' with an empty ID.
    ''' </summary>
    Sub Barang_Adjustment()

        Dim b As Barang
        Dim rs, rs2 As New ADODB.Recordset

        query = "SELECT Barang_ID, Jumlah, Harga, Tanggal, Gudang_ID FROM PengeluaranDetail LEFT JOIN Pengeluaran ON PengeluaranDetail.Pengeluaran_ID = Pengeluaran.Pengeluaran_ID " & _
        "WHERE PengeluaranDetail.Pengeluaran_ID = ?"
        rs = Run_Query(conn, query, TextNomorTransfer.Text)

        Do While Not rs.EOF

            Dim msid As String = ""
            query = "SELECT MASTERBARANG_ID FROM BARANG WHERE BARANG_ID = ? "
            rs2 = Run_Query(conn, query, IP(rs.Fields("Barang_ID").Value))
            If Not rs2.EOF Then
                msid = IP(rs2.Fields(0).Value)
            End If

            b = New Barang(conn, msid)
            b.AddPenjualan(-1 * IA(rs.Fields("Jumlah").Value), rs.Fields("Tanggal").Value)

            rs.Move(1)
        Loop

    End Sub

    Private Sub ButtonPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click
        If TextNP.Text = "" Then
            ShowMsgBox("Please select data")
            Exit Sub
        End If

        Print(TextNP.Text)
    End Sub

    ''' <summary>
    ''' Prepares the report for one transfer. The Print table on conn_temp is emptied, then gets one
    ''' row per item grouped by barcode, name, purchase price and unit, with quantities summed.
    ''' Name, unit and barcode are passed as parameters; price and quantity are written into the SQL
    ''' text.
    ''' </summary>
    Sub Print(ByVal id As String)

        Dim rs, rs2, rs3 As New ADODB.Recordset
        Dim param As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim paramField As New CrystalDecisions.Shared.ParameterValues

        Me.Cursor = Cursors.WaitCursor

        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        query = "SELECT Barcode, Nama, SUM(P.Jumlah) Jumlah, HargaBeli, Satuan FROM PengeluaranDetail AS P LEFT JOIN barang AS B ON P.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang MB ON B.MasterBarang_ID = MB.MasterBarang_ID WHERE P.Pengeluaran_ID = ? GROUP BY Barcode, Nama, HargaBeli, Satuan "
        rs = Run_Query(conn, query, id)
        Do While Not rs.EOF
            query = "INSERT INTO Print VALUES (?,?,?,'','','','','','','','','','','',0,0,"
            query &= "0," & IA(rs("HargaBeli").Value) & "," & IA(rs("Jumlah").Value) & ",0)"
            Run_Query(conn_temp, query, IP(rs("Nama").Value), IP(rs("Satuan").Value), IP(rs("Barcode").Value))
            rs.Move(1)
        Loop

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)

        query = "SELECT * FROM Pengeluaran WHERE Pengeluaran_ID = ? "
        rs2 = Run_Query(conn, query, id)

        ' With no header, the cursor is restored and any earlier report in cc is kept.
        If rs2.EOF Then
            ShowMsgBox("Data not found")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If

        ' cc keeps the report so ButtonP_Click can print it; until Print has run, that button says
        ' "Please select data".
        cc = New ReportTransferAkt

        ' The same discrete value object serves every parameter: its Value is replaced and it is
        ' added to paramField again before each ApplyCurrentValues.
        param.Value = id
        paramField.Add(param)
        cc.DataDefinition.ParameterFields("ID").ApplyCurrentValues(paramField)

        param.Value = formMain.userLevel.nama
        paramField.Add(param)
        cc.DataDefinition.ParameterFields("USER").ApplyCurrentValues(paramField)

        param.Value = rs2.Fields("TANGGAL").Value
        paramField.Add(param)
        cc.DataDefinition.ParameterFields("TANGGAL").ApplyCurrentValues(paramField)

        param.Value = IP(rs2.Fields("NoSuratJalan").Value)
        paramField.Add(param)
        cc.DataDefinition.ParameterFields("NoFaktur").ApplyCurrentValues(paramField)

        param.Value = IP(rs2.Fields("Keterangan").Value)
        paramField.Add(param)
        cc.DataDefinition.ParameterFields("Keterangan").ApplyCurrentValues(paramField)

        ' The print panel is shown and the viewer receives the connection and transfer ID before
        ' the report is set as its source.
        Cetak_Panel()
        CRViewer2.Set_Connection(conn, id, "Transfer", cc)
        CRViewer2.ReportSource = cc
        CRViewer2.Zoom(1)

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub ButtonP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonP.Click
        Dim pdoc As New System.Drawing.Printing.PrintDocument
        Dim i, ukur As Integer

        ' Finds the printer paper named "A4 1/2" and takes its raw kind. If no paper has that
        ' name, or no printer is installed to list papers, ukur stays 0.
        Try
            For i = 0 To pdoc.PrinterSettings.PaperSizes.Count - 1
                If Not pdoc.PrinterSettings.PaperSizes.Item(i).PaperName = "A4 1/2" Then
                    Continue For
                End If

                ukur = pdoc.PrinterSettings.PaperSizes.Item(i).RawKind

                Exit For
            Next
        Catch ex As System.Drawing.Printing.InvalidPrinterException
        End Try

        If Not TypeOf cc Is ReportTransferAkt Then
            ShowMsgBox("Please select data")
            Exit Sub
        End If

        ' The paper size is the raw kind found above, or 0 when no "A4 1/2" paper exists. One
        ' uncollated copy is then sent to the printer, and the viewer's own print is started as
        ' well.
        cc.PrintOptions.PaperSize = ukur
        cc.PrintToPrinter(1, False, 0, 0)

        CRViewer2.PrintReport()
    End Sub
#End Region

    ''' <summary>
    ''' Enter moves focus forward to the next tab stop, including nested controls, and wraps around
    ''' after the last one.
    ''' </summary>
    Private Sub nametxt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextNoSuratJalan.KeyDown, TextKeterangan.KeyDown, DateTimeTanggal.KeyDown, ComboTahun.KeyDown, ComboBulan.KeyDown
        If e.KeyCode = Keys.Enter Then
            Me.SelectNextControl(Me.ActiveControl, True, True, False, True)
        End If
    End Sub

End Class
