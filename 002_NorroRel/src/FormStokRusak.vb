Imports ADODB
Imports System.ComponentModel
Imports System.Data.SqlClient

Public Class FormStokRusak

    ''' <summary>
    ''' Owning main form. It supplies both ADO connections, the user name for the log, and the
    ''' frmPrint instance used by both print buttons.
    ''' </summary>
    Public formMain As FormMain
    ''' <summary>
    ''' Connection for master data, stock records, the log and number generation; Update_StokRusak
    ''' wraps its transaction around it.
    ''' </summary>
    Public conn As Connection
    ''' <summary>
    ''' Second connection used only for the scratch tables PembayaranTemp and Print, which are
    ''' emptied before use.
    ''' </summary>
    Public conn_temp As Connection

    Dim query As String
    ''' <summary>
    ''' Set False by Backspace, Delete or Space in ComboKategori_KeyDown so that the next
    ''' TextChanged skips autocomplete once. It starts False, so the first TextChanged after load is
    ''' also skipped.
    ''' </summary>
    Private keychange As Boolean

    ''' <summary>
    ''' Shared ADO recordset that most queries here reuse. Each new query replaces its contents, so
    ''' a method must finish reading rs before it calls another method that reuses it. For example,
    ''' Update_StokRusak reads rs after the DELETEs and only then calls Save_Value.
    ''' </summary>
    Dim rs As New ADODB.Recordset
    Dim rs1 As New ADODB.Recordset
    Dim rs2 As New ADODB.Recordset
    Dim rs3 As New ADODB.Recordset

    ''' <summary>
    ''' In-memory table behind the input grid, rebuilt by Fill_DataGrid. Edit_Mode adds rows
    ''' straight into tCustStokRusak and Clear_Value removes them through the CurrencyManager.
    ''' </summary>
    Dim dsStokRusak As New DataSet()
    Dim tCustStokRusak As New DataTable()
    ''' <summary>
    ''' Back the two view grids. Filter and Display_DataGridDetail clear them and refill them by
    ''' table name.
    ''' </summary>
    Dim ds As New DataSet()
    Dim dsDetail As New DataSet()
    Dim adap As New SqlDataAdapter
    Dim adapDetail As New SqlDataAdapter
    ''' <summary>
    ''' Style object reused on every Display_DataGrid call. Its name shadows the DataTable type
    ''' inside this class.
    ''' </summary>
    Dim DataTable As New DataGridTableStyle
    Dim DataTableDetail As New DataGridTableStyle

    Dim cc As Object = New Object
    Dim statusLoad As Integer = 0
    ''' <summary>
    ''' 1 while an existing record is being edited. While it is 1, F2 cannot switch away from the
    ''' input panel.
    ''' </summary>
    Dim statusEdit As Integer = 0
    Dim NamaSPV As String = ""

    Dim Alasan As String = ""

    ''' <summary>
    ''' Takes both connections from the main form before the designer builds the controls, so the
    ''' Load handler can query straight away.
    ''' </summary>
    Public Sub New(ByVal fMain As FormMain)
        formMain = fMain
        conn = formMain.conn
        conn_temp = formMain.conn_temp

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Fill_DataGrid runs first because it builds the table that the input grid binds to; the
    ''' combos and the record number follow. Set_LihatPanel then binds the view grids so that Filter
    ''' and the click handlers find their tables and styles.
    ''' </summary>
    Private Sub FormStokRusak_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Fill_DataGrid()
        Add_Combo()
        Add_Kategori()

        TextNoStokRusak.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "StokRusak", "K")

        ' PembayaranTemp on the scratch connection is emptied here and again by every Clear_Value
        ' call.
        query = "DELETE FROM PembayaranTemp"
        conn_temp.Execute(query)
        Set_LihatPanel()

        ComboGudang.Select()

        statusLoad = 1

    End Sub

    ''' <summary>
    ''' Fills the input and view warehouse combos from one query, then selects the warehouse whose
    ''' ID is GID in both.
    ''' </summary>
    Sub Add_Combo()

        ComboGudang.Items.Clear()
        ComboLokasi.Items.Clear()

        'Gudang
        query = "SELECT DISTINCT GUDANG FROM GUDANG ORDER BY GUDANG "
        SQLCommand(conn, rs1, query)

        While rs1.EOF = False

            ComboGudang.Items.Add(rs1.Fields(0).Value)
            ComboLokasi.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)

        End While

        ' rs1.Fields(0) is read without an EOF check, so GID must match a Gudang row or this line
        ' throws.
        query = "SELECT GUDANG FROM GUDANG WHERE Gudang_ID = '" & GID & "'"
        SQLCommand(conn, rs1, query)

        ComboGudang.Text = IP(rs1.Fields(0).Value)
        ComboLokasi.Text = IP(rs1.Fields(0).Value)

        ' Only when GID is "A" can the user choose another warehouse, for entry as well as for
        ' filtering.
        If GID <> "A" Then
            ComboGudang.Enabled = False
            ComboLokasi.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Lists the distinct non-empty Keterangan values already stored for this warehouse. The view
    ''' combo gets a leading blank entry, and a blank category adds no category condition in Filter
    ''' or ButtonPrint_Click.
    ''' </summary>
    Private Sub Add_Kategori()

        ComboKategori.Items.Clear()
        ComboKategori.Text = ""

        ComboKategoriLihat.Items.Clear()
        ComboKategoriLihat.Items.Add("")

        query = "select distinct keterangan from stokrusak where gudang_id = '" & GID & "' and keterangan <> '' "
        SQLCommand(conn, rs1, query)

        While rs1.EOF = False

            ComboKategori.Items.Add(rs1.Fields(0).Value)
            ComboKategoriLihat.Items.Add(rs1.Fields(0).Value)
            rs1.Move(1)

        End While

    End Sub

    ''' <summary>
    ''' F1 opens the input panel. F2 opens the view panel unless statusEdit is 1. Both return True
    ''' so the key is consumed; every other key returns False without calling the base
    ''' implementation.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean

        ProcessCmdKey = False

        Select Case keyData

            Case Keys.F1

                Buat_Panel()
                Return True

            Case Keys.F2

                If statusEdit = 0 Then Lihat_Panel()
                Return True

        End Select

    End Function

    ''' <summary>
    ''' Shows the input panel and marks its tab as active (white background), with the other tab in
    ''' RoyalBlue.
    ''' </summary>
    Sub Buat_Panel()

        DateTimeTanggal.Select()
        PanelInput.Visible = True
        PanelLihat.Visible = False

        ButtonInputTab.BackColor = Color.White
        ButtonInputTab.ForeColor = Color.Black
        ButtonLihatTab.BackColor = Color.RoyalBlue
        ButtonLihatTab.ForeColor = Color.White

    End Sub

    ''' <summary>
    ''' Mirror of Buat_Panel: shows the view panel and swaps the tab colours.
    ''' </summary>
    Sub Lihat_Panel()

        PanelInput.Visible = False
        PanelLihat.Visible = True

        ButtonInputTab.BackColor = Color.RoyalBlue
        ButtonInputTab.ForeColor = Color.White
        ButtonLihatTab.BackColor = Color.White
        ButtonLihatTab.ForeColor = Color.Black

    End Sub

    Private Sub ButtonInputTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonInputTab.Click
        Buat_Panel()
    End Sub

    Private Sub ButtonLihatTab_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLihatTab.Click
        Lihat_Panel()
    End Sub

    ''' <summary>
    ''' Builds the four-column entry table Kode, Nama, Jumlah, Satuan. CurrentCellChanged,
    ''' Check_Value, Save_Value and Edit_Mode all address these columns by index 0 to 3, so their
    ''' order must not change.
    ''' </summary>
    Sub Fill_DataGrid()

        dsStokRusak = New DataSet("StokRusak")
        tCustStokRusak = New DataTable("StokRusak")

        Dim ColKode As New DataColumn("Kode")
        tCustStokRusak.Columns.Add(ColKode)

        Dim ColNama As New DataColumn("Nama")
        tCustStokRusak.Columns.Add(ColNama)

        Dim ColJumlah As DataColumn = New DataColumn("Jumlah")
        tCustStokRusak.Columns.Add(ColJumlah)

        Dim ColSatuan As New DataColumn("Satuan")
        tCustStokRusak.Columns.Add(ColSatuan)

        dsStokRusak.Tables.Add(tCustStokRusak)

        DataGridStokRusak.SetDataBinding(dsStokRusak, "StokRusak")

        'table style
        Dim TabStokRusak As New DataGridTableStyle
        TabStokRusak.MappingName = "StokRusak"
        Set_Color_Grid(TabStokRusak)
        TabStokRusak.PreferredRowHeight = 22

        'Kode
        Dim colKode_style As New DataGridTextBoxColumn
        Set_TextCol(colKode_style, "Kode", "Kode", 150, 1, 0)
        TabStokRusak.GridColumnStyles.Add(colKode_style)

        'Barang
        Dim colBarang_style As New DataGridComboBoxColumn(conn, 1)
        Set_TextCol(colBarang_style, "Nama", "Nama", 300, 1, 0)
        TabStokRusak.GridColumnStyles.Add(colBarang_style)

        query = "SELECT DISTINCT Nama, HargaBeli Harga FROM MasterBarang ORDER BY Nama"
        SQLCommand(conn, rs, query)

        colBarang_style.ColumnComboBox.Items.Clear()
        Do Until rs.EOF
            ' Each entry reads as the name, then " :> ", then the formatted purchase price.
            ' CurrentCellChanged cuts the text back at " :> ", so "Sabun :> 5.000" becomes "Sabun"
            ' before the lookup by name.
            colBarang_style.ColumnComboBox.Items.Add(rs.Fields("Nama").Value & " :> " & Angka(IA(rs.Fields("Harga").Value)))
            rs.Move(1)
        Loop
        colBarang_style.ColumnComboBox.DropDownStyle = ComboBoxStyle.DropDown

        'Jumlah
        Dim colJumlah_style As New DataGridTextBoxColumn
        ' Jumlah passes nulltext 0, so empty cells show "0", and align 1, which right-aligns it.
        Set_TextCol(colJumlah_style, "Jumlah", "Jumlah", 70, 0, 1)
        TabStokRusak.GridColumnStyles.Add(colJumlah_style)

        'Satuan
        Dim colSatuan_style As New DataGridTextBoxColumn
        Set_TextCol(colSatuan_style, "Satuan", "Satuan", 70, 1, 0)
        ' Satuan is only ever filled from MasterBarang lookups, so it is read-only;
        ' CurrentCellChanged jumps over it.
        colSatuan_style.ReadOnly = True
        TabStokRusak.GridColumnStyles.Add(colSatuan_style)

        'AllowSorting
        TabStokRusak.AllowSorting = False
        DataGridStokRusak.TableStyles.Add(TabStokRusak)

    End Sub

    ''' <summary>
    ''' nulltext 0 makes NullText the string "0" and any other value makes it empty. align 0 is
    ''' left, 1 is right, and anything else is centre.
    ''' </summary>
    Sub Set_TextCol(ByRef dgtc As DataGridTextBoxColumn, ByVal mappingname As String, ByVal headertext As String, ByVal width As Integer, ByVal nulltext As Integer, ByVal align As Integer)

        dgtc.MappingName = mappingname
        dgtc.HeaderText = headertext
        dgtc.Width = width
        If nulltext = 0 Then dgtc.NullText = nulltext Else dgtc.NullText = ""
        If align = 0 Then
            dgtc.Alignment = HorizontalAlignment.Left
        ElseIf align = 1 Then
            dgtc.Alignment = HorizontalAlignment.Right
        Else
            dgtc.Alignment = HorizontalAlignment.Center
        End If

    End Sub

    ''' <summary>
    ''' Autocompletes the category from stored Keterangan values of this warehouse. It tries the
    ''' typed text as a whole first, then as a prefix, and selects from the end of the typed part so
    ''' that further typing overwrites the suggested rest. Typing "Pec" with "Pecah" stored shows
    ''' "Pecah" with the selection starting at position 3.
    ''' </summary>
    Private Sub ComboKategori_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboKategori.TextChanged

        Dim rs0 As New ADODB.Recordset
        Dim temp As String

        ' One TextChanged is skipped after a deletion key so the text the user just shortened is
        ' not completed again at once; the flag is then re-armed.
        If keychange = False Then
            keychange = True
            Exit Sub
        End If

        If ComboKategori.Text = "" Then Exit Sub

        temp = ComboKategori.Text

        query = "SELECT TOP 1 KETERANGAN FROM STOKRUSAK WHERE GUDANG_ID = ? AND " & _
                "KETERANGAN Like ? "
        ' Without wildcards, LIKE matches the whole value. Any % or _ the user types still act as
        ' SQL wildcards.
        Open_Query(rs0, query, CStr(GID), temp)

        If rs0.EOF = True Then
            query = "SELECT TOP 1 KETERANGAN FROM STOKRUSAK WHERE GUDANG_ID = ? AND " & _
                    "KETERANGAN Like ? "
            Open_Query(rs0, query, CStr(GID), temp & "%")
        End If

        If rs0.EOF = False Then
            ComboKategori.Text = rs0.Fields(0).Value
            ComboKategori.SelectionStart = Len(temp)
            ComboKategori.SelectionLength = Len(ComboKategori.Text)
        End If

    End Sub

    Private Sub DataGridStokRusak_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridStokRusak.MouseWheel
        DataGridStokRusak.Select()
    End Sub

