' Posts a temporary stock count as a permanent stock-count record inside one database transaction,
' storing each item's difference from its recorded stock. The save handler first pads the
' temporary count with zero rows for in-stock items of each counted warehouse and group. It then
' totals the counted quantities per barcode, name and size, and asks Get_Stok for the stock built
' up before the count's date and time. SqlText quotes each text value placed into the SQL strings.
' The temporary rows are deleted and the log entry is moved to the new number before commit, and
' any exception rolls back.
Imports ADODB


Partial Public Class FormStokOpname
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Needs a selected temporary count and a confirmation; the work on conn after BEGIN is either
    ''' committed at the end or rolled back in the catch, so a failing item leaves no partial stock
    ''' count.
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Dim rs As New Recordset

        Dim rs4 As New Recordset

        If TextTempID.Text = "" Then
            WarningMsgBox("Harap pilih data")
            Exit Sub
        End If

        If Not AskMsgBox("Apakah yakin data sudah benar semua?") Then Exit Sub
        Try
            conn.Execute("BEGIN")
            ' This delete runs on conn_temp, not conn, so the ROLLBACK below does not undo it.
            conn_temp.Execute("DELETE FROM Piutang_Temporary")

            ' The number is generated from the date the picker shows before the count's own date
            ' is loaded into it.
            Dim Id As String = Generate_Nomor(conn, DateTimeTanggal.Value, "StokOpname", "S")
            query = "select * from stokopnametemp where stokopnametemp_id = " & IA(TextTempID.Text)
            SQLCommand(conn, rs, query)
            DateTimeTanggal.Value = rs("tanggal").Value
            ' The count's general date-time text is split at its first space into a date part and a
            ' time part. That text has the time also at midnight, where the plain string drops it.
            Dim th As String = Format(DateTimeTanggal.Value, "G")
            Dim th_pos As Integer = th.IndexOf(" ")
            Dim tanggal As String = Format_Date(th.Substring(0, th_pos))
            Dim jam As String = th.Substring(th_pos + 1)

            ' From here the picker holds the current date, hour and minute, which is the date
            ' passed to AddPenjualan below; the count's own time stays in tanggal and jam.
            Me.DateTimeTanggal.Value = Now.Date & ", " & Now.Hour & ":" & Now.Minute

            query = "SELECT DISTINCT GUDANG_ID, GRUP FROM StokOpnameTempDetail SD LEFT JOIN BARANG ON SD.BARANG_ID = BARANG.BARANG_ID LEFT JOIN MASTERBARANG ON BARANG.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID where StokOpnameTemp_ID = " & IA(TextTempID.Text)
            SQLCommand(conn, rs4, query)
            ' For each warehouse and group that has at least one counted item, every item there
            ' with nonzero stock gets a row, so an item left uncounted is posted as counted zero.
            While Not rs4.EOF

                query = "SELECT DISTINCT BARANG_ID FROM BARANG LEFT JOIN MASTERBARANG ON BARANG.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID WHERE GUDANG_ID = '" & SqlText(rs4("GUDANG_ID").Value) & "' " & _
                        "AND GRUP = '" & SqlText(rs4("GRUP").Value) & "' " & _
                        "AND JUMLAH <> 0 "
                SQLCommand(conn, rs2, query)
                While Not rs2.EOF
                    query = "SELECT * FROM StokOpnameTempDetail WHERE BARANG_ID = '" & SqlText(rs2("BARANG_ID").Value) & "' AND StokOpnameTemp_ID = " & IA(TextTempID.Text)
                    SQLCommand(conn, rs3, query)
                    ' Rows are added only for items not yet in the count, so counted quantities
                    ' are kept and no item is listed twice.
                    If rs3.EOF Then
                        query = "INSERT INTO StokOpnameTempDetail (" & AN(conn, "StokOpnameTempDetail") & ") VALUES ('" & _
                                SqlText(rs2("BARANG_ID").Value) & "',0,0,0," & _
                                IA(TextTempID.Text) & ")"
                        conn.Execute(query)

                    End If
                    rs2.Move(1)
                End While

                rs4.Move(1)


            End While



            ' Read now, because rs is reused by the item lookup inside the loop below.
            Dim lokasi_id As String = rs("Lokasi_ID").Value

            query = "INSERT INTO StokOpname VALUES ('" & Id & "','" & tanggal & " " & jam & "','" & SqlText(lokasi_id) & "')"
            conn.Execute(query)

            ' Rows sharing barcode, name and size are summed into one line, so one detail row is
            ' written per group.
            query = "select barcode kode, nama Barang, satuan Size, sum(sd.jumlah) jumlah, sum(sd.jumlah2) jumlah2, sum(sd.jumlah3) jumlah3 from stokopnametempdetail sd " & _
                    "left join barang on sd.barang_id = barang.barang_id left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                    "where stokopnametemp_id = " & IA(TextTempID.Text) & " " & _
                    "group by barcode, nama, satuan "
            SQLCommand(conn, rs4, query)

            Dim kode As String, nama As String, size As String, fis, fis2, fis3 As Double
            Dim barang_id As String
            Dim stok, selisih, selisih2 As Double

            While Not rs4.EOF

                kode = IP(rs4("kode").Value)
                nama = IP(rs4("Barang").Value)
                size = IP(rs4("Size").Value)
                fis = IA(rs4("jumlah").Value)
                fis2 = IA(rs4("jumlah2").Value)
                fis3 = IA(rs4("jumlah3").Value)

                barang_id = ""
                stok = 0
                selisih2 = 0
                selisih = 0

                stok = Get_Stok(kode, nama, lokasi_id, tanggal, jam)
                ' With counts 3, 2 and 0 against a stock of 7, selisih is 5 - 7 = -2, and
                ' AddPenjualan gets 2.
                selisih = IA(fis + fis2 + fis3) - stok
                If selisih <> 0 Then
                    ' barang_id is the key for both updates below; in this branch it is set only
                    ' through Get_Transaksi.
                    selisih2 = Get_Transaksi(kode, nama, lokasi_id, tanggal, jam, barang_id)

                    ' Stock is set to the pre-count value, the difference goes through
                    ' AddPenjualan dated now, and selisih2 is then added on top.
                    query = "update barang set jumlah = " & stok & " where barang_id = '" & SqlText(barang_id) & "' "
                    conn.Execute(query)
                    Dim barang As New Barang(conn, barang_id, 0)
                    barang.AddPenjualan(-selisih, Me.DateTimeTanggal.Value)

                    query = "update barang set jumlah = jumlah + " & selisih2 & " where barang_id = '" & SqlText(barang_id) & "' "
                    conn.Execute(query)

                Else

                    ' The order sorts on the numeric value from the third character on, so of ids
                    ' BR9 and BR12 it picks BR12, where text order would pick BR9.
                    query = "SELECT TOP 1 Barang_ID FROM Barang LEFT JOIN MasterBarang ON Barang.MasterBarang_ID = MasterBarang.MasterBarang_ID WHERE Barcode = '" & SqlText(kode) & "' AND Nama = '" & SqlText(nama) & "' AND Satuan = '" & SqlText(size) & "' AND Gudang_ID IN ('', '" & SqlText(lokasi_id) & "') ORDER BY CAST(SUBSTRING(Barang_ID,3,10) AS DECIMAL) DESC "
                    SQLCommand(conn, rs, query)
                    barang_id = rs("Barang_ID").Value

                End If


                ' The stored difference is what Get_Stok later adds back when it works out the
                ' stock for a later count.
                query = "INSERT INTO StokOpnameDetail (" & AN(conn, "StokOpnameDetail") & ") VALUES ('" & _
                        SqlText(barang_id) & "'," & IA(fis + fis2 + fis3) & "," & selisih & ",'" & Id & "')"

                conn.Execute(query)


                rs4.Move(1)
            End While

            ' The temporary header and details are removed only after every detail row is written,
            ' inside the same transaction.
            query = "delete from stokopnametemp where stokopnametemp_id = " & IA(TextTempID.Text)
            conn.Execute(query)
            query = "delete from stokopnametempdetail where stokopnametemp_id = " & IA(TextTempID.Text)
            conn.Execute(query)

            ' Log entries filed under the temporary id are moved to the new number.
            query = "update log set id = '" & Id & "' where modul = 'Stok Opname' and id = '" & Replace(TextTempID.Text, "'", "''") & "' "
            conn.Execute(query)

            conn.Execute("COMMIT")
            ShowMsgBox("Stok Opname berhasil dimasukkan")
            ' Runs only after a successful commit.
            Cari_Temp()
        Catch ex As Exception
            conn.Execute("ROLLBACK")
            WarningMsgBox("Error ditemukan pada saat menyimpan StokOpname. " & ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Nothing and DBNull become an empty string; each single quote is doubled so the value can sit
    ''' inside a quoted SQL literal, e.g. it's becomes it''s.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value).Replace("'", "''")
    End Function

#Region "Mencari Stok Awal & Penyesuaian Per Tanggal dan Jam"

    ''' <summary>
    ''' Computes stock before a moment as receipts, minus issues, minus finished sales of three
    ''' detail kinds, plus the differences of earlier stock counts, matched on item name.
    ''' </summary>
    Private Function Get_Stok(ByVal Kode As String, ByVal Nama As String, ByVal l_id As String, ByVal Tanggal As String, ByVal Jam As String) As Double
        Dim rs_local As New Recordset
        Dim result As Double = 0
        ' Tanggal and Jam are joined into one date and time; a movement counts when it is earlier.
        Nama = SqlText(Nama)

        'Cari penerimaan sebelum tanggal dan jam
        query = "select sum(Penerimaandetail.jumlah) as jumlah from Penerimaandetail left join Penerimaan on Penerimaandetail.Penerimaan_id = Penerimaan.Penerimaan_id left join barang on Penerimaandetail.barang_id = barang.barang_id left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where nama = '" & Nama & "' and TANGGAL < '" & Tanggal & " " & Jam & "' "
        ' SUM over no rows returns NULL, so each query yields one row even when the item has no
        ' movements.
        SQLCommand(conn, rs2, query.ToLower)
        result = result + IA(rs2.Fields(0).Value)

        'Cari pengeluaran sebelum tanggal dan jam
        query = "select sum(pengeluarandetail.jumlah) as jumlah from pengeluarandetail left join pengeluaran on pengeluarandetail.pengeluaran_id = pengeluaran.pengeluaran_id left join barang on pengeluarandetail.barang_id = barang.barang_id left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where nama = '" & Nama & "' and TANGGAL < '" & Tanggal & " " & Jam & "' "
        SQLCommand(conn, rs2, query.ToLower)
        result = result - IA(rs2.Fields(0).Value)

        'Cari penjualan/servis sebelum tanggal dan jam
        query = "SELECT SUM(TRANSAKSIDETAIL.JUMLAH) AS JUMLAH FROM TRANSAKSIDETAIL LEFT JOIN BARANG ON BARANG.BARANG_ID=TRANSAKSIDETAIL.BARANG_ID LEFT JOIN TRANSAKSI ON TRANSAKSIDETAIL.TRANSAKSI_ID=TRANSAKSI.TRANSAKSI_ID LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID where nama = '" & Nama & "' and TRANSAKSI.statusselesai = 1 and TANGGALOUT < '" & Tanggal & " " & Jam & "' "
        ' Sales count only when the transaction is finished (statusselesai = 1), dated by
        ' TANGGALOUT rather than TANGGAL.
        SQLCommand(conn, rs2, query.ToLower)
        result = result - IA(rs2.Fields(0).Value)

        ' Package and recipe details of the same transactions are taken off as well, with the same
        ' status and date rule.
        query = "SELECT SUM(TRANSAKSIPAKETDETAIL.JUMLAH) AS JUMLAH FROM TRANSAKSIPAKETDETAIL LEFT JOIN BARANG ON BARANG.BARANG_ID=TRANSAKSIPAKETDETAIL.BARANG_ID LEFT JOIN TRANSAKSI ON TRANSAKSIPAKETDETAIL.TRANSAKSI_ID=TRANSAKSI.TRANSAKSI_ID LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID where nama = '" & Nama & "' and TRANSAKSI.statusselesai = 1 and TANGGALOUT < '" & Tanggal & " " & Jam & "' "
        SQLCommand(conn, rs2, query.ToLower)
        result = result - IA(rs2.Fields(0).Value)

        query = "SELECT SUM(TRANSAKSIRESEPDETAIL.JUMLAH) AS JUMLAH FROM TRANSAKSIRESEPDETAIL LEFT JOIN BARANG ON BARANG.BARANG_ID=TRANSAKSIRESEPDETAIL.BARANG_ID LEFT JOIN TRANSAKSI ON TRANSAKSIRESEPDETAIL.TRANSAKSI_ID=TRANSAKSI.TRANSAKSI_ID LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID where nama = '" & Nama & "' and TRANSAKSI.statusselesai = 1 and TANGGALOUT < '" & Tanggal & " " & Jam & "' "
        SQLCommand(conn, rs2, query.ToLower)
        result = result - IA(rs2.Fields(0).Value)

        'Cari hasil stok opname sebelum tanggal dan jam
        query = "SELECT SUM(STOKOPNAMEDETAIL.BEDA) AS JUMLAH FROM STOKOPNAMEDETAIL LEFT JOIN BARANG ON BARANG.BARANG_ID=STOKOPNAMEDETAIL.BARANG_ID LEFT JOIN STOKOPNAME ON STOKOPNAMEDETAIL.STOKOPNAME_ID=STOKOPNAME.STOKOPNAME_ID LEFT JOIN MASTERBARANG MB ON BARANG.MASTERBARANG_ID = MB.MASTERBARANG_ID where nama = '" & Nama & "' and TANGGAL < '" & Tanggal & " " & Jam & "' "
        ' Earlier differences are added back: a count that found 2 fewer than recorded contributes
        ' -2 here.
        SQLCommand(conn, rs2, query.ToLower)
        result = result + IA(rs2.Fields(0).Value)

        ' A movement stamped exactly at the given time is left out, since each comparison is
        ' strictly earlier.
        Return result
    End Function
#End Region


End Class
