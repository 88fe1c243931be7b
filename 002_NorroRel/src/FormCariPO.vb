' Lets the user search orders of one type and hands the chosen one back to the caller through
' returnID, returnCount and returnName. The constructor fixes DB, the table prefix, and Load
' derives KS, the party table, before filling the grid and the name combo, since both queries
' embed KS. Fill_DataGrid builds the header query from the month, year, name and ID filters and
' binds it to DataGridPO. Clicking a row loads that order's lines into DataGridPODetail, for PO
' only. A double-click stores the row and closes, while Escape or Batal close with the return
' fields left unset.
Imports ADODB
Partial Public Class FormCariPO
    Inherits System.Windows.Forms.Form

    Private conn As Connection
    Public formMain As FormMain
    Public DB As String
    Public KS As String

    Public Sub New(ByVal cn As Connection, ByVal frmMain As FormMain, ByVal tipe As String)
        MyBase.New()

        conn = cn
        formMain = frmMain
        If tipe = "Estimasi Pembelian" Then
            DB = "EstimasiPembelian" 'variabel DB dipakai untuk menyimpan database apa yang akan dipakai.
        Else
            ' Any other type string is used as the prefix as is, so "PO" means tables PO and
            ' POdetail and the key column PO_id.
            DB = tipe
        End If

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' These stay at their defaults unless a row is double-clicked, which lets the caller tell a
    ''' pick from a cancel.
    ''' </summary>
    Public returnID As String
    Public returnCount As Integer
    Public returnName As String

    Private Sub FormCariPO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ComboBulan.Items.Add("")
        ComboBulan.Select()
        Input_Time_Combo(ComboBulan, ComboTahun)
        ' KS must be set here, before Fill_DataGrid and Masuk_Combo, because both put it into
        ' their SQL as a table and column prefix.
        If DB = "SO" Then
            KS = "Consumer"
        Else
            KS = "Supplier"
        End If
        Fill_DataGrid()
        Masuk_Combo()
        Label39.Text = DB
    End Sub

    ''' <summary>
    ''' Escape closes the form, but False is still returned, so the key goes on to normal
    ''' processing.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
        Select Case keyData
            Case Keys.Escape
                Me.Close()
        End Select

        Return False
    End Function

    ''' <summary>
    ''' Starts False, so the first TextChanged is skipped. KeyDown resets it on Back, Delete or
    ''' Space so deleting text is not undone by autocomplete.
    ''' </summary>
    Dim keychange As Boolean
    Dim query As String


    Sub Masuk_Combo()
        Dim rs As New Recordset
        query = "SELECT NAMA FROM " & KS & " ORDER BY NAMA"
        SQLCommand(conn, rs, query)
        While rs.EOF = False
            ComboSupplier.Items.Add(rs("NAMA").Value)
            rs.Move(1)
        End While
    End Sub

    Private Sub ComboSupplier_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSupplier.TextChanged
        Dim rs As New Recordset
        If keychange = False Then
            keychange = True
            Exit Sub
        End If
        If ComboSupplier.Text = "" Then Exit Sub
        Dim tam As String = ComboSupplier.Text
        ' An exact match on the typed text is tried first, then a prefix match. Typing "Ab" with
        ' no name exactly "Ab" fills in the first name starting with "Ab", say "Abadi", and
        ' selects "adi" so the next keystroke replaces it.
        query = "SELECT TOP 1 NAMA FROM " & KS & " WHERE NAMA Like '" & IP(tam) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = True Then
            rs.Close()
            query = "SELECT TOP 1 NAMA FROM " & KS & " WHERE NAMA Like '" & IP(tam) & "%' "
            SQLCommand(conn, rs, query)
        End If
        If rs.EOF = False Then
            ComboSupplier.Text = rs("NAMA").Value
            ComboSupplier.SelectionStart = Len(tam)
            ComboSupplier.SelectionLength = Len(ComboSupplier.Text)
        End If
        rs.Close()
    End Sub
    Private Sub ComboSupplier_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboSupplier.KeyDown
        If e.KeyCode = Keys.Back Or e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Space Then
            keychange = False
        End If
    End Sub

    Dim ds As New DataSet
    Dim adap As New SqlClient.SqlDataAdapter
    Sub Fill_DataGrid()
        Dim rs As New Recordset


        Dim bulan As Integer = Month_String3(ComboBulan.Text)
        Dim tahun As Integer = ComboTahun.Text
        ' Clearing the detail set here keeps lines of a previously clicked order from showing
        ' beside a new result list.
        dsDetail.Clear()
        ' For DB "PO" and KS "Supplier", this groups POdetail lines per PO_id. Qty counts the
        ' lines, and the name column is aliased as Supplier so the grid header follows KS.
        query = "select pd." & DB & "_id ID, count(pd." & DB & "_id) Qty, nama " & KS & " from " & DB & "detail pd left join " & DB & " p on pd." & DB & "_id = p." & DB & "_id left join " & KS & " on p." & KS & "_id = " & KS & "." & KS & "_id where month(tanggal) = " & bulan & " and year(tanggal) = " & tahun & " "

        If ComboSupplier.Text <> "" Then
            query = query & "and nama like '%" & IP(ComboSupplier.Text) & "%' "
        End If
        If IP(TextID.Text) <> "" Then
            query = query & "and pd." & DB & "_id like '%" & IP(TextID.Text) & "%' "
        End If
        ' These filters apply to detail rows before grouping, so Qty counts only qualifying lines,
        ' and orders with none drop out of the list.
        If DB = "PO" Or DB = "SO" Then
            query = query & "and jumlah > jumlahdatang + jumlahbatal and statusbatal = 0 "
        Else
            query = query & "and statuspo = 0 and statuscheck = 1 "
        End If
        query = query & "group by pd." & DB & "_id, nama order by id desc "


        ds.Clear()
        ' Styles are cleared before a new one is added so only one style maps to Table_PO on each
        ' refill.
        DataGridPO.TableStyles.Clear()
        adap = New SqlClient.SqlDataAdapter(query, myConn)
        adap.Fill(ds, "Table_PO")
        DataGridPO.DataSource = ds
        DataGridPO.DataMember = "Table_PO"
        Dim aGridStyle_inst As New DataGridTableStyle
        aGridStyle_inst.MappingName = "Table_PO"
        DataGridPO.TableStyles.Add(aGridStyle_inst)
        Set_Color_Grid(aGridStyle_inst)
        ' Widths are set by position and rely on the select order ID, Qty, name.
        aGridStyle_inst.GridColumnStyles(0).Width = 90
        aGridStyle_inst.GridColumnStyles(1).Width = 60
        aGridStyle_inst.GridColumnStyles(2).Width = 250

    End Sub
    Private Sub DataGridPO_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridPO.DoubleClick
        Dim nC As Integer
        Dim r As DataRow
        ' Position is -1 when the grid has no rows, which the next line guards.
        nC = CType(Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager).Position
        If nC < 0 Then Exit Sub
        ' Reading the row through the DataView makes the index follow the grid's current sort, not
        ' the table's load order.
        r = CType(CType(BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager).List, DataView).Item(nC).Row
        returnID = r(0).ToString
        returnCount = CInt(r(1).ToString)
        returnName = r(2).ToString
        Me.Close()
    End Sub

    Private Sub ButtonBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatal.Click
        Me.Close()
    End Sub

    Private Sub ButtonCari_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCari.Click
        Fill_DataGrid()
    End Sub

    Private Sub DataGridPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridPO.Click
        Dim nC As Integer
        Dim r As DataRow
        nC = CType(Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager).Position
        r = CType(CType(BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager).List, DataView).Item(nC).Row

        ' The first column holds the order ID, which selects the lines for the detail grid.
        Fill_DataGrid(r(0).ToString)
    End Sub
    Dim dsDetail As New DataSet
    Dim adapdetail As New SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Only PO has a detail query. Other types return here and leave the detail grid as last
    ''' cleared.
    ''' </summary>
    Sub Fill_DataGrid(ByVal poid As String)
        If DB = "PO" Then
            query = "SELECT Barcode, Nama Item,Grup, P.Unit, Harga 'Price', Jumlah 'Order', Jumlah - JumlahDatang - JumlahBatal 'Remains' "
            ' Only lines not yet fully received or cancelled are listed.
            query = query & "FROM PODetail AS P LEFT JOIN MasterBarang AS B ON P.BarangMaster_ID = B.MasterBarang_ID WHERE P.PO_ID = @poid AND Jumlah > JumlahDatang + JumlahBatal ORDER BY PODetail_ID "
        Else
            Exit Sub
        End If
        dsDetail.Clear()
        DataGridPODetail.TableStyles.Clear()
        adapdetail = New SqlClient.SqlDataAdapter(query, myConn)
        ' The order ID goes in as a parameter rather than being concatenated into the text.
        adapdetail.SelectCommand.Parameters.AddWithValue("@poid", poid)
        adapdetail.Fill(dsDetail, "Table_PO_Detail")
        DataGridPODetail.DataSource = dsDetail

        DataGridPODetail.DataMember = "Table_PO_Detail"
        Dim aGridStyle_inst_detail As New DataGridTableStyle
        aGridStyle_inst_detail.MappingName = "Table_PO_Detail"
        Me.DataGridPODetail.TableStyles.Add(aGridStyle_inst_detail)
        Set_Color_Grid(aGridStyle_inst_detail)

        ' Barcode and Price are loaded but hidden by zero width. Remains is Jumlah minus
        ' JumlahDatang minus JumlahBatal, so 10, 4 and 1 show 5.
        aGridStyle_inst_detail.GridColumnStyles(0).Width = 0
        aGridStyle_inst_detail.GridColumnStyles(1).Width = 210
        aGridStyle_inst_detail.GridColumnStyles(2).Width = 120
        aGridStyle_inst_detail.GridColumnStyles(3).Width = 50
        aGridStyle_inst_detail.GridColumnStyles(4).Width = 0
        aGridStyle_inst_detail.GridColumnStyles(5).Width = 50
        aGridStyle_inst_detail.GridColumnStyles(5).Alignment = HorizontalAlignment.Right
        aGridStyle_inst_detail.GridColumnStyles(6).Width = 70
        aGridStyle_inst_detail.GridColumnStyles(6).Alignment = HorizontalAlignment.Right
        Dim ColumnStyle As DataGridTextBoxColumn
        ' TableStyles(0) is the style just added, since the collection was cleared above. The "n"
        ' format shows Order and Remains with group separators.
        ColumnStyle = DataGridPODetail.TableStyles(0).GridColumnStyles(5)
        If Not ColumnStyle Is Nothing Then
            ColumnStyle.Format = "n"
        End If
        ColumnStyle = DataGridPODetail.TableStyles(0).GridColumnStyles(6)
        If Not ColumnStyle Is Nothing Then
            ColumnStyle.Format = "n"
        End If
    End Sub

    ''' <summary>
    ''' The clicked cell becomes current and its row selected before the click handler runs, so
    ''' details follow the row under the pointer.
    ''' </summary>
    Private Sub DataGridPO_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPO.MouseUp
        Dim myPoint As Point = New Point(e.X, e.Y)
        Dim hti As DataGrid.HitTestInfo = DataGridPO.HitTest(myPoint)
        If hti.Type = DataGrid.HitTestType.Cell Then
            DataGridPO.CurrentCell = New DataGridCell(hti.Row, hti.Column)
            DataGridPO.Select(hti.Row)
            DataGridPO_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridPO_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPO.MouseWheel
        ' Focusing the grid lets the wheel scroll it.
        DataGridPO.Select()
    End Sub

End Class
