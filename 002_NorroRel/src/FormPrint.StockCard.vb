' Builds a stock-card report for one date range by filling temporary tables on conn_temp and then
' opening a report in the viewer. Each stock source is queried twice: receipts, outgoing
' transfers, sales, bundle components, recipe components and stock-opname differences. The first
' pass covers the days before Dari and builds opening balances. The second pass covers Dari to
' Sampai and builds period movements. Every pass reuses the shared query string and the shared rs2
' recordset. When tipe is "DETAIL", each item row in the second pass also reads its single
' documents through rs3 into Print2. Rows with nothing in them are then deleted, and the report
' class, date text and TipeLaporan parameter are chosen from tipe.
Option Explicit On

Imports ADODB
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.SqlClient

Partial Public Class FormPrint
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dari and Sampai bound the period. Barang and Grup are optional exact filters on item name
    ''' and group, where an empty string means no filter. tipe selects the detail rows ("DETAIL")
    ''' and the report class ("STOK" or anything else).
    ''' </summary>
    Public Sub Create_Kartu_Stok(ByVal tipe As String, ByVal Dari As Date, ByVal Sampai As Date, ByVal Barang As String, ByVal Grup As String)
        ' The wait cursor stays on through the whole rebuild and report setup. It is set back to
        ' the default only as the very last statement.
        Me.Cursor = Cursors.WaitCursor

        ' Declared as Object so that either report class chosen at the end can be assigned here.
        ' Its ReportDefinition and DataDefinition members are then reached late-bound.
        Dim laporan As Object
        ' Crystal takes parameter values as a collection, so the single tipe value is wrapped in a
        ' discrete value and added to TipeLaporan before it is applied.
        Dim ParamFieldx As New ParameterDiscreteValue
        Dim TipeLaporan As New ParameterValues
        Dim Tanggal As TextObject

        Dim awal, awal2, awal3 As Double
        Dim LabaKotor As Double
        Dim sisa, modal, beli, jual As Double
        Dim p_hitung_estimasi As Double

        ' All three temporary tables are emptied first, so each call starts from nothing. Without
        ' this step, rows from an earlier run would stay in Print and Print2 next to this run's
        ' rows.
        query = "DELETE FROM Print"
        conn_temp.Execute(query)
        query = "DELETE FROM Print2"
        conn_temp.Execute(query)
        query = "DELETE FROM PIUTANG_TEMPORARY"
        conn_temp.Execute(query)

        awal = 0
        awal2 = 0
        awal3 = 0
        p_hitung_estimasi = 0
        LabaKotor = 0
        sisa = 0
        modal = 0
        beli = 0
        jual = 0

        Dim rs_KSTemp As New Recordset

        ' Opening-balance pass for receipts: everything dated before Dari, grouped per item name,
        ' barcode and group. Style 20 turns TANGGAL into yyyy-mm-dd text, so the time of day is
        ' dropped and the test compares strings. It orders correctly only when Format_Date returns
        ' the same yyyy-mm-dd layout. The average unit price becomes the cost column FIELD20.
        query = "SELECT AVG(PENERIMAANDETAIL.HARGA) HARGAMODAL, MB.NAMA BARANG, MB.BARCODE KODE, GRUP KATEGORI,'' lokasi, SUM(PENERIMAANDETAIL.JUMLAH) AS JUMLAH " & _
                "FROM PENERIMAANDETAIL " & _
                "LEFT JOIN BARANG ON BARANG.BARANG_ID=PENERIMAANDETAIL.BARANG_ID " & _
                "LEFT JOIN PENERIMAAN ON PENERIMAANDETAIL.PENERIMAAN_ID=PENERIMAAN.PENERIMAAN_ID " & _
                "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                "WHERE CONVERT(VARCHAR(10),TANGGAL, 20) < '" & Format_Date(Dari) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 "
        ' The same optional name and group filters are added to every aggregate query below.
        ' Doubling single quotes keeps a name such as one containing an apostrophe inside the SQL
        ' literal.
        If Not Barang = "" Then
            query = query & "AND MB.NAMA = '" & Replace(Barang, "'", "''") & "' "
        End If
        If Not Grup = "" Then
            query = query & "AND GRUP = '" & Replace(Grup, "'", "''") & "' "
        End If
        ' Grouping by name, barcode and group gives one row per item per source. An item with both
        ' receipts and transfers therefore produces two separate Print rows, not one combined row.
        query = query & "GROUP BY MB.NAMA, MB.BARCODE, GRUP "

        ' The whole statement is lowercased before it runs, including the quoted Barang and Grup
        ' values. The filters therefore match stored names only when the database compares text
        ' without regard to case.
        SQLCommand(conn, rs2, query.ToLower)
        ' Each loop walks rs2 to EOF and advances with Move(1) at the bottom. Leaving out that
        ' call would insert the same row forever.
        Do Until rs2.EOF
            ' Opening rows put the signed quantity in FIELD15 and zero in FIELD04 to FIELD07.
            ' FIELD01 to FIELD03 hold name, barcode and group, FIELD09 holds the empty location,
            ' and FIELD20 holds the average cost.
            query = "INSERT INTO Print (FIELD01, FIELD02, FIELD03, FIELD04, FIELD05, FIELD06, FIELD07, FIELD09, FIELD15, FIELD20) VALUES " & _
                    "('" & IP(rs2("BARANG").Value) & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("kategori").Value) & "',0,0,0,0,'" & IP(rs2("LOKASI").Value) & "'," & IA(rs2("jumlah").Value) & "," & IA(rs2("HargaModal").Value) & ")"
            conn_temp.Execute(query)
            rs2.Move(1)
        Loop

        query = "SELECT AVG(PENGELUARANDETAIL.HARGA) HARGAMODAL, MB.NAMA BARANG, MB.BARCODE KODE, GRUP KATEGORI,'' lokasi, SUM(PENGELUARANDETAIL.JUMLAH) AS JUMLAH " & _
                "FROM PENGELUARANDETAIL " & _
                "LEFT JOIN BARANG ON BARANG.BARANG_ID=PENGELUARANDETAIL.BARANG_ID " & _
                "LEFT JOIN PENGELUARAN ON PENGELUARANDETAIL.PENGELUARAN_ID=PENGELUARAN.PENGELUARAN_ID " & _
                "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                "WHERE CONVERT(VARCHAR(10),TANGGAL, 20) < '" & Format_Date(Dari) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 "
        If Not Barang = "" Then
            query = query & "AND MB.NAMA = '" & Replace(Barang, "'", "''") & "' "
        End If
        If Not Grup = "" Then
            query = query & "AND GRUP = '" & Replace(Grup, "'", "''") & "' "
        End If
        query = query & "GROUP BY MB.NAMA, MB.BARCODE, GRUP "

        SQLCommand(conn, rs2, query.ToLower)
        Do Until rs2.EOF
            ' Outgoing transfers reduce stock, so their opening quantity is stored negated.
            ' Transferring 10 before Dari puts -10 in FIELD15.
            query = "INSERT INTO Print (FIELD01, FIELD02, FIELD03, FIELD04, FIELD05, FIELD06, FIELD07, FIELD09, FIELD15, FIELD20) VALUES " & _
                     "('" & IP(rs2("BARANG").Value) & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("kategori").Value) & "',0,0,0,0,'" & IP(rs2("LOKASI").Value) & "'," & -1 * IA(rs2("jumlah").Value) & "," & IA(rs2("HargaModal").Value) & ")"
            conn_temp.Execute(query)
            rs2.Move(1)
        Loop

        ' Only finished sales (STATUSSELESAI = 1) with a non-empty TANGGALOUT count, and they are
        ' dated by TANGGALOUT rather than TANGGAL. Cost comes from the master purchase price, not
        ' from a price on the sale line.
        query = "SELECT AVG(MB.HARGABELI) HARGAMODAL, MB.NAMA BARANG, MB.BARCODE KODE, GRUP KATEGORI,'' lokasi, SUM(TRANSAKSIDETAIL.JUMLAH) AS JUMLAH " & _
                "FROM TRANSAKSIDETAIL " & _
                "LEFT JOIN BARANG ON BARANG.BARANG_ID=TRANSAKSIDETAIL.BARANG_ID " & _
                "LEFT JOIN TRANSAKSI ON TRANSAKSIDETAIL.TRANSAKSI_ID=TRANSAKSI.TRANSAKSI_ID " & _
                "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                "WHERE CONVERT(VARCHAR(10),tanggalout, 20) < '" & Format_Date(Dari) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 AND ISNULL(TANGGALOUT,'') <> '' AND TRANSAKSI.STATUSSELESAI = 1 "
        If Not Barang = "" Then
            query = query & "AND MB.NAMA = '" & Replace(Barang, "'", "''") & "' "
        End If
        If Not Grup = "" Then
            query = query & "AND GRUP = '" & Replace(Grup, "'", "''") & "' "
        End If
        query = query & "GROUP BY MB.NAMA, MB.BARCODE, GRUP "

        SQLCommand(conn, rs2, query.ToLower)
        Do Until rs2.EOF
            query = "INSERT INTO Print (FIELD01, FIELD02, FIELD03, FIELD04, FIELD05, FIELD06, FIELD07, FIELD09, FIELD15, FIELD20) VALUES " & _
                    "('" & IP(rs2("BARANG").Value) & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("kategori").Value) & "',0,0,0,0,'" & IP(rs2("LOKASI").Value) & "'," & -1 * IA(rs2("jumlah").Value) & "," & IA(rs2("HargaModal").Value) & ")"
            conn_temp.Execute(query)
            rs2.Move(1)
        Loop

        ' Bundle components follow the sales rules with one extra condition: STATUSOPENITEM = 0.
        ' Rows with any other value are left out of both the opening and the period figures.
        query = "SELECT AVG(MB.HARGABELI) HARGAMODAL, MB.NAMA BARANG, MB.BARCODE KODE, GRUP KATEGORI,'' lokasi, SUM(TRANSAKSIPAKETDETAIL.JUMLAH) AS JUMLAH " & _
                "FROM TRANSAKSIPAKETDETAIL " & _
                "LEFT JOIN BARANG ON BARANG.BARANG_ID=TRANSAKSIPAKETDETAIL.BARANG_ID " & _
                "LEFT JOIN TRANSAKSI ON TRANSAKSIPAKETDETAIL.TRANSAKSI_ID=TRANSAKSI.TRANSAKSI_ID " & _
                "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                "WHERE STATUSOPENITEM = 0 AND CONVERT(VARCHAR(10),tanggalout, 20) < '" & Format_Date(Dari) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 AND ISNULL(TANGGALOUT,'') <> '' AND TRANSAKSI.STATUSSELESAI = 1 "
        If Not Barang = "" Then
            query = query & "AND MB.NAMA = '" & Replace(Barang, "'", "''") & "' "
        End If
        If Not Grup = "" Then
            query = query & "AND GRUP = '" & Replace(Grup, "'", "''") & "' "
        End If
        query = query & "GROUP BY MB.NAMA, MB.BARCODE, GRUP "

        SQLCommand(conn, rs2, query.ToLower)
        Do Until rs2.EOF
            query = "INSERT INTO Print (FIELD01, FIELD02, FIELD03, FIELD04, FIELD05, FIELD06, FIELD07, FIELD09, FIELD15, FIELD20) VALUES " & _
                    "('" & IP(rs2("BARANG").Value) & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("kategori").Value) & "',0,0,0,0,'" & IP(rs2("LOKASI").Value) & "'," & -1 * IA(rs2("jumlah").Value) & "," & IA(rs2("HargaModal").Value) & ")"
            conn_temp.Execute(query)
            rs2.Move(1)
        Loop

        ' Recipe components use the same finished-sale and out-date conditions as plain sales, and
        ' their quantity is also negated.
        query = "SELECT AVG(MB.HARGABELI) HARGAMODAL, MB.NAMA BARANG, MB.BARCODE KODE, GRUP KATEGORI,'' lokasi, SUM(TRANSAKSIRESEPDETAIL.JUMLAH) AS JUMLAH " & _
                "FROM TRANSAKSIRESEPDETAIL " & _
                "LEFT JOIN BARANG ON BARANG.BARANG_ID=TRANSAKSIRESEPDETAIL.BARANG_ID " & _
                "LEFT JOIN TRANSAKSI ON TRANSAKSIRESEPDETAIL.TRANSAKSI_ID=TRANSAKSI.TRANSAKSI_ID " & _
                "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                "WHERE CONVERT(VARCHAR(10),tanggalout, 20) < '" & Format_Date(Dari) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 AND ISNULL(TANGGALOUT,'') <> '' AND TRANSAKSI.STATUSSELESAI = 1 "
        If Not Barang = "" Then
            query = query & "AND MB.NAMA = '" & Replace(Barang, "'", "''") & "' "
        End If
        If Not Grup = "" Then
            query = query & "AND GRUP = '" & Replace(Grup, "'", "''") & "' "
        End If
        query = query & "GROUP BY MB.NAMA, MB.BARCODE, GRUP "

        SQLCommand(conn, rs2, query.ToLower)
        Do Until rs2.EOF
            query = "INSERT INTO Print (FIELD01, FIELD02, FIELD03, FIELD04, FIELD05, FIELD06, FIELD07, FIELD09, FIELD15, FIELD20) VALUES " & _
                    "('" & IP(rs2("BARANG").Value) & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("kategori").Value) & "',0,0,0,0,'" & IP(rs2("LOKASI").Value) & "'," & -1 * IA(rs2("jumlah").Value) & "," & IA(rs2("HargaModal").Value) & ")"
            conn_temp.Execute(query)
            rs2.Move(1)
        Loop

        ' Opname rows sum BEDA and store it with its own sign. Take an item that received 50,
        ' transferred 10, sold 15 and had a BEDA of -2 before Dari. Its FIELD15 rows are 50, -10,
        ' -15 and -2, and together they come to 23.
        query = "SELECT AVG(MB.HARGABELI) HARGAMODAL, MB.NAMA BARANG, MB.BARCODE KODE, GRUP KATEGORI,'' lokasi, SUM(STOKOPNAMEDETAIL.BEDA) AS JUMLAH " & _
                "FROM STOKOPNAMEDETAIL " & _
                "LEFT JOIN BARANG ON BARANG.BARANG_ID=STOKOPNAMEDETAIL.BARANG_ID " & _
                "LEFT JOIN STOKOPNAME ON STOKOPNAMEDETAIL.STOKOPNAME_ID=STOKOPNAME.STOKOPNAME_ID " & _
                "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                "WHERE CONVERT(VARCHAR(10),TANGGAL, 20) < '" & Format_Date(Dari) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 "
        If Not Barang = "" Then
            query = query & "AND MB.NAMA = '" & Replace(Barang, "'", "''") & "' "
        End If
        If Not Grup = "" Then
            query = query & "AND GRUP = '" & Replace(Grup, "'", "''") & "' "
        End If
        query = query & "GROUP BY MB.NAMA, MB.BARCODE, GRUP "

        SQLCommand(conn, rs2, query.ToLower)
        Do Until rs2.EOF
            ' Unlike the other outflows, BEDA is not negated. A positive difference adds to the
            ' opening figure.
            query = "INSERT INTO Print (FIELD01, FIELD02, FIELD03, FIELD04, FIELD05, FIELD06, FIELD07, FIELD09, FIELD15, FIELD20) VALUES " & _
                    "('" & IP(rs2("BARANG").Value) & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("kategori").Value) & "',0,0,0,0,'" & IP(rs2("LOKASI").Value) & "'," & IA(rs2("jumlah").Value) & "," & IA(rs2("HargaModal").Value) & ")"
            conn_temp.Execute(query)
            rs2.Move(1)
        Loop

        ' Period pass for receipts. Both ends are inclusive, and because only the yyyy-mm-dd part
        ' is compared, a receipt at any time on the Sampai day is included.
        query = "SELECT AVG(PENERIMAANDETAIL.HARGA) HARGAMODAL, MB.NAMA BARANG, MB.BARCODE KODE, GRUP KATEGORI,'' lokasi, SUM(PENERIMAANDETAIL.JUMLAH) AS JUMLAH " & _
                "FROM PENERIMAANDETAIL " & _
                "LEFT JOIN BARANG ON BARANG.BARANG_ID=PENERIMAANDETAIL.BARANG_ID " & _
                "LEFT JOIN PENERIMAAN ON PENERIMAANDETAIL.PENERIMAAN_ID=PENERIMAAN.PENERIMAAN_ID " & _
                "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                "WHERE CONVERT(VARCHAR(10),TANGGAL, 20) >= '" & Format_Date(Dari) & "' AND CONVERT(VARCHAR(10),TANGGAL, 20) <= '" & Format_Date(Sampai) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 "
        If Not Barang = "" Then
            query = query & "AND MB.NAMA = '" & Replace(Barang, "'", "''") & "' "
        End If
        If Not Grup = "" Then
            query = query & "AND GRUP = '" & Replace(Grup, "'", "''") & "' "
        End If
        query = query & "GROUP BY MB.NAMA, MB.BARCODE, GRUP "

        SQLCommand(conn, rs2, query.ToLower)
        Do Until rs2.EOF
            ' Period receipts go into FIELD04, and FIELD15 is 0. Period rows therefore add nothing
            ' to the opening column, and opening rows add nothing to the movement columns.
            query = "INSERT INTO Print (FIELD01, FIELD02, FIELD03, FIELD04, FIELD05, FIELD06, FIELD07, FIELD09, FIELD15, FIELD20) VALUES " & _
                    "('" & IP(rs2("BARANG").Value) & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("kategori").Value) & "'," & IA(rs2("JUMLAH").Value) & ",0,0,0,'" & IP(rs2("LOKASI").Value) & "',0," & IA(rs2("HargaModal").Value) & ")"
            conn_temp.Execute(query)

            ' Detail rows are built only for tipe "DETAIL". They are built while rs2 still points
            ' at the item just inserted, so that row's barcode, name and location can be copied.
            If tipe = "DETAIL" Then
                ' The single receipts are matched to the current item by barcode and name and
                ' limited to the same inclusive window. Grup is not repeated here, but the item
                ' already passed the group filter. Ordering by date and then id lists the
                ' documents in time order.
                query = "SELECT PENERIMAAN.PENERIMAAN_ID, PENERIMAAN.TANGGAL, (SUPPLIER.NAMA + ' ' + NOSURATJALAN + ' ' + PENERIMAAN.KETERANGAN) NAMA, PENERIMAANDETAIL.JUMLAH " & _
                        "FROM PENERIMAAN " & _
                        "LEFT JOIN PENERIMAANDETAIL ON PENERIMAAN.PENERIMAAN_ID = PENERIMAANDETAIL.PENERIMAAN_ID " & _
                        "LEFT JOIN BARANG ON PENERIMAANDETAIL.BARANG_ID = BARANG.BARANG_ID " & _
                        "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                        "LEFT JOIN PO ON PENERIMAAN.PO_ID = PO.PO_ID " & _
                        "LEFT JOIN SUPPLIER ON PO.SUPPLIER_ID = SUPPLIER.SUPPLIER_ID " & _
                        "WHERE CONVERT(VARCHAR(10),PENERIMAAN.TANGGAL, 20) >= '" & Format_Date(Dari) & "' " & _
                        "AND CONVERT(VARCHAR(10),PENERIMAAN.TANGGAL, 20) <= '" & Format_Date(Sampai) & "' " & _
                        "AND MB.BARCODE = '" & IP(rs2("KODE").Value) & "' " & _
                        "AND MB.NAMA = '" & IP(rs2("BARANG").Value) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 " & _
                        "ORDER BY PENERIMAAN.TANGGAL, PENERIMAAN.PENERIMAAN_ID "

                ' rs3 is opened again for every item row of rs2. Its contents belong only to the
                ' current item.
                SQLCommand(conn, rs3, query)
                Do Until rs3.EOF
                    ' The insert has no column list, so the order of values must match the column
                    ' order of Print2. The order is: source label, document id, date, description,
                    ' barcode, name, location, seven empty strings, the quantity and five zeros.
                    ' Adding an empty string to NAMA turns a null description into text before its
                    ' quotes are doubled.
                    query = "INSERT INTO PRINT2 VALUES ('" & "PURCHASING" & "','" & rs3("PENERIMAAN_ID").Value & "','" & rs3("TANGGAL").Value & "','" & Replace(rs3("NAMA").Value & "", "'", "''") & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("BARANG").Value) & "','" & IP(rs2("LOKASI").Value) & "','','','','','','','',"
                    ' Receipt quantities go into the detail row positive, the same sign as in
                    ' FIELD04.
                    query = query & "" & IA(rs3("JUMLAH").Value) & ",0,0,0,0,0)"

                    conn_temp.Execute(query)
                    rs3.Move(1)
                Loop
            End If
            ' rs2 moves on only after the item's detail loop is done, because that loop still
            ' reads rs2's current row.
            rs2.Move(1)
        Loop

        ' Period transfers share FIELD04 with receipts but are stored negated. An item that
        ' received 30 and transferred 12 gets two rows, with FIELD04 values of 30 and -12.
        query = "SELECT AVG(PENGELUARANDETAIL.HARGA) HARGAMODAL, MB.NAMA BARANG, MB.BARCODE KODE, GRUP KATEGORI,'' lokasi, SUM(PENGELUARANDETAIL.JUMLAH) AS JUMLAH " & _
                "FROM PENGELUARANDETAIL " & _
                "LEFT JOIN BARANG ON BARANG.BARANG_ID=PENGELUARANDETAIL.BARANG_ID " & _
                "LEFT JOIN PENGELUARAN ON PENGELUARANDETAIL.PENGELUARAN_ID=PENGELUARAN.PENGELUARAN_ID " & _
                "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                "WHERE CONVERT(VARCHAR(10),TANGGAL, 20) >= '" & Format_Date(Dari) & "' AND CONVERT(VARCHAR(10),TANGGAL, 20) <= '" & Format_Date(Sampai) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 "
        If Not Barang = "" Then
            query = query & "AND MB.NAMA = '" & Replace(Barang, "'", "''") & "' "
        End If
        If Not Grup = "" Then
            query = query & "AND GRUP = '" & Replace(Grup, "'", "''") & "' "
        End If
        query = query & "GROUP BY MB.NAMA, MB.BARCODE, GRUP "

        SQLCommand(conn, rs2, query.ToLower)
        Do Until rs2.EOF
            query = "INSERT INTO Print (FIELD01, FIELD02, FIELD03, FIELD04, FIELD05, FIELD06, FIELD07, FIELD09, FIELD15, FIELD20) VALUES " & _
                "('" & IP(rs2("BARANG").Value) & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("kategori").Value) & "'," & IA(rs2("JUMLAH").Value) * -1 & ",0,0,0,'" & IP(rs2("LOKASI").Value) & "',0," & IA(rs2("HargaModal").Value) & ")"
            conn_temp.Execute(query)

            If tipe = "DETAIL" Then
                ' The transfer description joins the warehouse id, the delivery-note number and
                ' the remark, in place of the supplier name used for receipts.
                query = "SELECT PENGELUARAN.PENGELUARAN_ID, PENGELUARAN.TANGGAL, (PENGELUARAN.GUDANG_ID + ' ' + NOSURATJALAN + ' ' + PENGELUARAN.KETERANGAN) NAMA, PENGELUARANDETAIL.JUMLAH " & _
                        "FROM PENGELUARAN " & _
                        "LEFT JOIN PENGELUARANDETAIL ON PENGELUARAN.PENGELUARAN_ID = PENGELUARANDETAIL.PENGELUARAN_ID " & _
                        "LEFT JOIN BARANG ON PENGELUARANDETAIL.BARANG_ID = BARANG.BARANG_ID " & _
                        "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                        "WHERE CONVERT(VARCHAR(10),PENGELUARAN.TANGGAL, 20) >= '" & Format_Date(Dari) & "' " & _
                        "AND CONVERT(VARCHAR(10),PENGELUARAN.TANGGAL, 20) <= '" & Format_Date(Sampai) & "' " & _
                        "AND MB.BARCODE = '" & IP(rs2("KODE").Value) & "' " & _
                        "AND MB.NAMA = '" & IP(rs2("BARANG").Value) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 " & _
                        "ORDER BY PENGELUARAN.TANGGAL, PENGELUARAN.PENGELUARAN_ID "

                SQLCommand(conn, rs3, query)
                Do Until rs3.EOF
                    query = "INSERT INTO PRINT2 VALUES ('" & "TRANSFER" & "','" & rs3("PENGELUARAN_ID").Value & "','" & rs3("TANGGAL").Value & "','" & Replace(rs3("NAMA").Value & "", "'", "''") & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("BARANG").Value) & "','" & IP(rs2("LOKASI").Value) & "','','','','','','','',"
                    ' The detail quantity is negated to match the sign in FIELD04.
                    query = query & "" & IA(rs3("JUMLAH").Value) * -1 & ",0,0,0,0,0)"

                    conn_temp.Execute(query)
                    rs3.Move(1)
                Loop
            End If
            rs2.Move(1)
        Loop

        ' Period sales use the out date, the finished flag and the non-empty TANGGALOUT condition,
        ' as in the opening pass.
        query = "SELECT AVG(MB.HARGABELI) HARGAMODAL, MB.NAMA BARANG, MB.BARCODE KODE, GRUP KATEGORI,'' lokasi, SUM(TRANSAKSIDETAIL.JUMLAH) AS JUMLAH " & _
                "FROM TRANSAKSIDETAIL " & _
                "LEFT JOIN BARANG ON BARANG.BARANG_ID=TRANSAKSIDETAIL.BARANG_ID " & _
                "LEFT JOIN TRANSAKSI ON TRANSAKSIDETAIL.TRANSAKSI_ID=TRANSAKSI.TRANSAKSI_ID " & _
                "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                "WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(Dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(Sampai) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 AND ISNULL(TANGGALOUT,'') <> '' AND TRANSAKSI.STATUSSELESAI = 1 "
        If Not Barang = "" Then
            query = query & "AND MB.NAMA = '" & Replace(Barang, "'", "''") & "' "
        End If
        If Not Grup = "" Then
            query = query & "AND GRUP = '" & Replace(Grup, "'", "''") & "' "
        End If
        query = query & "GROUP BY MB.NAMA, MB.BARCODE, GRUP "

        SQLCommand(conn, rs2, query.ToLower)
        Do Until rs2.EOF
            ' Sales go negated into FIELD06, not FIELD04. Inflows and transfers are thereby kept
            ' apart from quantities consumed by transactions.
            query = "INSERT INTO Print (FIELD01, FIELD02, FIELD03, FIELD04, FIELD05, FIELD06, FIELD07, FIELD09, FIELD15, FIELD20) VALUES " & _
                "('" & IP(rs2("BARANG").Value) & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("kategori").Value) & "',0,0," & IA(rs2("JUMLAH").Value) * -1 & ",0,'" & IP(rs2("LOKASI").Value) & "',0," & IA(rs2("HargaModal").Value) & ")"
            conn_temp.Execute(query)

            If tipe = "DETAIL" Then
                ' TANGGALOUT is aliased as TANGGAL, so both the ORDER BY and the date written to
                ' Print2 use the out date. NAME supplies the description.
                query = "SELECT TRANSAKSI.TRANSAKSI_ID, TANGGALOUT TANGGAL, NAME NAMA, TRANSAKSIDETAIL.JUMLAH " & _
                        "FROM TRANSAKSI " & _
                        "LEFT JOIN TRANSAKSIDETAIL ON TRANSAKSI.TRANSAKSI_ID = TRANSAKSIDETAIL.TRANSAKSI_ID " & _
                        "LEFT JOIN BARANG ON TRANSAKSIDETAIL.BARANG_ID = BARANG.BARANG_ID " & _
                        "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                        "WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(Dari) & "' " & _
                        "AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(Sampai) & "' " & _
                        "AND ISNULL(TANGGALOUT,'') <> '' AND TRANSAKSI.STATUSSELESAI = 1 " & _
                        "AND MB.BARCODE = '" & IP(rs2("KODE").Value) & "' " & _
                        "AND MB.NAMA = '" & IP(rs2("BARANG").Value) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 " & _
                        "ORDER BY TANGGAL, TRANSAKSI.TRANSAKSI_ID "

                SQLCommand(conn, rs3, query)
                Do Until rs3.EOF
                    ' Each sale line becomes its own detail row with the negated quantity.
                    query = "INSERT INTO PRINT2 VALUES ('" & "SALES" & "','" & rs3("TRANSAKSI_ID").Value & "','" & rs3("TANGGAL").Value & "','" & Replace(rs3("NAMA").Value & "", "'", "''") & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("BARANG").Value) & "','" & IP(rs2("LOKASI").Value) & "','','','','','','','',"
                    query = query & "" & IA(rs3("JUMLAH").Value) * -1 & ",0,0,0,0,0)"

                    conn_temp.Execute(query)
                    rs3.Move(1)
                Loop
            End If
            rs2.Move(1)
        Loop

        ' Bundle components in the period also go into FIELD06. For an item that sells 5 alone and
        ' 3 inside bundles, FIELD06 holds -5 on one row and -3 on another.
        query = "SELECT AVG(MB.HARGABELI) HARGAMODAL, MB.NAMA BARANG, MB.BARCODE KODE, GRUP KATEGORI,'' lokasi, SUM(TRANSAKSIPAKETDETAIL.JUMLAH) AS JUMLAH " & _
                "FROM TRANSAKSIPAKETDETAIL " & _
                "LEFT JOIN BARANG ON BARANG.BARANG_ID=TRANSAKSIPAKETDETAIL.BARANG_ID " & _
                "LEFT JOIN TRANSAKSI ON TRANSAKSIPAKETDETAIL.TRANSAKSI_ID=TRANSAKSI.TRANSAKSI_ID " & _
                "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                "WHERE STATUSOPENITEM = 0 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(Dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(Sampai) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 AND ISNULL(TANGGALOUT,'') <> '' AND TRANSAKSI.STATUSSELESAI = 1 "
        If Not Barang = "" Then
            query = query & "AND MB.NAMA = '" & Replace(Barang, "'", "''") & "' "
        End If
        If Not Grup = "" Then
            query = query & "AND GRUP = '" & Replace(Grup, "'", "''") & "' "
        End If
        query = query & "GROUP BY MB.NAMA, MB.BARCODE, GRUP "

        SQLCommand(conn, rs2, query.ToLower)
        Do Until rs2.EOF
            query = "INSERT INTO Print (FIELD01, FIELD02, FIELD03, FIELD04, FIELD05, FIELD06, FIELD07, FIELD09, FIELD15, FIELD20) VALUES " & _
                "('" & IP(rs2("BARANG").Value) & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("kategori").Value) & "',0,0," & IA(rs2("JUMLAH").Value) * -1 & ",0,'" & IP(rs2("LOKASI").Value) & "',0," & IA(rs2("HargaModal").Value) & ")"
            conn_temp.Execute(query)

            If tipe = "DETAIL" Then
                ' The detail query repeats STATUSOPENITEM = 0. Without it, the detail lines would
                ' not add up to the FIELD06 row they belong to.
                query = "SELECT TRANSAKSI.TRANSAKSI_ID, TANGGALOUT TANGGAL, NAME NAMA, TRANSAKSIPAKETDETAIL.JUMLAH " & _
                        "FROM TRANSAKSI " & _
                        "LEFT JOIN TRANSAKSIPAKETDETAIL ON TRANSAKSI.TRANSAKSI_ID = TRANSAKSIPAKETDETAIL.TRANSAKSI_ID " & _
                        "LEFT JOIN BARANG ON TRANSAKSIPAKETDETAIL.BARANG_ID = BARANG.BARANG_ID " & _
                        "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                        "WHERE STATUSOPENITEM = 0 AND CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(Dari) & "' " & _
                        "AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(Sampai) & "' " & _
                        "AND ISNULL(TANGGALOUT,'') <> '' AND TRANSAKSI.STATUSSELESAI = 1 " & _
                        "AND MB.BARCODE = '" & IP(rs2("KODE").Value) & "' " & _
                        "AND MB.NAMA = '" & IP(rs2("BARANG").Value) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 " & _
                        "ORDER BY TANGGAL, TRANSAKSI.TRANSAKSI_ID "

                SQLCommand(conn, rs3, query)
                Do Until rs3.EOF
                    ' Bundle detail rows carry the label BUNDLE and the negated component
                    ' quantity.
                    query = "INSERT INTO PRINT2 VALUES ('" & "BUNDLE" & "','" & rs3("TRANSAKSI_ID").Value & "','" & rs3("TANGGAL").Value & "','" & Replace(rs3("NAMA").Value & "", "'", "''") & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("BARANG").Value) & "','" & IP(rs2("LOKASI").Value) & "','','','','','','','',"
                    query = query & "" & IA(rs3("JUMLAH").Value) * -1 & ",0,0,0,0,0)"

                    conn_temp.Execute(query)
                    rs3.Move(1)
                Loop
            End If
            rs2.Move(1)
        Loop

        ' Recipe components in the period are the third source that writes negated quantities into
        ' FIELD06.
        query = "SELECT AVG(MB.HARGABELI) HARGAMODAL, MB.NAMA BARANG, MB.BARCODE KODE, GRUP KATEGORI,'' lokasi, SUM(TRANSAKSIRESEPDETAIL.JUMLAH) AS JUMLAH " & _
                "FROM TRANSAKSIRESEPDETAIL " & _
                "LEFT JOIN BARANG ON BARANG.BARANG_ID=TRANSAKSIRESEPDETAIL.BARANG_ID " & _
                "LEFT JOIN TRANSAKSI ON TRANSAKSIRESEPDETAIL.TRANSAKSI_ID=TRANSAKSI.TRANSAKSI_ID " & _
                "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                "WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(Dari) & "' AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(Sampai) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 AND ISNULL(TANGGALOUT,'') <> '' AND TRANSAKSI.STATUSSELESAI = 1 "
        If Not Barang = "" Then
            query = query & "AND MB.NAMA = '" & Replace(Barang, "'", "''") & "' "
        End If
        If Not Grup = "" Then
            query = query & "AND GRUP = '" & Replace(Grup, "'", "''") & "' "
        End If
        query = query & "GROUP BY MB.NAMA, MB.BARCODE, GRUP "

        SQLCommand(conn, rs2, query.ToLower)
        Do Until rs2.EOF
            query = "INSERT INTO Print (FIELD01, FIELD02, FIELD03, FIELD04, FIELD05, FIELD06, FIELD07, FIELD09, FIELD15, FIELD20) VALUES " & _
                    "('" & IP(rs2("BARANG").Value) & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("kategori").Value) & "',0,0," & IA(rs2("JUMLAH").Value) * -1 & ",0,'" & IP(rs2("LOKASI").Value) & "',0," & IA(rs2("HargaModal").Value) & ")"
            conn_temp.Execute(query)

            If tipe = "DETAIL" Then
                ' The recipe detail query has the same finished-sale and out-date filters as the
                ' aggregate, so its lines add up to that row's FIELD06 value.
                query = "SELECT TRANSAKSI.TRANSAKSI_ID, TANGGALOUT TANGGAL, NAME NAMA, TRANSAKSIRESEPDETAIL.JUMLAH " & _
                        "FROM TRANSAKSI " & _
                        "LEFT JOIN TRANSAKSIRESEPDETAIL ON TRANSAKSI.TRANSAKSI_ID = TRANSAKSIRESEPDETAIL.TRANSAKSI_ID " & _
                        "LEFT JOIN BARANG ON TRANSAKSIRESEPDETAIL.BARANG_ID = BARANG.BARANG_ID " & _
                        "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                        "WHERE CONVERT(VARCHAR(10),tanggalout, 20) >= '" & Format_Date(Dari) & "' " & _
                        "AND CONVERT(VARCHAR(10),tanggalout, 20) <= '" & Format_Date(Sampai) & "' " & _
                        "AND ISNULL(TANGGALOUT,'') <> '' AND TRANSAKSI.STATUSSELESAI = 1 " & _
                        "AND MB.BARCODE = '" & IP(rs2("KODE").Value) & "' " & _
                        "AND MB.NAMA = '" & IP(rs2("BARANG").Value) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 " & _
                        "ORDER BY TANGGAL, TRANSAKSI.TRANSAKSI_ID "

                SQLCommand(conn, rs3, query)
                Do Until rs3.EOF
                    ' Recipe detail rows carry the label RECIPE.
                    query = "INSERT INTO PRINT2 VALUES ('" & "RECIPE" & "','" & rs3("TRANSAKSI_ID").Value & "','" & rs3("TANGGAL").Value & "','" & Replace(rs3("NAMA").Value & "", "'", "''") & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("BARANG").Value) & "','" & IP(rs2("LOKASI").Value) & "','','','','','','','',"
                    query = query & "" & IA(rs3("JUMLAH").Value) * -1 & ",0,0,0,0,0)"

                    conn_temp.Execute(query)
                    rs3.Move(1)
                Loop
            End If
            rs2.Move(1)
        Loop

        ' Opname differences in the period are summed from BEDA and kept signed.
        query = "SELECT AVG(MB.HARGABELI) HARGAMODAL, MB.NAMA BARANG, MB.BARCODE KODE, GRUP KATEGORI,'' lokasi, SUM(STOKOPNAMEDETAIL.BEDA) AS JUMLAH " & _
                "FROM STOKOPNAMEDETAIL " & _
                "LEFT JOIN BARANG ON BARANG.BARANG_ID=STOKOPNAMEDETAIL.BARANG_ID " & _
                "LEFT JOIN STOKOPNAME ON STOKOPNAMEDETAIL.STOKOPNAME_ID=STOKOPNAME.STOKOPNAME_ID " & _
                "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                "WHERE CONVERT(VARCHAR(10),TANGGAL, 20) >= '" & Format_Date(Dari) & "' AND CONVERT(VARCHAR(10),TANGGAL, 20) <= '" & Format_Date(Sampai) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 "
        If Not Barang = "" Then
            query = query & "AND MB.NAMA = '" & Replace(Barang, "'", "''") & "' "
        End If
        If Not Grup = "" Then
            query = query & "AND GRUP = '" & Replace(Grup, "'", "''") & "' "
        End If
        query = query & "GROUP BY MB.NAMA, MB.BARCODE, GRUP "

        SQLCommand(conn, rs2, query.ToLower)
        Do Until rs2.EOF
            ' The difference goes into FIELD07 without a sign change. A count of 2 above the book
            ' figure gives +2, and a count of 3 below it gives -3.
            query = "INSERT INTO Print (FIELD01, FIELD02, FIELD03, FIELD04, FIELD05, FIELD06, FIELD07, FIELD09, FIELD15, FIELD20) VALUES " & _
                    "('" & IP(rs2("BARANG").Value) & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("kategori").Value) & "',0,0,0," & IA(rs2("JUMLAH").Value) & ",'" & IP(rs2("LOKASI").Value) & "',0," & IA(rs2("HargaModal").Value) & ")"
            conn_temp.Execute(query)

            If tipe = "DETAIL" Then
                ' Adjustments have no description column, so NAMA is an empty literal. BEDA is
                ' aliased as JUMLAH so the shared insert shape below reads it the same way as for
                ' other sources.
                query = "SELECT STOKOPNAME.STOKOPNAME_ID, TANGGAL, '' NAMA, STOKOPNAMEDETAIL.BEDA JUMLAH " & _
                        "FROM STOKOPNAME " & _
                        "LEFT JOIN STOKOPNAMEDETAIL ON STOKOPNAME.STOKOPNAME_ID = STOKOPNAMEDETAIL.STOKOPNAME_ID " & _
                        "LEFT JOIN BARANG ON STOKOPNAMEDETAIL.BARANG_ID = BARANG.BARANG_ID " & _
                        "LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID " & _
                        "WHERE CONVERT(VARCHAR(10),TANGGAL, 20) >= '" & Format_Date(Dari) & "' " & _
                        "AND CONVERT(VARCHAR(10),TANGGAL, 20) <= '" & Format_Date(Sampai) & "' " & _
                        "AND MB.BARCODE = '" & IP(rs2("KODE").Value) & "' " & _
                        "AND MB.NAMA = '" & IP(rs2("BARANG").Value) & "' AND STATUSINVENTORY = 1 AND MB.STATUSAKTIF = 1 " & _
                        "ORDER BY TANGGAL, STOKOPNAME.STOKOPNAME_ID "

                SQLCommand(conn, rs3, query)
                Do Until rs3.EOF
                    query = "INSERT INTO PRINT2 VALUES ('" & "STOCK ADJ." & "','" & rs3("STOKOPNAME_ID").Value & "','" & rs3("TANGGAL").Value & "','" & Replace(rs3("NAMA").Value & "", "'", "''") & "','" & IP(rs2("KODE").Value) & "','" & IP(rs2("BARANG").Value) & "','" & IP(rs2("LOKASI").Value) & "','','','','','','','',"
                    ' Adjustment detail quantities are not negated, matching FIELD07.
                    query = query & "" & IA(rs3("JUMLAH").Value) & ",0,0,0,0,0)"

                    conn_temp.Execute(query)
                    rs3.Move(1)
                Loop
            End If
            rs2.Move(1)
        Loop

        ' Rows whose four movement columns and opening column are all zero are removed. FIELD05 is
        ' written as 0 by every insert here. The test runs row by row: an opening receipt of 10
        ' and an opening transfer of -10 for the same item both stay.
        query = "DELETE FROM PRINT WHERE CDBL(FIELD04) = 0 and CDBL(FIELD05) = 0 AND CDBL(FIELD06) = 0 AND CDBL(FIELD07) = 0 AND FIELD15 = 0 "
        conn_temp.Execute(query)

        ' One row is read from each temporary table into the shared rs. The second read replaces
        ' the first.
        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)

        query = "SELECT TOP 1 Field01 FROM Print2"
        SQLCommand(conn_temp, rs, query)

        ' tipe "STOK" selects the category report class. Any other value, including "DETAIL",
        ' selects the stock-card report class.
        If Not tipe = "STOK" Then
            laporan = New Report_KartuStok
        Else
            laporan = New Report_StokKategori
        End If

        ' The text object named TextTanggal must exist in whichever report class was chosen.
        Tanggal = laporan.ReportDefinition.ReportObjects.Item("TextTanggal")
        ' The "d" format gives the short date pattern of the current culture for both ends of the
        ' range.
        Tanggal.Text = Format(Dari, "d") & " - " & Format(Sampai, "d")

        ' The same tipe string is passed to the report as its TipeLaporan parameter, so the report
        ' receives the exact value that decided its layout and detail rows.
        ParamFieldx.Value = tipe
        TipeLaporan.Add(ParamFieldx)
        laporan.DataDefinition.ParameterFields("TipeLaporan").ApplyCurrentValues(TipeLaporan)

        ' The viewer is bound only after the tables are filled and the report is set up. The
        ' cursor is then restored.
        CrystalReportViewer.ReportSource = laporan
        CrystalReportViewer.Zoom(1)
        Me.Cursor = Cursors.Default
    End Sub
End Class
