' Lists posted stock counts by date and optional barcode, shows their per-product totals, and lets
' the user delete a count, move it to the temp tables, drop one product from it, or print the
' DataGridPO rows. Clicking a header row sets TextPOID, which the log, delete, move and reset
' actions read; clicking a detail row sets TextBarang, which the per-product reset filters on.
' Each removal first reads the summed BEDA per item and passes it with the count's date to
' Barang.AddPenjualan, then deletes rows, then calls Cari_PO, which reloads the list and clears
' TextPOID. Grid loads use SqlDataAdapter on myConn, while edits run through ADODB on conn and
' share the form-level query string. Get_Transaksi separately computes a product's net stock
' movement since a given date and time.
Imports System.Data.SqlClient

Partial Public Class FormStokOpname
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a '...' SQL literal; for example it's
    ''' becomes it''s.
    ''' </summary>
    Private Function SqlQuote(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Returns the net stock movement for every Barang row sharing the product name Nama since
    ''' Tanggal plus Jam: receipts and earlier count differences add, while issues and finished
    ''' sale, package and recipe lines subtract. On entry BarangID names the row to keep; on return
    ''' it holds the row with the highest numeric ID suffix, or an empty string when no row has that
    ''' name.
    ''' </summary>
    Private Function Get_Transaksi(ByVal Kode As String, ByVal Nama As String, ByVal l_id As String, ByVal Tanggal As String, ByVal Jam As String, ByRef BarangID As String) As Double
        Dim rs As New ADODB.Recordset
        Dim barang_id As String = ""
        Dim B As Barang
        Dim Jumlah As Double = 0
        ' Orders by the number formed from characters 3 onward of Barang_ID, so 'AB120' sorts
        ' above 'AB99', which plain text order would put first.
        query = "SELECT Barang_ID FROM Barang LEFT JOIN MasterBarang ON Barang.MasterBarang_ID = MasterBarang.MasterBarang_ID WHERE NAMA = '" & SqlQuote(Nama) & "' ORDER BY CAST(SUBSTRING(Barang_ID,3,10) AS DECIMAL) DESC "
        Call SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            barang_id = rs.Fields("Barang_ID").Value
            B = New Barang(conn, barang_id, 0)
        End If
        ' Zeroes the stock of every other row with this name; it uses the caller's BarangID,
        ' because BarangID is only overwritten at the end.
        query = "update barang set jumlah = 0 from barang, masterbarang where nama = '" & SqlQuote(Nama) & "' and barang.masterbarang_id = masterbarang.masterbarang_id and barang_id <> '" & SqlQuote(BarangID) & "' "
        conn.Execute(query)
        ' Each sum filters on the combined date-and-time text with >=, so movements at exactly
        ' that moment count; the joins to barang and masterbarang are what let the name filter
        ' apply.
        query = "select sum(Penerimaandetail.jumlah) as jumlah from Penerimaandetail " & _
            "left join Penerimaan on Penerimaandetail.Penerimaan_id = Penerimaan.Penerimaan_id " & _
            "left join barang on Penerimaandetail.barang_id = barang.barang_id " & _
            "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
            "where nama = '" & SqlQuote(Nama) & "' and TANGGAL >= '" & SqlQuote(Tanggal) & " " & SqlQuote(Jam) & "' "
        ' The whole statement is lower-cased before it is sent, including the quoted name and date
        ' text.
        Call SQLCommand(conn, rs2, query.ToLower)
        Jumlah += IA(rs2.Fields(0).Value)
        query = "select sum(Pengeluarandetail.jumlah) as jumlah from Pengeluarandetail " & _
            "left join Pengeluaran on Pengeluarandetail.Pengeluaran_id = Pengeluaran.Pengeluaran_id " & _
            "left join barang on Pengeluarandetail.barang_id = barang.barang_id " & _
            "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
            "where nama = '" & SqlQuote(Nama) & "' and TANGGAL >= '" & SqlQuote(Tanggal) & " " & SqlQuote(Jam) & "' "
        Call SQLCommand(conn, rs2, query.ToLower)
        Jumlah -= IA(rs2.Fields(0).Value)
        ' Sale lines count only for finished transactions (statusselesai = 1) and are dated by
        ' TANGGALOUT rather than TANGGAL.
        query = "SELECT SUM(TRANSAKSIDETAIL.JUMLAH) AS JUMLAH FROM TRANSAKSIDETAIL " & _
            "LEFT JOIN BARANG ON BARANG.BARANG_ID=TRANSAKSIDETAIL.BARANG_ID " & _
            "LEFT JOIN TRANSAKSI ON TRANSAKSIDETAIL.TRANSAKSI_ID=TRANSAKSI.TRANSAKSI_ID " & _
            "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "where nama = '" & SqlQuote(Nama) & "' and TRANSAKSI.statusselesai = 1 and TANGGALOUT >= '" & SqlQuote(Tanggal) & " " & SqlQuote(Jam) & "' "
        Call SQLCommand(conn, rs2, query.ToLower)
        Jumlah -= IA(rs2.Fields(0).Value)
        ' Package lines of finished transactions are subtracted the same way as plain sale lines.
        query = "SELECT SUM(TRANSAKSIPAKETDETAIL.JUMLAH) AS JUMLAH FROM TRANSAKSIPAKETDETAIL LEFT JOIN BARANG ON BARANG.BARANG_ID=TRANSAKSIPAKETDETAIL.BARANG_ID LEFT JOIN TRANSAKSI ON TRANSAKSIPAKETDETAIL.TRANSAKSI_ID=TRANSAKSI.TRANSAKSI_ID " & _
        "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "where nama = '" & SqlQuote(Nama) & "' and TRANSAKSI.statusselesai = 1 and TANGGALOUT >= '" & SqlQuote(Tanggal) & " " & SqlQuote(Jam) & "' "
        Call SQLCommand(conn, rs2, query.ToLower)
        Jumlah -= IA(rs2.Fields(0).Value)
        ' Recipe lines of finished transactions are subtracted the same way as well.
        query = "SELECT SUM(TRANSAKSIRESEPDETAIL.JUMLAH) AS JUMLAH FROM TRANSAKSIRESEPDETAIL LEFT JOIN BARANG ON BARANG.BARANG_ID=TRANSAKSIRESEPDETAIL.BARANG_ID LEFT JOIN TRANSAKSI ON TRANSAKSIRESEPDETAIL.TRANSAKSI_ID=TRANSAKSI.TRANSAKSI_ID " & _
        "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "where nama = '" & SqlQuote(Nama) & "' and TRANSAKSI.statusselesai = 1 and TANGGALOUT >= '" & SqlQuote(Tanggal) & " " & SqlQuote(Jam) & "' "
        Call SQLCommand(conn, rs2, query.ToLower)
        Jumlah -= IA(rs2.Fields(0).Value)
        ' Earlier counts add their BEDA difference; with receipts 10, issues 3, sales 2, package
        ' 1, recipe 0 and BEDA +4 the result is 10-3-2-1-0+4 = 8.
        query = "SELECT SUM(STOKOPNAMEDETAIL.BEDA) AS JUMLAH FROM STOKOPNAMEDETAIL LEFT JOIN BARANG ON BARANG.BARANG_ID=STOKOPNAMEDETAIL.BARANG_ID LEFT JOIN STOKOPNAME ON STOKOPNAMEDETAIL.STOKOPNAME_ID=STOKOPNAME.STOKOPNAME_ID " & _
        "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
            "where nama = '" & SqlQuote(Nama) & "' and TANGGAL >= '" & SqlQuote(Tanggal) & " " & SqlQuote(Jam) & "' "
        Call SQLCommand(conn, rs2, query.ToLower)
        Jumlah += IA(rs2.Fields(0).Value)

        ' Written back only after the update above, so that update still excluded the caller's
        ' row.
        BarangID = barang_id
        Return Jumlah
    End Function

    Private Sub ButtonCariPO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCariPO.Click
        Cari_PO()
    End Sub

    ''' <summary>
    ''' Reloads the header grid with counts dated between the two pickers, optionally limited to
    ''' counts holding the barcode in TextKodeCari, and clears the selection and the detail grid.
    ''' </summary>
    Public Sub Cari_PO()
        TextPOID.Text = ""
        ds.Clear()
        dsDetail.Clear()
        ' DISTINCT is needed because the join to detail lines yields one row per line; dates are
        ' compared as yyyy-mm-dd text (CONVERT style 20), so both bounds include whole days.
        query = "SELECT DISTINCT S.StokOpname_ID As ID, Tanggal FROM StokOpnameDetail SD LEFT JOIN StokOpname S ON SD.StokOpname_ID = S.StokOpname_ID " & _
            "LEFT JOIN Barang ON SD.Barang_ID = Barang.Barang_ID LEFT JOIN MASTERBARANG ON BARANG.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID " & _
            "WHERE CONVERT(VARCHAR(10),TANGGAL, 20) >= '" & Format_Date(DateDari.Value) & "' AND CONVERT(VARCHAR(10),TANGGAL, 20) <= '" & Format_Date(DateSampai.Value) & "'  "
        If TextKodeCari.Text <> "" Then
            ' The barcode goes in as a parameter, added once the adapter exists below.
            query &= "and BARCODE = @Barcode "
        End If
        query &= "ORDER BY TANGGAL DESC, S.StokOpname_ID DESC"
        ds.Clear()
        datagridpolihat.TableStyles.Clear()
        adap = New SqlDataAdapter(query, myConn)
        If TextKodeCari.Text <> "" Then
            adap.SelectCommand.Parameters.AddWithValue("@Barcode", TextKodeCari.Text)
        End If
        adap.Fill(ds, "Table_PO")
        datagridpolihat.DataSource = ds
        datagridpolihat.DataMember = "Table_PO"
        ' A fresh table style mapped to Table_PO carries the fixed widths: column 0 is the ID and
        ' column 1 the date.
        dgts = New DataGridTableStyle()
        dgts.MappingName = "Table_PO"
        datagridpolihat.TableStyles.Add(dgts)
        Set_Color_Grid(dgts)
        dgts.GridColumnStyles(0).Width = 100
        dgts.GridColumnStyles(1).Width = 200
    End Sub

    Private Sub DataGridPOLihat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles datagridpolihat.Click
        ' The CurrencyManager position indexes the grid's DataView, so the row read is the one
        ' shown even after the user sorts.
        Dim cm As CurrencyManager = CType(Me.BindingContext(datagridpolihat.DataSource, datagridpolihat.DataMember), CurrencyManager)
        Dim dv As DataView = cm.List
        Dim i As DataRow = dv.Item(cm.Position).Row
        TextPOID.Text = i.Item(0).ToString
        ' Clearing the product fields keeps ButtonReset from acting on a product picked under a
        ' previously selected count.
        TextKodeLihat.Text = ""
        TextBarang.Text = ""

        ' Sums Jumlah per barcode and name, so each product appears once per count.
        query = "SELECT Barcode, Nama, SUM(P.Jumlah) Jumlah FROM StokOpnamedetail AS P LEFT JOIN barang AS B ON P.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang MB ON B.MasterBarang_ID = MB.MasterBarang_ID WHERE StokOpname_ID = @ID GROUP BY Barcode, Nama ORDER BY Nama "
        dsDetail.Clear()
        DataGridPODetail.TableStyles.Clear()
        adap = New SqlDataAdapter(query, myConn)
        adap.SelectCommand.Parameters.AddWithValue("@ID", TextPOID.Text)
        adap.Fill(dsDetail, "Detail")
        DataGridPODetail.DataSource = dsDetail
        DataGridPODetail.DataMember = "Detail"
        dgtsDetail = New DataGridTableStyle()
        dgtsDetail.MappingName = "Detail"
        DataGridPODetail.TableStyles.Add(dgtsDetail)
        Set_Color_Grid(dgtsDetail)
        dgtsDetail.GridColumnStyles(0).Width = 110
        dgtsDetail.GridColumnStyles(1).Width = 220
        dgtsDetail.GridColumnStyles(2).Width = 100
        dgtsDetail.GridColumnStyles(2).Alignment = HorizontalAlignment.Right
    End Sub

    ''' <summary>
    ''' Moves the current cell to the clicked cell before reusing the Click handler, so the handler
    ''' reads the row under the mouse; clicks on headers or empty space do nothing.
    ''' </summary>
    Private Sub DataGridPOLihat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles datagridpolihat.MouseUp
        Dim HTI As DataGrid.HitTestInfo
        Dim MyPoint As New System.Drawing.Point(e.X, e.Y)
        HTI = datagridpolihat.HitTest(MyPoint)
        If HTI.Type = DataGrid.HitTestType.Cell Then
            datagridpolihat.CurrentCell = New DataGridCell(HTI.Row, HTI.Column)
            datagridpolihat.Select(HTI.Row)
            Call DataGridPOLihat_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridPOLihat_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles datagridpolihat.MouseWheel
        ' Gives the grid focus so the wheel scrolls it.
        datagridpolihat.Select()
    End Sub

    Private Sub ButtonLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonLog.Click
        If TextPOID.Text = "" Then
            WarningMsgBox("Harap pilih data")
            Exit Sub
        End If
        ' Opens a modal log view for the selected ID under the 'Stok Opname' label.
        Dim LogForm As New FormLog(TextPOID.Text, "Stok Opname")
        With LogForm
            .ShowDialog()
        End With
    End Sub

    ''' <summary>
    ''' Uses the same hit-test routing as the header grid, so the product fields follow the clicked
    ''' detail row.
    ''' </summary>
    Private Sub DataGridPODetail_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPODetail.MouseUp
        Dim HTI As DataGrid.HitTestInfo
        Dim MyPoint As New System.Drawing.Point(e.X, e.Y)
        HTI = DataGridPODetail.HitTest(MyPoint)
        If HTI.Type = DataGrid.HitTestType.Cell Then
            DataGridPODetail.CurrentCell = New DataGridCell(HTI.Row, HTI.Column)
            DataGridPODetail.Select(HTI.Row)
            Call DataGridPODetail_Click(sender, e)
        End If
    End Sub

    Private Sub DataGridPODetail_MouseWheel(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridPODetail.MouseWheel
        DataGridPODetail.Select()
    End Sub

    Private Sub DataGridPODetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGridPODetail.Click
        Dim cm As CurrencyManager = CType(Me.BindingContext(DataGridPODetail.DataSource, DataGridPODetail.DataMember), CurrencyManager)
        Dim dv As DataView = cm.List
        Dim i As DataRow = dv.Item(cm.Position).Row
        ' Columns 0 and 1 are barcode and name, following the detail query's column order;
        ' TextBarang is the value ButtonReset matches on.
        TextKodeLihat.Text = i.Item(0).ToString
        TextBarang.Text = i.Item(1).ToString
    End Sub

    ''' <summary>
    ''' Deletes the whole selected count after confirmation, handing its stock effect to
    ''' AddPenjualan first.
    ''' </summary>
    Private Sub ButtonDeleteSemua_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonDeleteSemua.Click
        Dim rs As New ADODB.Recordset

        If TextPOID.Text = "" Then
            WarningMsgBox("Harap pilih data")
            Exit Sub
        End If

        If AskMsgBox("Yakin mau menghapus data stok?") = False Then
            Exit Sub
        End If

        ' Reads each item's summed BEDA and the count's date before any delete, since afterwards
        ' the detail rows are gone; an item with lines +2 and -5 sums to -3.
        query = "select sd.barang_id, sum(beda) jumlah, tanggal from stokopnamedetail sd left join stokopname s on sd.stokopname_id = s.stokopname_id left join barang b on sd.barang_id = b.barang_id where sd.stokopname_id = '" & SqlQuote(TextPOID.Text) & "' group by sd.barang_id, tanggal "
        Call SQLCommand(conn, rs, query)
        Dim BARANG As Barang
        While Not rs.EOF
            BARANG = New Barang(conn, rs.Fields("barang_id").Value, 0)
            BARANG.AddPenjualan(IA(rs.Fields("jumlah").Value), rs.Fields("tanggal").Value)
            rs.Move(1)
        End While

        ' Details go before the header.
        query = "delete from stokopnamedetail where stokopname_id = '" & SqlQuote(TextPOID.Text) & "' "
        conn.Execute(query)

        query = "delete from stokopname where stokopname_id = '" & SqlQuote(TextPOID.Text) & "' "
        conn.Execute(query)

        ShowMsgBox("Data berhasil dihapus!")

        ' The reload also clears TextPOID, so a second click asks for a fresh selection.
        Cari_PO()
    End Sub

    ''' <summary>
    ''' Moves the selected count into STOKOPNAMETEMP and STOKOPNAMETEMPDETAIL, handing its stock
    ''' effect to AddPenjualan, then removes it from the live tables.
    ''' </summary>
    Private Sub ButtonBatal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBatal.Click
        Dim rs As New ADODB.Recordset
        Dim id As Double = 1
        Dim Barang As Barang

        If TextPOID.Text = "" Then
            WarningMsgBox("Harap pilih data")
            Exit Sub
        End If

        If AskMsgBox("Yakin mau menghapus data stok?") = False Then
            Exit Sub
        End If

        ' The new temp ID is one above the highest existing one, or 1 when the temp table is
        ' empty; a last ID of 41 gives 42.
        query = "select top 1 stokopnametemp_id from stokopnametemp order by stokopnametemp_id desc"
        Call SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            id = IA(rs.Fields(0).Value) + 1
        End If

        query = "SELECT *, CONVERT(VARCHAR(10),TANGGAL,20) TGL, CONVERT(VARCHAR(8),TANGGAL,108) WKT FROM STOKOPNAME WHERE STOKOPNAME_ID = '" & SqlQuote(TextPOID.Text) & "' "
        Call SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            ' Copies the header's date, time and warehouse; skipped when no count matches, though
            ' the detail copy below still runs under the same ID.
            query = "INSERT INTO STOKOPNAMETEMP VALUES ('" & id & "','" & Format_Date(rs.Fields("TGL").Value) & " " & rs.Fields("WKT").Value & "','" & rs.Fields("GUDANG_ID").Value & "')"
            conn.Execute(query)
        End If

        query = "select sd.barang_id, sum(beda) jumlah, tanggal from stokopnamedetail sd left join stokopname s on sd.stokopname_id = s.stokopname_id left join barang b on sd.barang_id = b.barang_id where sd.stokopname_id = '" & SqlQuote(TextPOID.Text) & "' group by sd.barang_id, tanggal "
        Call SQLCommand(conn, rs, query)
        While Not rs.EOF
            Barang = New Barang(conn, rs.Fields("barang_id").Value, 0)
            Barang.AddPenjualan(IA(rs.Fields("jumlah").Value), rs.Fields("tanggal").Value)
            rs.Move(1)
        End While

        query = "SELECT * FROM stokopnamedetail WHERE stokopname_id = '" & SqlQuote(TextPOID.Text) & "' order by stokopnamedetail_id "
        Call SQLCommand(conn, rs, query)
        While Not rs.EOF
            ' Each copied detail keeps its BARANG_ID and JUMLAH, followed by two zeros and the new
            ' temp ID, in stokopnamedetail_id order.
            query = "INSERT INTO STOKOPNAMETEMPDETAIL (" & AN(conn, "STOKOPNAMETEMPDETAIL") & ") VALUES ('" & rs.Fields("BARANG_ID").Value & "'," & IA(rs.Fields("JUMLAH").Value) & ",0,0," & id & ")"
            conn.Execute(query)
            rs.Move(1)
        End While

        ' Live rows are deleted only after the copy and the AddPenjualan step, so afterwards the
        ' count exists only in the temp tables.
        query = "delete from stokopnamedetail where stokopname_id = '" & SqlQuote(TextPOID.Text) & "' "
        conn.Execute(query)

        query = "delete from stokopname where stokopname_id = '" & SqlQuote(TextPOID.Text) & "' "
        conn.Execute(query)

        ShowMsgBox("Data masuk ke TEMP!")

        Cari_PO()
    End Sub

    ''' <summary>
    ''' Removes one product's lines from the selected count after handing their stock effect to
    ''' AddPenjualan.
    ''' </summary>
    Private Sub ButtonReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonReset.Click
        Dim rs As New ADODB.Recordset
        Dim Barang As Barang

        If TextPOID.Text = "" Then
            WarningMsgBox("Harap pilih data")
            Exit Sub
        End If

        ' Both a count and one of its products must be chosen, since only that product's lines are
        ' removed.
        If TextBarang.Text = "" Then
            WarningMsgBox("Harap pilih data")
            Exit Sub
        End If

        If AskMsgBox("Yakin mau menghapus data stok?") = False Then
            Exit Sub
        End If

        ' Matches by product name, so every Barang variant under that name in this count is handed
        ' to AddPenjualan and then deleted.
        query = "select sd.barang_id, sum(beda) jumlah, tanggal from stokopnamedetail sd left join stokopname s on sd.stokopname_id = s.stokopname_id left join barang b on sd.barang_id = b.barang_id left join masterbarang on b.masterbarang_id = masterbarang.masterbarang_id where nama = '" & SqlQuote(TextBarang.Text) & "' and sd.stokopname_id = '" & SqlQuote(TextPOID.Text) & "' group by sd.barang_id, tanggal "
        Call SQLCommand(conn, rs, query)
        While Not rs.EOF
            Barang = New Barang(conn, rs.Fields("barang_id").Value, 0)
            Barang.AddPenjualan(IA(rs.Fields("jumlah").Value), rs.Fields("tanggal").Value)
            rs.Move(1)
        End While

        ' The count header stays even when this removes its last line.
        query = "delete from stokopnamedetail where barang_id in (select distinct barang_id from barang, masterbarang where barang.masterbarang_id = masterbarang.masterbarang_id and nama = '" & SqlQuote(TextBarang.Text) & "') and stokopname_id = '" & SqlQuote(TextPOID.Text) & "' "
        conn.Execute(query)

        ShowMsgBox("Data berhasil dihapus!")

        Cari_PO()
    End Sub

    ''' <summary>
    ''' Rebuilds the Print table on conn_temp from the DataGridPO rows and prints them as a
    ''' stock-count report.
    ''' </summary>
    Private Sub ButtonPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonPrint.Click

        ' Print is emptied before the empty-grid check, so an empty grid leaves it empty.
        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        ' Rows are read in DataGridPO's current view order, which becomes the print order.
        Dim cm As CurrencyManager = CType(Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember), CurrencyManager)
        Dim dv As DataView = cm.List
        Dim i As DataRow
        Dim x As Integer = 0
        Dim harga As Double
        Dim kode, nama, ukuran As String

        If cm.Count <= 0 Then
            WarningMsgBox("Data masih kosong ! " & vbCrLf & _
                          "Stok Opname tidak bisa dicetak !")
            Exit Sub
        End If

        While x < cm.Count
            i = dv.Item(x).Row
            kode = IP(i.Item("Kode").ToString)
            nama = IP(i.Item("Nama").ToString)
            ukuran = IP(i.Item("Size").ToString)
            harga = IA(i.Item("Harga").ToString)

            ' The layout is positional: name, code, size, a run of blank text fields, two zeros,
            ' the price, then three zeros.
            query = "INSERT INTO Print VALUES ('" & nama & "','" & kode & "','" & ukuran & "','','','','','','','','','','','',0,0," & harga & ",0,0,0)"
            conn_temp.Execute(query)
            x += 1
        End While

        query = "SELECT TOP 1 Field01 FROM Print"
        Call SQLCommand(conn_temp, rs, query)

        ' The report is built from the Print rows just written, and Cetak_Panel runs once it
        ' returns.
        Print_StokOpname("", "")
        Cetak_Panel()

    End Sub


#Region " Windows Form Designer generated code "

#End Region

End Class
