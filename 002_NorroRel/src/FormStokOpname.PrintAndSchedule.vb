Imports System.Data.SqlClient

Partial Public Class FormStokOpname
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Print scratch table on conn_temp is emptied before the selection check runs, so an empty
    ''' selection still clears rows left by an earlier print.
    ''' </summary>
    Private Sub ButtonCetak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCetak.Click
        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        ' With no stock count id chosen, the handler stops here, before any query or report work,
        ' and the cursor has not yet been changed.
        If TextPOID.Text = "" Then
            WarningMsgBox("Silahkan pilih data")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Each detail line of the chosen count gives one row, sorted by item name. The left joins
        ' keep detail lines whose item or master item row is missing, with null barcode, name and
        ' price.
        query = "select barcode, nama, HargaJual, sd.jumlah, sd.beda, satuan from stokopnamedetail sd " & _
                "left join barang b on sd.barang_id = b.barang_id left join masterbarang mb on b.masterbarang_id = mb.masterbarang_id " & _
                "where stokopname_id = '" & IP(TextPOID.Text) & "' order by nama "
        SQLCommand(conn, rs, query)
        Do While Not rs.EOF
            Dim n_Qty, n_Beda As String
            Dim l_Price As Double
            Dim s_Barang, s_Kode As String

            s_Kode = IP(rs.Fields("barcode").Value)
            s_Barang = IP(rs.Fields("nama").Value)
            n_Qty = IA(rs.Fields("jumlah").Value)
            n_Beda = IA(rs.Fields("beda").Value)
            l_Price = IA(rs.Fields("HargaJual").Value)

            ' Print columns are filled by position: name, barcode, unit, a run of empty text
            ' fields, two zeros, then sale price, counted quantity, difference and a closing zero.
            ' Only the unit is quote-doubled inline here. ButtonCetakHasil and ButtonPrintJadwal
            ' use other meanings for some of these slots.
            query = "INSERT INTO Print VALUES ('" & s_Barang & "','" & s_Kode & "','" & Replace(Convert.ToString(rs.Fields("SATUAN").Value), "'", "''") & "','','','','','','','','','','','',0,0," & l_Price & "," & n_Qty & "," & n_Beda & ",0)"
            conn_temp.Execute(query)

            rs.Move(1)
        Loop

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)

        ' The report parameters are set in a fixed order: ID, then tanggal, then Lokasi. A single
        ' discrete value object and a single value collection are reused for all three.
        Dim myReport As New ReportStokOpname
        Dim idparam As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim ParamFields As CrystalDecisions.Shared.ParameterValues

        Dim sId As String = TextPOID.Text

        ' The header row gives the date and the warehouse name through a left join on gudang. The
        ' typed id is quote-doubled before it is placed in the query.
        query = "select stokopname.*, gudang from stokopname left join gudang on stokopname.gudang_id = gudang.gudang_id where stokopname_id = '" & Replace(sId, "'", "''") & "' "
        SQLCommand(conn, rs, query)
        idparam = New CrystalDecisions.Shared.ParameterDiscreteValue
        ParamFields = New CrystalDecisions.Shared.ParameterValues
        idparam.Value = sId
        ParamFields.Add(idparam)
        ' ID is applied before the header lookup is checked, so the report carries the typed id
        ' even when no stokopname row matches it.
        myReport.DataDefinition.ParameterFields("ID").ApplyCurrentValues(ParamFields)

        If Not rs.EOF Then
            ' Format with "d" renders the short date pattern of the current culture.
            idparam.Value = Format(rs.Fields("tanggal").Value, "d")
            ParamFields.Add(idparam)
            myReport.DataDefinition.ParameterFields("tanggal").ApplyCurrentValues(ParamFields)

            idparam.Value = IP(rs.Fields("gudang").Value)
            ParamFields.Add(idparam)
            myReport.DataDefinition.ParameterFields("Lokasi").ApplyCurrentValues(ParamFields)
        Else
            ' When no header row is found, tanggal and Lokasi are still given empty-string values,
            ' so the report always has a value for every parameter it uses.
            idparam.Value = ""
            ParamFields.Add(idparam)
            myReport.DataDefinition.ParameterFields("tanggal").ApplyCurrentValues(ParamFields)
            idparam.Value = ""
            ParamFields.Add(idparam)
            myReport.DataDefinition.ParameterFields("Lokasi").ApplyCurrentValues(ParamFields)
        End If

        CrystalReportViewer.ReportSource = myReport
        CrystalReportViewer.Zoom(1)

        Cetak_Panel()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Builds the Print rows for all count lines that have a nonzero difference, within the date
    ''' range and location, and then hands them to the shared FormMain.frmPrint.
    ''' </summary>
    Private Sub ButtonCetakHasil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCetakHasil.Click
        query = "DELETE FROM Print"
        conn_temp.Execute(query)
        Dim s_Lokasi As String
        Dim l_Price As Double

        ' Both date bounds are inclusive and are compared through DATE(), so the time of day on
        ' Tanggal does not matter. The location is matched by its name from ComboLokasi through
        ' the Lokasi table, not through gudang.
        query = "SELECT StokOpnameDetail_ID, SD.Jumlah Jumlah, Beda, Tanggal, " & _
                "Barcode Kode, Nama Barang, HargaBeli Modal, HargaJual FROM StokOpnameDetail SD " & _
                "LEFT JOIN Barang B ON SD.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang M ON B.MasterBarang_ID = M.MasterBarang_ID " & _
                "LEFT JOIN StokOpname S ON SD.StokOpname_ID = S.StokOpname_ID " & _
                "LEFT JOIN Lokasi G ON S.Gudang_ID = G.Lokasi_ID " & _
                "WHERE DATE(TANGGAL) >= DATE('" & Format_Date(DateDari.Value) & "') " & _
                "AND DATE(TANGGAL) <= DATE('" & Format_Date(DateSampai.Value) & "') " & _
                "AND G.Lokasi = '" & IP(ComboLokasi.Text) & "' " & _
                "AND Beda <> 0 "

        ' The optional barcode filter is an exact match on the quote-doubled text.
        If TextKodeCari.Text <> "" Then
            query &= "and barcode = '" & Replace(TextKodeCari.Text, "'", "''") & "' "
        End If

        ' Sorting by date, then count id, then detail id keeps the lines of each count together
        ' and in the order they were entered.
        query &= "ORDER BY TANGGAL, S.StokOpname_ID, StokOpnameDetail_ID "

        SQLCommand(conn, rs, query)

        Do While Not rs.EOF

            l_Price = 0
            ' Rows with an empty code are skipped completely, so no Print row is written for them.
            If IP(rs.Fields("Kode").Value) <> "" Then
                ' The price is chosen as follows: a code that starts with "08." takes Modal. Any
                ' other code takes HargaJual, or Modal when HargaJual is 0. For example, with
                ' Modal 3000 and HargaJual 5000, code "08.12" gives 3000 and code "12.08" gives
                ' 5000. If HargaJual were 0, code "12.08" would give 3000.
                If IP(rs.Fields("Kode").Value).ToString.Substring(0, 3) = "08." Then
                    l_Price = IA(rs.Fields("Modal").Value)
                ElseIf IA(rs.Fields("HargaJual").Value) = 0 Then
                    l_Price = IA(rs.Fields("Modal").Value)
                Else
                    l_Price = IA(rs.Fields("HargaJual").Value)
                End If

                ' In this layout the third slot holds the formatted count date. The numeric slots
                ' hold price, detail id, counted quantity and difference, in place of
                ' ButtonCetak's quantity, difference and zero.
                query = "INSERT INTO Print VALUES ('" & IP(rs.Fields("Barang").Value) & "','" & IP(rs.Fields("Kode").Value) & "','" & _
                Format_Date(rs.Fields("Tanggal").Value) & "','','','','','','','','','','','',0,0," & _
                l_Price & "," & IA(rs.Fields("StokOpnameDetail_ID").Value) & "," & IA(rs.Fields("Jumlah").Value) & "," & IA(rs.Fields("Beda").Value) & ")"
                conn_temp.Execute(query)
            End If

            rs.Move(1)
        Loop

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)

        ' The heading reads "[" + location name + "] " + start + " - " + end, with both dates in
        ' short date format.
        s_Lokasi = "[" & IP(ComboLokasi.Text) & "] " & Format(DateDari.Value, "d") & " - " & Format(DateSampai.Value, "d")

        ' First the existing print form is reused. If that throws and Err.Number is 5, a new
        ' FormPrint is built for FormMain, shown and printed. Any other exception ends the handler
        ' without printing.
        Try
            FormMain.frmPrint.Visible = True
            FormMain.frmPrint.Focus()
            FormMain.frmPrint.Print_HasilStokOpname(s_Lokasi)
        Catch ex As Exception
            If Err.Number = 5 Then
                FormMain.frmPrint = New FormPrint(FormMain)
                FormMain.frmPrint.Show()
                FormMain.frmPrint.Print_HasilStokOpname(s_Lokasi)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Unlike ButtonCetak, this method reads its header from stokopnametemp joined to lokasi. It
    ''' leaves the Print table untouched and does not call Cetak_Panel.
    ''' </summary>
    Public Sub Print_StokOpname(ByVal id As String, ByVal JadwalID As String)
        Me.Cursor = Cursors.WaitCursor

        Dim myReport As New ReportStokOpname
        ' An empty JadwalID leaves the TextID text object as the report defines it.
        If JadwalID <> "" Then
            Dim TextObject6 As CrystalDecisions.CrystalReports.Engine.TextObject = myReport.ReportDefinition.ReportObjects.Item("TextID")
            TextObject6.Text = JadwalID
        End If

        Dim idparam As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim ParamFields As CrystalDecisions.Shared.ParameterValues

        query = "select stokopnametemp.*, lokasi from stokopnametemp left join lokasi on stokopnametemp.lokasi_id = lokasi.lokasi_id " & _
            "where stokopnametemp_id = '" & Replace(id, "'", "''") & "' "
        SQLCommand(conn, rs, query)
        idparam = New CrystalDecisions.Shared.ParameterDiscreteValue
        ParamFields = New CrystalDecisions.Shared.ParameterValues
        idparam.Value = id
        ParamFields.Add(idparam)
        myReport.DataDefinition.ParameterFields("ID").ApplyCurrentValues(ParamFields)

        If Not rs.EOF Then
            idparam.Value = Format(rs.Fields("tanggal").Value, "d")
            ParamFields.Add(idparam)
            myReport.DataDefinition.ParameterFields("tanggal").ApplyCurrentValues(ParamFields)
            idparam.Value = IP(rs.Fields("lokasi").Value)
            ParamFields.Add(idparam)
            myReport.DataDefinition.ParameterFields("Lokasi").ApplyCurrentValues(ParamFields)
        Else
            idparam.Value = ""
            ParamFields.Add(idparam)
            myReport.DataDefinition.ParameterFields("tanggal").ApplyCurrentValues(ParamFields)
            idparam.Value = ""
            ParamFields.Add(idparam)
            myReport.DataDefinition.ParameterFields("Lokasi").ApplyCurrentValues(ParamFields)
        End If

        CrystalReportViewer.ReportSource = myReport
        CrystalReportViewer.Zoom(1)

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub TextKodeJadwal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextKodeJadwal.TextChanged
        ' Typing a schedule code forces the day count to 1 and locks it, so ButtonMasukJadwal puts
        ' the whole filtered list into one schedule. Clearing the code unlocks the field but keeps
        ' its value.
        If TextKodeJadwal.Text <> "" Then
            TextSelesai.Text = "1"
            TextSelesai.Enabled = False
        Else
            TextSelesai.Enabled = True
        End If
    End Sub

    Private Sub ButtonFilterJadwal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonFilterJadwal.Click
        Cari_Jadwal()
    End Sub

    ''' <summary>
    ''' Validates the location and the day count, fills table "Table_PO" of dsJadwal with candidate
    ''' items using one of three queries, binds it to DataGridJadwal, and shows the average number
    ''' of items per day.
    ''' </summary>
    Public Sub Cari_Jadwal()
        ' Clearing the grid first means it is already empty when a validation check exits early.
        dsJadwal.Clear()

        If ComboLokasiJadwal.Text = "" Then
            WarningMsgBox("Silahkan masukkan lokasi")
            ComboLokasiJadwal.Select()
            Exit Sub
        End If

        If Not IsNumeric(IA(TextSelesai.Text)) Then
            WarningMsgBox("Silahkan masukkan lokasi")
            Highlight_Text(TextSelesai)
            Exit Sub
        Else
            If IA(TextSelesai.Text) <= 0 Then
                WarningMsgBox("Silahkan masukkan angka yang valid")
                Highlight_Text(TextSelesai)
                Exit Sub
            End If
        End If

        ' When the location name is not found, LokasiID stays empty, and the queries then match
        ' only rows whose Gudang_ID or darigudang_id is empty.
        Dim LokasiID As String = ""
        query = "select Lokasi_ID from Lokasi where lokasi = '" & IP(ComboLokasiJadwal.Text) & "' "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            LokasiID = rs.Fields(0).Value
        End If

        ' There are three modes. "Kode" lists items with movement after a cutoff month, ordered by
        ' code. Location ids A to E list summed sales quantities. Every other location lists
        ' summed outgoing mutation quantities. The last two modes order by quantity, highest
        ' first.
        If ComboUrut.Text = "Kode" Then
            Dim dBulan As Double = Now.Month
            Dim dTahun As Double = Now.Year
            Dim sTahunBulan As String = ""

            ' The cutoff is six months back. For example, month 11 becomes 5 of the same year, and
            ' month 3 becomes 9 of the previous year.
            dBulan -= 6
            If dBulan < 0 Then
                dBulan += 12
                dTahun -= 1
            End If

            ' The cutoff string is the last two digits of the year followed by a zero-padded
            ' month, such as "2409". It is compared as text with tahunbulan > cutoff, so only
            ' later months count.
            sTahunBulan = dTahun.ToString.Substring(2)
            If dBulan < 10 Then sTahunBulan &= "0"
            sTahunBulan &= dBulan

            query = "select distinct barcode kode, nama Barang, 0 jml from saldobarang left join barang on saldobarang.barang_id = barang.barang_id left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where tahunbulan > '" & sTahunBulan & "' and Gudang_ID IN ('', @LokasiID) "

            If TextKodeJadwal.Text <> "" Then
                query &= "and (barcode like '" & IP(TextKodeJadwal.Text) & "%' " & _
                "or barcode like '" & IP(TextKodeJadwal.Text) & "%') "
            End If

            ' An item is kept only if at least one of its purchase, return, sale, refund or
            ' quantity totals is nonzero.
            query &= "group by barcode, nama having sum(Pembelian) <> 0 or " & _
                "sum(retur) <> 0 or sum(penjualan) <> 0 or sum(refund) <> 0 or sum(jumlah) <> 0 " & _
                "order by kode "
        ElseIf LokasiID = "A" Or LokasiID = "B" Or LokasiID = "C" Or LokasiID = "D" Or LokasiID = "E" Then
            query = "(select barcode kode, nama Barang, sum(pd.jumlah) jml from transaksidetail pd " & _
                    "left join barang b on pd.barang_id = b.barang_id left join masterbarang m on b.masterbarang_id = m.masterbarang_id left join transaksi on pd.transaksi_id = transaksi.transaksi_id " & _
                    "where b.Gudang_ID IN ('', @LokasiID) group by barcode, nama "
            query &= ") UNION ALL "

            ' The second part of the union adds items at the location (or with an empty Gudang_ID)
            ' that have no sale lines. They get jml 0, so they sort after all items that were
            ' sold.
            query &= "(select distinct barcode kode, nama Barang, 0 jml from barang left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where Gudang_ID IN ('', @LokasiID) and " & _
                        "barang_id not in (select distinct barang_id from transaksidetail pd " & _
                        "left join transaksi p on pd.transaksi_id = p.transaksi_id where Gudang_ID IN ('', @LokasiID)) "   'Barang tdk terjual tp ada stok
            query &= ")"
            ' This ORDER BY applies to the whole union result.
            query &= "order by jml desc "
        Else
            query = "(select barcode kode, nama Barang, sum(pd.jumlah) jml from mutasidetail pd " & _
                    "left join barang b on pd.barang_id = b.barang_id left join masterbarang m on b.masterbarang_id = m.masterbarang_id left join mutasi on pd.mutasi_id = mutasi.mutasi_id " & _
                    "where darigudang_id = @LokasiID group by barcode, nama "
            query &= ") UNION ALL "

            query &= "(select distinct barcode kode, nama Barang, 0 jml from barang left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where Gudang_ID IN ('', @LokasiID) and " & _
                        "barang_id not in (select distinct barang_id from mutasidetail md " & _
                        "left join mutasi m on md.mutasi_id = m.mutasi_id where darigudang_id = @LokasiID) "   'Barang tdk terjual tp ada stok
            query &= ")"
            query &= "order by jml desc "
        End If

        dsJadwal.Clear()
        DataGridJadwal.TableStyles.Clear()
        adapJadwal = New SqlClient.SqlDataAdapter(query, myConn)
        ' A single @LokasiID parameter supplies the value for every placeholder of that name in
        ' the query.
        adapJadwal.SelectCommand.Parameters.AddWithValue("@LokasiID", LokasiID)
        adapJadwal.Fill(dsJadwal, "Table_PO")
        DataGridJadwal.DataSource = dsJadwal
        DataGridJadwal.DataMember = "Table_PO"
        dgts = New DataGridTableStyle
        dgts.MappingName = "Table_PO"
        DataGridJadwal.TableStyles.Add(dgts)

        Set_Color_Grid(dgts)
        dgts.GridColumnStyles(0).Width = 100
        dgts.GridColumnStyles(1).Width = 350
        dgts.GridColumnStyles(2).Width = -1

        Dim cmJadwal As CurrencyManager
        Dim MyView1 As DataView
        cmJadwal = CType(Me.BindingContext(DataGridJadwal.DataSource, DataGridJadwal.DataMember), CurrencyManager)
        MyView1 = CType(cmJadwal.List, DataView)

        ' The average is the row count divided by the day count, without rounding. For example, 25
        ' rows over 4 days shows "6.25".
        LabelJumlah.Text = "Rata-Rata sehari : " & cmJadwal.Count / IA(TextSelesai.Text) & " barang"
    End Sub

    Private Sub ButtonUlangJadwal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUlangJadwal.Click
        ' Clearing TextKodeJadwal also fires TextKodeJadwal_TextChanged, which enables TextSelesai
        ' again.
        dsJadwal.Clear()
        TextKodeJadwal.Text = ""
        LabelJumlah.Text = ""
    End Sub

End Class