#Region " CurrentCellChanged "

    ''' <summary>
    ''' Entering the grid always starts at the Kode column of the current row.
    ''' </summary>
    Private Sub DataGridStokRusak_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridStokRusak.Enter
        DataGridStokRusak.CurrentCell = New DataGridCell(DataGridStokRusak.CurrentCell.RowNumber, 0)
    End Sub

    ''' <summary>
    ''' Drives row entry. Arriving at Nama with a code filled in looks the product up by ID or
    ''' barcode. Arriving at Jumlah with a name looks it up by name. Arriving at Satuan moves to the
    ''' next row. Setting CurrentCell here raises this event again, so these branches also run in
    ''' nested calls. Any exception is swallowed.
    ''' </summary>
    Private Sub DataGridStokRusak_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridStokRusak.CurrentCellChanged

        Try

            Dim cm As CurrencyManager = CType(Me.BindingContext(DataGridStokRusak.DataSource, DataGridStokRusak.DataMember), CurrencyManager)
            Dim dv As DataView = CType(cm.List, DataView)

            ' Position is -1 when the grid has no rows.
            If cm.Position = -1 Then Exit Sub

            ' Satuan is read-only, so the cursor moves to column 0 of the following row instead.
            If DataGridStokRusak.CurrentCell.ColumnNumber = 3 Then
                DataGridStokRusak.CurrentCell = New DataGridCell(DataGridStokRusak.CurrentCell.RowNumber + 1, 0)
            End If

            If DataGridStokRusak.CurrentCell.ColumnNumber = 1 And IP(dv(cm.Position).Row(0).ToString) <> "" Then


                query = "SELECT Nama, Satuan FROM MasterBarang WHERE (MasterBarang_ID = ? " & _
                        "OR Barcode = ?) "
                ' The same text is bound to both placeholders, so a code matches either
                ' MasterBarang_ID or Barcode.
                Open_Query(rs, query, dv(cm.Position).Row(0).ToString, dv(cm.Position).Row(0).ToString)

                If rs.EOF = False Then
                    dv(cm.Position).Row(1) = rs.Fields("Nama").Value
                    dv(cm.Position).Row(3) = rs.Fields("Satuan").Value
                    ' Moving to Jumlah re-enters this handler in the column-2 branch with Nama now
                    ' filled, which then sets Kode to the Barcode found by that name.
                    DataGridStokRusak.CurrentCell = New DataGridCell(DataGridStokRusak.CurrentCell.RowNumber, 2)
                Else
                    ' An unknown code blanks the name and unit but keeps the typed code.
                    dv(cm.Position).Row(1) = ""
                    dv(cm.Position).Row(3) = ""
                End If

            End If

            If DataGridStokRusak.CurrentCell.ColumnNumber = 2 And IP(dv(cm.Position).Row(1).ToString) <> "" Then

                Dim namabrg As String
                namabrg = dv(cm.Position).Row(1).ToString

                ' The test uses > 0 rather than >= 0, so a name that begins with the separator is
                ' left whole.
                If namabrg.IndexOf(" :> ") > 0 Then
                    namabrg = namabrg.Substring(0, namabrg.IndexOf(" :> "))
                End If

                query = "SELECT Barcode Kode, Satuan FROM MasterBarang WHERE Nama = ? "
                ' The lookup is by name only; if several MasterBarang rows share a name, the first
                ' row returned supplies Kode and Satuan.
                Open_Query(rs, query, namabrg)

                If Not rs.EOF Then
                    dv(cm.Position).Row(0) = rs.Fields("Kode").Value
                    dv(cm.Position).Row(1) = namabrg
                    dv(cm.Position).Row(3) = rs.Fields("Satuan").Value
                Else
                    ' A name not found in MasterBarang clears the whole row, so Check_Value later
                    ' stops on the empty name.
                    dv(cm.Position).Row(0) = ""
                    dv(cm.Position).Row(1) = ""
                    dv(cm.Position).Row(3) = ""
                End If

            End If

            Calculate_Netto()

        Catch ex As Exception

        End Try

    End Sub

#End Region

    Private Sub DataGridStokRusak_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridStokRusak.Leave
        Calculate_Netto()
    End Sub

    ''' <summary>
    ''' Shows the number of grid rows, not the summed quantity; three lines of any amounts show 3.
    ''' </summary>
    Private Sub Calculate_Netto()

        Dim cm As CurrencyManager = CType(Me.BindingContext(DataGridStokRusak.DataSource, DataGridStokRusak.DataMember), CurrencyManager)

        TextTotalItem.Text = Angka(cm.Count)

    End Sub

    Private Sub ButtonHapus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonHapus.Click

        If AskMsgBox("Yakin mau dihapus semua?") = True Then Clear_Value()

    End Sub

    ''' <summary>
    ''' Rows are removed from the last index down to 0 so that the remaining indexes stay valid
    ''' during removal.
    ''' </summary>
    Sub Clear_Value()

        Dim cm As CurrencyManager = CType(Me.BindingContext(DataGridStokRusak.DataSource, DataGridStokRusak.DataMember), CurrencyManager)
        Dim dv As DataView = CType(cm.List, DataView)

        Dim x As Integer
        For x = cm.Count - 1 To 0 Step -1

            cm.RemoveAt(x)

        Next

        query = "DELETE FROM PembayaranTemp"
        conn_temp.Execute(query)

        ' Resets the date to today at the current hour and minute; the string is converted to a
        ' Date on assignment, so seconds are dropped.
        DateTimeTanggal.Value = Now.Date & ", " & Now.Hour & ":" & Now.Minute
        TextTotalItem.Text = ""
        ' Reloads the categories so that one saved in this session appears in both combos.
        Add_Kategori()

        ComboGudang.Select()

    End Sub

    ''' <summary>
    ''' Rejects an empty grid and an empty category, then checks each row in order: name present,
    ''' Jumlah numeric, and the product exists as a Barang lot for the chosen warehouse. The first
    ''' failing row is scrolled into view and selected. A zero quantity passes.
    ''' </summary>
    Private Function Check_Value() As Boolean

        Calculate_Netto()

        Dim cm As CurrencyManager = CType(Me.BindingContext(DataGridStokRusak.DataSource, DataGridStokRusak.DataMember), CurrencyManager)
        Dim dv As DataView = CType(cm.List, DataView)

        Dim nRow As Integer
        Dim namabarang, jumlah As String

        nRow = 0

        If cm.Count = 0 Then

            WarningMsgBox("Data masih kosong")
            Return False

        ElseIf ComboKategori.Text = "" Then

            WarningMsgBox("Kategori harus diisi")
            Return False

        End If

        Do While nRow < cm.Count

            namabarang = dv(nRow).Row(1).ToString
            jumlah = dv(nRow).Row(2).ToString

            If namabarang = "" Then

                WarningMsgBox("Nama barang harus dimasukkan")
                DataGridStokRusak.ScrollToRow(nRow)
                DataGridStokRusak.Select(nRow)
                Return False

            ElseIf Not IsNumeric(IA(jumlah)) Then

                WarningMsgBox("Jumlah harus dalam angka")
                DataGridStokRusak.ScrollToRow(nRow)
                DataGridStokRusak.Select(nRow)
                Return False

            End If

            ' IN ('', ...) means lots with an empty Gudang_ID count as available to every
            ' warehouse, as in Save_Value.
            query = "SELECT Barang_ID FROM Barang B LEFT JOIN MasterBarang M ON B.MasterBarang_ID = M.MasterBarang_ID " & _
                    "WHERE M.Nama = ? " & _
                    "AND B.Gudang_ID IN ('', (SELECT Gudang_ID FROM Gudang WHERE Gudang = ?)) "
            Open_Query(rs, query, namabarang, ComboGudang.Text)

            If rs.EOF Then

                WarningMsgBox("Barang tidak ditemukan")
                DataGridStokRusak.ScrollToRow(nRow)
                DataGridStokRusak.Select(nRow)
                Return False

            End If

            nRow = nRow + 1

        Loop

        Return True

    End Function

    Private Sub ButtonMasuk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonMasuk.Click

        If Check_Value() = False Then Exit Sub

        Dim savetime, savedate As String

        ' The number is generated again from the chosen date immediately before saving, because
        ' the date may have changed since the form loaded.
        TextNoStokRusak.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "StokRusak", "K")

        savetime = Format(DateTimeTanggal.Value, "G")
        Dim n As Integer = savetime.IndexOf(" ")
        savedate = Format_Date(savetime.Substring(0, n))
        savetime = savetime.Substring(n + 1)

        Save_Value()
        Insert_Log(conn, "Membuat Stok Rusak", formMain.userLevel.nama, "Stok Rusak", TextNoStokRusak.Text)

        ShowMsgBox("Stok Rusak berhasil dimasukkan")

        Clear_Value()
        ' Clear_Value reset the date, so the number for the next entry is generated from the new
        ' date.
        TextNoStokRusak.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "StokRusak", "K")

    End Sub

    ''' <summary>
    ''' Writes the header row, then books each line against Barang lots first-in-first-out, with one
    ''' StokRusakDetail row per lot touched. Update_StokRusak also calls this to rewrite an existing
    ''' record under the same number.
    ''' </summary>
    Private Sub Save_Value()

        Dim cm As CurrencyManager = CType(Me.BindingContext(DataGridStokRusak.DataSource, DataGridStokRusak.DataMember), CurrencyManager)
        Dim dv As DataView = CType(cm.List, DataView)

        Dim nRow As Integer
        Dim noGudang, savetime, savedate As String

        ' The "G" format is split at its first space: the part before it goes through Format_Date
        ' and the rest is kept as the time. The two parts are joined again for the insert.
        Dim xx As String = Format(DateTimeTanggal.Value, "G")
        Dim n As Integer = xx.IndexOf(" ")
        savedate = Format_Date(xx.Substring(0, n))
        savetime = xx.Substring(n + 1)
        noGudang = ""

        ' Resolves the selected warehouse name to its ID. If nothing matches, the ID stays empty
        ' and only lots with an empty Gudang_ID can match later.
        query = "SELECT Gudang_ID FROM Gudang WHERE Gudang = ? "
        Open_Query(rs, query, ComboGudang.Text)
        If rs.EOF = False Then
            noGudang = rs.Fields(0).Value
        End If

        ' Positional insert, so the four values must follow the column order of StokRusak: number,
        ' date-time text, warehouse ID, category.
        query = "INSERT INTO StokRusak VALUES (?,?,?,?)"
        Build_Command(query, TextNoStokRusak.Text, savedate & " " & savetime, noGudang, ComboKategori.Text).Execute()

        ''''''''''''''''''''''''''''''PENGURANGAN stok gudang'''''''''''''''''''''''''''''
        'PENJUALAN FIFO:'
        Dim b1 As Barang, banyaknya As Double, sisabanyaknya As Double, namabarang As String
        nRow = 0

        Do While nRow < cm.Count

            namabarang = dv(nRow).Row(1).ToString

            banyaknya = IA(dv(nRow).Row(2).ToString)
            ' Keeps the requested quantity so the fallback test below can tell whether this line
            ' asked for zero.
            sisabanyaknya = banyaknya

            If banyaknya > 0 Then

                ' Lots with positive stock for this name in this warehouse or shared (''), taken
                ' in ascending Barang_ID order.
                query = "SELECT Barang_ID, B.Jumlah FROM Barang B LEFT JOIN MasterBarang M ON B.MasterBarang_ID = M.MasterBarang_ID WHERE M.Nama = ? AND B.Gudang_ID IN ('', ?) AND B.Jumlah > 0 ORDER BY Barang_ID "
                Open_Query(rs, query, namabarang, noGudang)
                If rs.EOF = False Then

                    Do While banyaknya > 0 And rs.EOF = False

                        b1 = New Barang(conn, rs.Fields("Barang_ID").Value, 0)

                        ' A lot smaller than the remaining need is used up entirely. Otherwise
                        ' only the remainder is taken. For a need of 10 against lots of 4 and 8, 4
                        ' comes from the first lot, then 6 from the second, and banyaknya ends at
                        ' 0.
                        If IA(rs.Fields("Jumlah").Value) < banyaknya Then

                            'INSERT PENJUALAN sejumlah banyaknya'
                            b1.AddPenjualan(IA(rs.Fields("Jumlah").Value), DateTimeTanggal.Value)

                            'INSERT Penjualan-Detail sejumlah banyaknya'
                            query = "INSERT INTO StokRusakDetail (" & ANN(conn, "StokRusakDetail") & ") VALUES ('" & b1.Barang_ID & "'," & IA(rs.Fields("Jumlah").Value) & ",'" & TextNoStokRusak.Text & "')"
                            conn.Execute(query)

                            banyaknya = banyaknya - IA(rs.Fields("Jumlah").Value)

                        Else

                            'INSERT PENJUALAN sejumlah banyaknya'
                            b1.AddPenjualan(banyaknya, DateTimeTanggal.Value)

                            'INSERT Penjualan-Detail sejumlah banyaknya'
                            query = "INSERT INTO StokRusakDetail (" & ANN(conn, "StokRusakDetail") & ") VALUES ('" & b1.Barang_ID & "'," & banyaknya & ",'" & TextNoStokRusak.Text & "')"
                            conn.Execute(query)

                            banyaknya = 0

                        End If

                        rs.Move(1)

                    Loop

                End If

            End If

            ' And binds tighter than Or, so this runs when positive stock could not cover the line
            ' or when the line asked for 0. A need of 10 against 7 in stock books the last 3 on
            ' one lot. A zero line books 0. A negative quantity satisfies neither test and records
            ' nothing.
            If banyaknya > 0 And sisabanyaknya <> 0 Or sisabanyaknya = 0 Then

                ' The remainder goes to the single lot ranked first by the numeric part of
                ' Barang_ID from the third character, descending, even if that lot has no positive
                ' stock.
                query = "SELECT TOP 1 Barang_ID, B.Jumlah FROM Barang B LEFT JOIN MasterBarang M ON B.MasterBarang_ID = M.MasterBarang_ID WHERE M.Nama = ? AND B.Gudang_ID IN ('', ?) ORDER BY CAST(SUBSTRING(Barang_ID,3) AS DECIMAL) DESC "
                Open_Query(rs, query, namabarang, noGudang)
                If rs.EOF = False Then

                    b1 = New Barang(conn, rs.Fields("Barang_ID").Value, 0)

                    'INSERT PENJUALAN sejumlah banyaknya'
                    b1.AddPenjualan(banyaknya, DateTimeTanggal.Value)

                    'INSERT Penjualan-Detail sejumlah banyaknya'
                    query = "INSERT INTO StokRusakDetail (" & ANN(conn, "StokRusakDetail") & ") VALUES ('" & b1.Barang_ID & "'," & banyaknya & ",'" & TextNoStokRusak.Text & "')"
                    conn.Execute(query)

                    banyaknya = 0

                End If

            End If

            nRow = nRow + 1

        Loop

    End Sub

    ''' <summary>
    ''' Binds each value, in order, to the next ? placeholder as an input wide-string parameter.
    ''' Nothing becomes an empty string, and the size is at least 1 so an empty value still gets a
    ''' valid parameter size.
    ''' </summary>
    Private Function Build_Command(ByVal sql As String, ByVal ParamArray values() As String) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conn
        cmd.CommandText = sql
        For Each value As String In values
            If value Is Nothing Then value = ""
            cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, value.Length), value))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' The recordset is closed first if it is open, because an open ADO recordset cannot be
    ''' reopened. A static read-only cursor supports the Move and EOF loops used by the callers.
    ''' </summary>
    Private Sub Open_Query(ByVal target As ADODB.Recordset, ByVal sql As String, ByVal ParamArray values() As String)
        If target.State <> ObjectStateEnum.adStateClosed Then target.Close()
        target.Open(Build_Command(sql, values), Type.Missing, CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
    End Sub

    ''' <summary>
    ''' Binds both view grids and runs each query once, so their tables and column styles exist
    ''' before Filter or a row click clears and refills them.
    ''' </summary>
    Private Sub Set_LihatPanel()

        DataGridLihat.DataSource = ds
        DataGridDetail.DataSource = dsDetail

        query = "SELECT DISTINCT StokRusak_ID AS ID, CONVERT(VARCHAR(10),Tanggal,20) Tanggal, CONVERT(VARCHAR(8),Tanggal,108) Jam, G.Gudang Lokasi, Keterangan " & _
                "FROM StokRusak AS P LEFT JOIN Gudang AS G ON P.Gudang_ID = G.Gudang_ID " & _
                "WHERE StokRusak_ID='???????????'"
        Display_DataGrid()

        query = "SELECT Barcode Kode, Nama, P.Jumlah, Satuan FROM StokRusakDetail AS P LEFT JOIN Barang AS B ON P.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang AS M ON B.MasterBarang_ID = M.MasterBarang_ID WHERE StokRusak_ID='????????' "
        Display_DataGridDetail()

    End Sub

    Private Sub ButtonFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonFilter.Click
        Filter()
    End Sub

    ''' <summary>
    ''' Lists records whose date, as yyyy-mm-dd text (style 20), lies between the two pickers
    ''' inclusive. The list is limited to the chosen warehouse name and, if one is chosen, a
    ''' category, newest first.
    ''' </summary>
    Private Sub Filter()

        ' DataSource holds the whole DataSet, so Clear empties every table in it before the
        ' refill.
        DataGridLihat.DataSource.Clear()
        DataGridLihat.TableStyles.Clear()
        DataGridDetail.DataSource.Clear()
        DataGridDetail.TableStyles.Clear()

        query = "SELECT DISTINCT StokRusak_ID AS ID, CONVERT(VARCHAR(10),Tanggal,20) Tanggal, CONVERT(VARCHAR(8),Tanggal,108) Jam, G.Gudang Lokasi, Keterangan " & _
                "FROM StokRusak AS P LEFT JOIN Gudang AS G ON P.Gudang_ID = G.Gudang_ID " & _
                "WHERE CONVERT(VARCHAR(10),Tanggal,20) >= '" & Format_Date(DateDari.Value) & "' " & _
                "AND CONVERT(VARCHAR(10),Tanggal,20) <= '" & Format_Date(DateSampai.Value) & "' " & _
                "AND G.Gudang = @lokasi "

        If ComboKategoriLihat.Text <> "" Then
            query = query & _
                    "AND Keterangan = @kategori "
        End If

        query = query & _
                "ORDER BY TANGGAL DESC, StokRusak_ID DESC"

        ' Both parameters are always passed; when no category is chosen, @kategori is not
        ' referenced in the SQL.
        Display_DataGrid(New SqlParameter("@lokasi", ComboLokasi.Text), New SqlParameter("@kategori", ComboKategoriLihat.Text))

    End Sub

    ''' <summary>
    ''' Uses the class-level query and the SqlClient connection myConn instead of the ADO conn. The
    ''' widths are set by index, so the query must return at least five columns.
    ''' </summary>
    Private Sub Display_DataGrid(ByVal ParamArray values() As SqlParameter)

        adap = New SqlDataAdapter(query, myConn)
        adap.SelectCommand.Parameters.AddRange(values)
        adap.Fill(ds, "Detailummary")

        DataGridLihat.DataMember = "Detailummary"
        DataTable.MappingName = "Detailummary"
        DataGridLihat.TableStyles.Add(DataTable)
        Set_Color_Grid(DataTable)

        DataTable.GridColumnStyles(0).Width = 90
        DataTable.GridColumnStyles(1).Width = 90
        DataTable.GridColumnStyles(2).Width = 90
        DataTable.GridColumnStyles(3).Width = 100
        DataTable.GridColumnStyles(4).Width = 220

    End Sub

    ''' <summary>
    ''' Copies the ID of the clicked row into TextStokRusakID, which the Edit, Log and Cetak buttons
    ''' act on. Detail lines are summed per barcode, name and unit, so several lots of one product
    ''' show as one line.
    ''' </summary>
    Private Sub DataGridLihat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridLihat.Click
        Dim cm As CurrencyManager = CType(BindingContext(DataGridLihat.DataSource, DataGridLihat.DataMember), CurrencyManager)
        Dim dv As DataView = CType(cm.List, DataView)
        Dim Rv As DataRow

        If cm.Count = 0 Then Exit Sub
        Rv = dv(cm.Position).Row
        TextStokRusakID.Text = Rv.Item(0).ToString
        query = "SELECT Barcode Kode, Nama, SUM(P.Jumlah) Jumlah, Satuan FROM StokRusakDetail AS P LEFT JOIN Barang AS B ON P.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang AS M ON B.MasterBarang_ID = M.MasterBarang_ID WHERE StokRusak_ID = '" & TextStokRusakID.Text & "' GROUP BY Barcode, Nama, Satuan "
        Display_DataGridDetail()
        DataGridDetail.CaptionText = "Stok Rusak Detail Items : " & TextStokRusakID.Text

    End Sub

    ''' <summary>
    ''' DataGrid does not select a row on a plain cell click, so this handler does it and runs the
    ''' click logic. Clicks on headers or empty space are ignored.
    ''' </summary>
    Private Sub DataGridLihat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridLihat.MouseUp

        'e.X,e.Y are relative to the location of the grid 
        Dim pt As New Point(e.X, e.Y)

        'hti contains the info of the mouse clicking location
        'Namely, the row and col that the mouse clicks.
        Dim hti As DataGrid.HitTestInfo = DataGridLihat.HitTest(pt)

        If hti.Type = DataGrid.HitTestType.Cell Then

            'then you change the current cell to the clicked cell
            '(and the row header is not in Cell type)
            DataGridLihat.CurrentCell = New DataGridCell(hti.Row, hti.Column)

            'then you select the correct row
            'just in case you will play with that row's datas in other codes
            DataGridLihat.Select(hti.Row)

            'trigger the click event handler
            '(you can put your main codes on the grid_click event)
            DataGridLihat_Click(sender, e)

        End If

    End Sub

    Private Sub DataGridLihat_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridLihat.MouseWheel
        DataGridLihat.Select()
    End Sub

    Private Sub DataGridDetail_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridDetail.MouseWheel
        DataGridDetail.Select()
    End Sub

    ''' <summary>
    ''' Always empties the detail table and its styles before refilling from the class-level query.
    ''' The widths are set by index for four columns, with Jumlah right-aligned.
    ''' </summary>
    Private Sub Display_DataGridDetail()

        DataGridDetail.DataSource.Clear()
        DataGridDetail.TableStyles.Clear()

        adapDetail = New SqlDataAdapter(query, myConn)
        adapDetail.Fill(dsDetail, "Detail")

        DataGridDetail.DataMember = "Detail"
        DataTableDetail.MappingName = "Detail"
        DataGridDetail.TableStyles.Add(DataTableDetail)

        Set_Color_Grid(DataTableDetail)
        DataTableDetail.GridColumnStyles(0).Width = 100
        DataTableDetail.GridColumnStyles(1).Width = 250
        DataTableDetail.GridColumnStyles(2).Width = 80
        DataTableDetail.GridColumnStyles(2).Alignment = HorizontalAlignment.Right
        DataTableDetail.GridColumnStyles(3).Width = 70

    End Sub

    ''' <summary>
    ''' Only records that have a 'Stok Rusak' row in the log for this ID may be edited; other
    ''' records are refused with a message.
    ''' </summary>
    Sub ButtonEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click

        Dim cm As CurrencyManager = CType(BindingContext(DataGridLihat.DataSource, DataGridLihat.DataMember), CurrencyManager)
        If TextStokRusakID.Text = "" Then
            WarningMsgBox("Silahkan pilih data")
            Exit Sub
        End If

        query = "select * from log where modul = 'Stok Rusak' and id = '" & TextStokRusakID.Text & "' "
        SQLCommand(conn, rs, query)

        If rs.EOF Then
            WarningMsgBox("Data tidak dapat diubah karena diinput dari pusat")
            Exit Sub
        End If

        statusEdit = 1
        Edit_Mode()

    End Sub

    Private Sub ButtonLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonLog.Click

        If TextStokRusakID.Text = "" Then

            ShowMsgBox("Silahkan pilih data")

        Else

            Dim formLog As New FormLog(TextStokRusakID.Text, "Stok Rusak")
            formLog.ShowDialog()

        End If

    End Sub

    ''' <summary>
    ''' Switches to the input panel, clears it, and swaps Masuk/Hapus for Update/Cancel. It then
    ''' loads the header and the summed detail lines into the entry table. Clear_Value runs first,
    ''' so the stored date overwrites the date it resets.
    ''' </summary>
    Private Sub Edit_Mode()

        Buat_Panel()
        Clear_Value()

        ButtonLihatTab.Enabled = False
        ButtonMasuk.Visible = False
        ButtonMasuk.Enabled = False
        ButtonHapus.Visible = False
        ButtonHapus.Enabled = False
        ButtonUpdate.Visible = True
        ButtonUpdate.Enabled = True
        ButtonCancel.Visible = True
        ButtonCancel.Enabled = True
        LabelEditMode.Visible = True

        query = "SELECT * FROM StokRusak WHERE StokRusak_ID = '" & TextStokRusakID.Text & "'"
        SQLCommand(conn, rs, query)

        ' rs is read without an EOF check, so the selected ID must exist in StokRusak.
        TextNoStokRusak.Text = rs.Fields("StokRusak_ID").Value
        DateTimeTanggal.Value = rs.Fields("Tanggal").Value
        ' Appending "" turns a NULL Keterangan into an empty string.
        ComboKategori.Text = rs.Fields("Keterangan").Value & ""

        'Gudang
        query = "SELECT GUDANG FROM GUDANG WHERE Gudang_ID = '" & rs.Fields("Gudang_ID").Value & "'"
        SQLCommand(conn, rs1, query)

        If Not rs1.EOF Then
            ComboGudang.Text = rs1.Fields(0).Value
        End If

        ' Lots of the same product are merged into one row with their summed quantity; Save_Value
        ' spreads that total over lots again on update.
        query = "SELECT Barcode Kode, Nama, SUM(P.Jumlah) Jumlah, Satuan FROM StokRusakDetail AS P LEFT JOIN Barang AS B ON P.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang AS M ON B.MasterBarang_ID = M.MasterBarang_ID WHERE StokRusak_ID = '" & rs.Fields("StokRusak_ID").Value & "' " & _
                "GROUP BY Barcode, Nama, Satuan "
        SQLCommand(conn, rs, query)

        While rs.EOF = False
            Dim dRow As DataRow
            dRow = tCustStokRusak.NewRow

            dRow(0) = IP(rs.Fields("Kode").Value)
            dRow(1) = IP(rs.Fields("Nama").Value)
            dRow(2) = IA(rs.Fields("Jumlah").Value)
            dRow(3) = IP(rs.Fields("Satuan").Value)

            tCustStokRusak.Rows.Add(dRow)
            rs.Move(1)
        End While

        Calculate_Netto()

    End Sub

    ''' <summary>
    ''' Resets the edit flag and selection, empties the grid, and restores the buttons for new
    ''' entries.
    ''' </summary>
    Private Sub Edit_Mode_Off()

        statusEdit = 0
        NamaSPV = ""
        Alasan = ""
        TextStokRusakID.Text = ""
        Clear_Value()

        ButtonLihatTab.Enabled = True
        ButtonMasuk.Visible = True
        ButtonMasuk.Enabled = True
        ButtonHapus.Visible = True
        ButtonHapus.Enabled = True
        ButtonUpdate.Visible = False
        ButtonUpdate.Enabled = False
        ButtonCancel.Visible = False
        ButtonCancel.Enabled = False
        LabelEditMode.Visible = False

    End Sub

    ''' <summary>
    ''' A fresh number is generated because the input box still holds the edited record's number.
    ''' </summary>
    Sub ButtonCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click

        TextNoStokRusak.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "StokRusak", "K")
        Edit_Mode_Off()

        Lihat_Panel()

        Filter()

    End Sub

    ''' <summary>
    ''' The list is refreshed even when validation stopped the update or an error rolled it back.
    ''' </summary>
    Private Sub ButtonUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonUpdate.Click
        Update_StokRusak()

        ButtonFilter_Click(sender, e)

    End Sub

    ''' <summary>
    ''' All steps run inside one transaction on conn. The old quantities are returned to stock, the
    ''' header and detail rows are deleted, and Save_Value writes them again under the same number.
    ''' Barang_Adjustment must run before the detail DELETE because it reads those detail rows.
    ''' </summary>
    Private Sub Update_StokRusak()

        Dim modul As String
        Dim inTrans As Boolean = False

        Try
            If Check_Value() = False Then Exit Sub

            modul = "Mengubah Stok Rusak"
            ' inTrans records that BeginTrans ran, so the catch block rolls back only a
            ' transaction that really started; a failed validation exits before it.
            conn.BeginTrans() : inTrans = True

            'PENGEMBALIAN stok barang'
            Barang_Adjustment()

            'Gudang asal dan tujuan'
            query = "select gudang_id from stokrusak where stokrusak_id = '" & TextNoStokRusak.Text & "'"
            ' Keeps the stored warehouse of the record in rs before the header row is deleted.
            SQLCommand(conn, rs, query)

            query = "DELETE FROM StokRusak WHERE StokRusak_ID = '" & TextNoStokRusak.Text & "'"
            conn.Execute(query)

            If GID = "A" And rs.Fields("gudang_id").Value <> "A" Then
            End If

            query = "DELETE FROM StokRusakDetail WHERE StokRusak_ID = '" & TextNoStokRusak.Text & "'"
            conn.Execute(query)

            If GID = "A" And rs.Fields("gudang_id").Value <> "A" Then
            End If

            Save_Value()
            ' The log row also keeps the record editable, since ButtonEdit_Click looks for it.
            Insert_Log(conn, modul, formMain.userLevel.nama, "Stok Rusak", TextNoStokRusak.Text)
            conn.CommitTrans() : inTrans = False

            ShowMsgBox("Stok Rusak berhasil diubah")

            TextNoStokRusak.Text = Generate_Nomor(conn, DateTimeTanggal.Value, "StokRusak", "K")
            Edit_Mode_Off()

            Filter()

        Catch ex As Exception
            If inTrans Then conn.RollbackTrans()
            ShowMsgBox("Error pada saat memasukkan StokRusak. " & Err.Description)
        End Try

    End Sub

    ''' <summary>
    ''' Every stored detail row is passed to AddPenjualan with its quantity negated and with the
    ''' record's original date. A row of 4 on one lot becomes AddPenjualan(-4, date).
    ''' </summary>
    Private Sub Barang_Adjustment()

        Dim b1 As Barang

        query = "SELECT Barang_ID, Jumlah, Tanggal " & _
                "FROM StokRusakDetail AS D LEFT JOIN StokRusak AS P ON D.StokRusak_ID = P.StokRusak_ID " & _
                "WHERE D.StokRusak_ID='" & TextNoStokRusak.Text & "'"
        SQLCommand(conn, rs, query)

        Do While Not rs.EOF

            b1 = New Barang(conn, rs.Fields("Barang_ID").Value, 0)
            b1.AddPenjualan(-1 * IA(rs.Fields("Jumlah").Value), rs.Fields("Tanggal").Value)
            rs.Move(1)

        Loop

    End Sub

    ''' <summary>
    ''' Empties Print before anything else, even when no record is selected. It then writes one row
    ''' per product of the selected record, with the summed quantity in the last column, and asks
    ''' the print form to print it.
    ''' </summary>
    Private Sub ButtonCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCetak.Click

        Dim jumlah, kode, namabarang, satuan As String

        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        If TextStokRusakID.Text = "" Then
            WarningMsgBox("Silahkan pilih data")
            Exit Sub
        End If

        query = "select m.barcode kode, m.nama, m.Satuan, sum(sd.jumlah) jumlah " & _
                "from stokRusakdetail sd left join barang b on sd.barang_id = b.barang_id left join masterbarang m on b.masterbarang_id = m.masterbarang_id " & _
                "where stokRusak_id = '" & IP(TextStokRusakID.Text) & "' " & _
                "group by m.barcode, m.nama, m.Satuan "
        SQLCommand(conn, rs, query)

        Do While Not rs.EOF

            kode = IP(rs.Fields("kode").Value)
            namabarang = IP(rs.Fields("nama").Value)
            jumlah = IA(rs.Fields("jumlah").Value)
            satuan = IP(rs.Fields("Satuan").Value)

            ' Fixed column layout of Print: name, code, unit, eleven empty text fields, five
            ' zeros, and the quantity last.
            query = "INSERT INTO Print VALUES ('" & namabarang & "','" & kode & "','" & satuan & "','','','','','','','','','','','',0,0,0,0,0," & jumlah & ")"
            conn_temp.Execute(query)

            rs.Move(1)

        Loop

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)

        Try
            formMain.frmPrint.Visible = True
            formMain.frmPrint.Focus()
            formMain.frmPrint.Print_StokRusak(IP(TextStokRusakID.Text))
        Catch ex As Exception
            ' Error number 5 here leads to a new FormPrint being created, shown and asked to print
            ' again; any other error is ignored.
            If Err.Number = 5 Then
                formMain.frmPrint = New FormPrint(formMain)
                formMain.frmPrint.Show()
                formMain.frmPrint.Print_StokRusak(IP(TextStokRusakID.Text))
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Builds a summary report for the date range, warehouse and optional category. It sums
    ''' quantities per record, date, product and price pair, drops groups whose total is zero, and
    ''' copies them into Print.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click

        Dim labelcaption As String

        query = "DELETE FROM Print"

        conn_temp.Execute(query)

        query = "SELECT SD.StokRusak_ID, SUM(SD.Jumlah) Jumlah, Tanggal, Barcode Kode, M.Nama, Satuan, HargaBeli Modal, HargaJual Harga " & _
                "FROM StokRusakDetail SD LEFT JOIN Barang B ON SD.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang M ON B.MasterBarang_ID = M.MasterBarang_ID " & _
                "LEFT JOIN StokRusak S ON SD.StokRusak_ID = S.StokRusak_ID " & _
                "LEFT JOIN Gudang G ON S.Gudang_ID = G.Gudang_ID " & _
                "WHERE CONVERT(VARCHAR(10),TANGGAL,20) >= '" & Format_Date(DateDari.Value) & "' " & _
                "AND CONVERT(VARCHAR(10),TANGGAL,20) <= '" & Format_Date(DateSampai.Value) & "' " & _
                "AND G.Gudang = ? "

        If ComboKategoriLihat.Text <> "" Then
            query = query & _
                    "AND Keterangan = ? "
        End If

        query = query & _
                "GROUP BY SD.StokRusak_ID, Tanggal, Barcode, M.Nama, HargaBeli, HargaJual " & _
                "HAVING SUM(SD.Jumlah) <> 0 " & _
                "ORDER BY TANGGAL, StokRusakDetail_ID "
        ' The array holds one value per ? placeholder: the warehouse always, and the category only
        ' when its condition was added.
        Open_Query(rs, query, If(ComboKategoriLihat.Text <> "", {ComboLokasi.Text, ComboKategoriLihat.Text}, {ComboLokasi.Text}))

        Do While rs.EOF = False

            ' Print columns: name, code, formatted date, unit, record ID, nine empty text fields,
            ' three zeros, then purchase price, sale price and summed quantity.
            query = "INSERT INTO Print VALUES ('" & _
                    IP(rs.Fields("Nama").Value) & "','" & _
                    IP(rs.Fields("Kode").Value) & "','" & _
                    Format_Date(rs.Fields("Tanggal").Value) & "','" & _
                    IP(rs.Fields("Satuan").Value) & "','" & _
                    IP(rs.Fields("StokRusak_ID").Value) & "','','','','','','','','','',0,0,0," & _
                    IA(rs.Fields("Modal").Value) & "," & _
                    IA(rs.Fields("Harga").Value) & "," & _
                    IA(rs.Fields("Jumlah").Value) & ")"
            conn_temp.Execute(query)

            rs.Move(1)

        Loop

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)

        ' The caption reads as the warehouse in brackets, then the category if one is chosen, then
        ' the date range; for example "[G1] Pecah" followed by the two short dates.
        labelcaption = "[" & IP(ComboLokasi.Text) & "] "
        If ComboKategoriLihat.Text <> "" Then
            labelcaption = labelcaption & ComboKategoriLihat.Text & " "
        End If
        labelcaption = labelcaption & Format$(DateDari.Value, "d") & " - " & Format$(DateSampai.Value, "d")

        Try

            formMain.frmPrint.Visible = True
            formMain.frmPrint.Focus()
            formMain.frmPrint.Print_HasilStokRusak(labelcaption)

        Catch ex As Exception

            If Err.Number = 5 Then

                formMain.frmPrint = New FormPrint(formMain)
                formMain.frmPrint.Show()
                formMain.frmPrint.Print_HasilStokRusak(labelcaption)

            End If

        End Try

    End Sub

    ''' <summary>
    ''' Enter moves focus along the input fields: date, then warehouse (or category when the
    ''' warehouse is locked), then category, then the grid.
    ''' </summary>
    Private Sub DateTimeTanggal_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateTimeTanggal.KeyDown

        If e.KeyCode = Keys.Enter Then
            If ComboGudang.Enabled Then
                ComboGudang.Select()
            Else
                ComboKategori.Select()
            End If
        End If

    End Sub

    Private Sub ComboGudang_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboGudang.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboKategori.Select()
        End If
    End Sub

    Private Sub ComboKategori_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboKategori.KeyDown

        ' These keys shorten or split the text, so autocomplete is suppressed for the next
        ' TextChanged.
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keychange = False
        End If

        If e.KeyCode = Keys.Enter Then
            DataGridStokRusak.Select()
        End If

    End Sub

    ''' <summary>
    ''' Enter in the location or date fields of the view panel runs Filter at once.
    ''' </summary>
    Private Sub ComboLokasi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboLokasi.KeyDown
        If e.KeyCode = Keys.Enter Then
            Filter()
        End If
    End Sub

    Private Sub DateDari_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateDari.KeyDown
        If e.KeyCode = Keys.Enter Then
            Filter()
        End If
    End Sub

    Private Sub DateSampai_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles DateSampai.KeyDown
        If e.KeyCode = Keys.Enter Then
            Filter()
        End If
    End Sub

End Class
