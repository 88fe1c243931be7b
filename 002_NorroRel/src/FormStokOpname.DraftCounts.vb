' Manages saved draft stock counts on the stock-opname form: it lists drafts, shows a selected
' draft's lines, deletes or prints a draft, and loads one into the entry grid for editing.
' TextTempID carries the selected draft ID from the list-grid click to the delete, print, edit and
' update handlers. The shared query, rs and rs1 fields are reused by each step. Editing runs
' ButtonEdit_Click and Edit_Mode, then either ButtonUpdate_Click or ButtonCancel_Click. Update
' removes the draft and calls Input_Temp, which writes a stock-opname header and details from the
' grid and records each item's difference against stock at the count time.
Imports ADODB
Imports Microsoft.Office.Interop

Partial Public Class FormStokOpname
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs sql with its ? placeholders bound by position to values, so the values must come in the
    ''' same order as the placeholders. Each value is sent as a wide-string input parameter sized to
    ''' its length, with a minimum of 1 so an empty value never gets a zero size. Callers that run
    ''' statements returning no rows ignore the returned recordset.
    ''' </summary>
    Private Function Run_Query(ByVal c As ADODB.Connection, ByVal sql As String, ByVal ParamArray values() As String) As ADODB.Recordset
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = c
        cmd.CommandText = sql
        cmd.CommandType = CommandTypeEnum.adCmdText
        For Each v As String In values
            cmd.Parameters.Append(cmd.CreateParameter(, DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, v.Length), v))
        Next
        Return cmd.Execute()
    End Function

    ''' <summary>
    ''' Gives an empty string for Nothing or a database null. The results are the raw field texts
    ''' bound through Run_Query, while the IP forms of the same fields go to the Get_ helpers.
    ''' </summary>
    Private Function Field_Text(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value)
    End Function

    ''' <summary>
    ''' Writes one stock-opname header and its details from the grid rows, then records each item's
    ''' difference against stock at the count time. It has no transaction of its own;
    ''' ButtonUpdate_Click wraps it. It makes two passes. The first merges grid rows into one detail
    ''' per item, and the second works on the merged totals so each item's stock is adjusted once.
    ''' </summary>
    Private Sub Input_Temp()
        Dim cari_data, nomor_baru, kode, nama, jumlah, g1, g2, g3 As String
        Dim tanggal, waktu, del_tanggal As String
        Dim index As Integer
        Dim nilai, jml_detail, nilai2, nilai3, hrg_jual As Double
        Dim cm As CurrencyManager
        Dim row As DataRow
        Dim dView As DataView
        Dim id_lokasi, id_barang, id_stokopname As String
        Dim j, k As Integer

        ' The count's date and time come from the picker's general text, split at the first space.
        ' That text has the time also at midnight, where CStr drops it.
        cari_data = Format(DateTimeTanggal.Value, "G")
        index = cari_data.IndexOf(" ")
        ' del_tanggal and waktu are reused by Get_Stok and Get_Transaksi below, so the header
        ' timestamp and the stock lookups refer to the same moment.
        del_tanggal = Format_Date(cari_data.Substring(0, index))
        waktu = cari_data.Substring(index + 1)
        ' The new number is made before any insert and keys both the header and every detail row
        ' written below.
        nomor_baru = Generate_Nomor(conn, DateTimeTanggal.Value, "STOKOPNAME", "S")

        query = "INSERT INTO STOKOPNAME VALUES ('" + nomor_baru + "','" + del_tanggal + " " + waktu + "','" + GID + "')"
        conn.Execute(query)

        ' Rows are read through the grid's binding view, so any sort or filter on that view
        ' decides which rows are visited and in what order.
        cm = Me.BindingContext(DataGridPO.DataSource, DataGridPO.DataMember)
        dView = cm.List

        For k = 0 To cm.Count - 1
            row = dView.Item(k).Row
            kode = IP(row("Kode").ToString)
            nama = IP(row("Nama").ToString)
            jumlah = IP(row("Jumlah").ToString)
            g1 = IP(row("Jumlah2").ToString)
            g2 = IP(row("Jumlah3").ToString)

            jml_detail = IA(jumlah)
            nilai2 = IA(g1)
            nilai3 = IA(g2)

            id_barang = ""
            ' When several Barang rows share the barcode and name, ordering by the numeric part of
            ' Barang_ID from its third character picks the one with the largest number. If none
            ' match, reading the field on an empty recordset raises an error that reaches the
            ' caller's handler.
            query = "SELECT TOP 1 Barang_ID FROM Barang LEFT JOIN MasterBarang ON Barang.MasterBarang_ID = MasterBarang.MasterBarang_ID WHERE Barcode = ? AND Nama = ? ORDER BY CAST(SUBSTRING(Barang_ID,3,10) AS DECIMAL) DESC "
            ' The raw cell text is bound here, not the IP form kept in the local variables.
            rs = Run_Query(conn, query, row("Kode").ToString, row("Nama").ToString)
            id_barang = rs.Fields("Barang_ID").Value

            ' Looks for a detail already written for this item in this count.
            query = "SELECT * FROM STOKOPNAMEDETAIL WHERE STOKOPNAME_ID = '" + nomor_baru + "' AND BARANG_ID = '" + id_barang + "' "
            SQLCommand(conn, rs, query)
            ' Two grid rows for the same item are merged into one detail row by adding their
            ' quantities. A row's count is its three location quantities together.
            If rs.EOF Then
                ' Example: quantities 5, 3 and 0 insert one detail of 8. A later grid row for the
                ' same item adds its own total to that 8 through the update branch instead of
                ' inserting a second row.
                query = "INSERT INTO STOKOPNAMEDETAIL VALUES (" & Generate_DetailID(conn, "STOKOPNAMEDETAIL") & ",'" & id_barang & "'," & IA(jml_detail + nilai2 + nilai3) & ",0,'" & nomor_baru & "')"
                conn.Execute(query)
            Else
                query = "UPDATE STOKOPNAMEDETAIL SET JUMLAH = JUMLAH + " & IA(jml_detail + nilai2 + nilai3) & " " & "WHERE STOKOPNAMEDETAIL_ID = " & rs.Fields("STOKOPNAMEDETAIL_ID").Value & " "
                conn.Execute(query)
            End If

        Next

        ' Second pass: one row per barcode and name with the summed count for this opname. That
        ' sum is the figure compared with stock.
        query = "select barcode as kode, Nama as Barang, sum(sd.jumlah) jumlah from stokopnamedetail sd left join barang on sd.barang_id = barang.barang_id left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where stokopname_id = '" + nomor_baru + "' group by barcode, Nama "
        SQLCommand(conn, rs1, query)
        While Not rs1.EOF
            Dim kode_lama, nama_lama, id_masuk As String
            Dim kode_db, nama_db As String
            Dim jumlah_lama, stok_lama, selisih, add_stok As Double

            kode_db = Field_Text(rs1.Fields("kode").Value)
            nama_db = Field_Text(rs1.Fields("Barang").Value)
            kode_lama = IP(rs1.Fields("kode").Value)
            nama_lama = IP(rs1.Fields("Barang").Value)
            jumlah_lama = IA(rs1.Fields("jumlah").Value)
            'Jika tanggal dan jam stok opname kurang dari sekarang, langsung hitung stok saat itu
            'Jika tanggal dan jam stok opname lebih dari sekarang, hitung stok dengan value = stok sekarang - transaksi mulai dari stok opname hingga sekarang
            id_masuk = ""
            stok_lama = 0
            add_stok = 0
            selisih = 0
            ' Stock is taken at the count's date, time and location LID rather than at the present
            ' moment, so a count entered late still compares against the level when counting
            ' happened.
            stok_lama = Get_Stok(kode_lama, nama_lama, LID, del_tanggal, waktu)

            ' Example: counting 8 against a recorded 10 gives selisih -2. Counting 10 against 10
            ' gives 0 and skips the stock adjustment.
            selisih = IA(jumlah_lama) - stok_lama

            If selisih <> 0 Then

                ' id_masuk is handed to Get_Transaksi and then used as the item key for the
                ' updates below, so those updates depend on it being filled there.
                add_stok = Get_Transaksi(kode_lama, nama_lama, LID, del_tanggal, waktu, id_masuk)

                ' The order matters. Stock is first set to its count-time level. AddPenjualan then
                ' receives the negated difference (2 in the -2 example), dated at the count.
                ' Finally, the movements since the count, returned by Get_Transaksi, are added
                ' back on top.
                query = "update barang set jumlah = " & stok_lama & " where barang_id = '" & id_masuk & "' "
                conn.Execute(query)

                Dim b As New Barang(conn, id_masuk, 0)
                b.AddPenjualan(-selisih, DateTimeTanggal.Value)

                query = "update barang set jumlah = jumlah + " & add_stok & " where barang_id = '" & id_masuk & "' "
                conn.Execute(query)
            Else
                query = "SELECT TOP 1 Barang_ID FROM Barang left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id WHERE barcode = ? AND nama = ? ORDER BY CAST(SUBSTRING(Barang_ID,3,10) AS DECIMAL) DESC "
                rs = Run_Query(conn, query, kode_db, nama_db)
                id_masuk = rs.Fields("Barang_ID").Value
            End If

            ' Stores the difference, zero included, on every detail row of this count whose item
            ' has this barcode and name. The match goes through the Barang and MasterBarang joins
            ' rather than by ID.
            query = "UPDATE STOKOPNAMEDETAIL SET BEDA = " & selisih & " FROM STOKOPNAMEDETAIL, BARANG, MASTERBARANG " &
                "WHERE STOKOPNAMEDETAIL.BARANG_ID = BARANG.BARANG_ID AND BARANG.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID " &
                "AND BARCODE = ? AND NAMA = ? AND STOKOPNAME_ID = '" & nomor_baru & "' "
            Run_Query(conn, query, kode_db, nama_db)

            rs1.Move(1)
        End While

        ' The log row is keyed by the new number under the Stok Opname module, the same module
        ' whose rows for the draft ID ButtonUpdate_Click deletes.
        Insert_Log(conn, "Membuat Stok Opname", FormMain.userLevel.nama, "Stok Opname", nomor_baru)
    End Sub

    ''' <summary>
    ''' Reloads the draft list and clears the selection, so delete, print and edit need a fresh
    ''' click afterwards.
    ''' </summary>
    Public Sub Cari_Temp()
        TextTempID.Text = ""

        dsTemp.Clear()
        dsTempDetail.Clear()


        ' The query starts from the detail table, so a draft header with no detail lines is not
        ' listed, and DISTINCT collapses the per-line rows to one per draft. Style 20 cut to 10
        ' characters gives the yyyy-mm-dd date, and style 108 gives the hh:mi:ss time.
        query = "SELECT DISTINCT S.StokOpnameTemp_ID As ID, Grup Kategori, CONVERT(VARCHAR(10),Tanggal,20) Tanggal, CONVERT(VARCHAR(8),Tanggal,108) Jam, Lokasi " &
            "FROM StokOpnameTempDetail SD LEFT JOIN StokOpnameTemp S ON SD.StokOpnameTemp_ID = S.StokOpnameTemp_ID " &
            "LEFT JOIN Lokasi G ON S.Lokasi_ID = G.Lokasi_ID  LEFT JOIN Barang ON SD.Barang_ID = Barang.Barang_ID " &
            "LEFT JOIN MasterBarang ON Barang.MasterBarang_ID = MasterBarang.MasterBarang_ID " &
            "ORDER BY TANGGAL DESC, S.StokOpnameTemp_ID DESC"

        dsTemp.Clear()
        DataGridTempLihat.TableStyles.Clear()
        adapTemp = New SqlClient.SqlDataAdapter(query, myConn)
        adapTemp.Fill(dsTemp, "Table_PO")
        DataGridTempLihat.DataSource = dsTemp
        DataGridTempLihat.DataMember = "Table_PO"

        ' The style's MappingName must match the table name given to Fill, or the grid does not
        ' apply it.
        dgts = New DataGridTableStyle()
        dgts.MappingName = "Table_PO"
        DataGridTempLihat.TableStyles.Add(dgts)

        Set_Color_Grid(dgts)

        ' Widths follow the select's column order. Width 0 hides the ID, which the click handler
        ' still reads from column 0.
        dgts.GridColumnStyles(0).Width = 0
        dgts.GridColumnStyles(1).Width = 100
        dgts.GridColumnStyles(2).Width = 100
        dgts.GridColumnStyles(3).Width = 100
        dgts.GridColumnStyles(4).Width = 150

    End Sub

    Private Sub DataGridTempLihat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridTempLihat.Click
        ' Reads the row at the binding position, which DataGridTempLihat_MouseUp sets before
        ' calling this handler.
        Dim cm As CurrencyManager = Me.BindingContext(DataGridTempLihat.DataSource, DataGridTempLihat.DataMember)
        Dim row As DataRow
        Dim dView As DataView = cm.List

        row = dView.Item(cm.Position).Row
        TextTempID.Text = row(0).ToString

        ' Grouping by barcode and name shows an item entered more than once as a single row with
        ' its quantities summed.
        query = "SELECT Barcode Kode, Nama Barang, Satuan Size, SUM(P.Jumlah) Jumlah, Format(HargaJual,0) Harga " &
            "FROM StokOpnameTempDetail AS P LEFT JOIN barang AS B ON P.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang M ON B.MasterBarang_ID = M.MasterBarang_ID WHERE StokOpnameTemp_ID = '" & Replace(TextTempID.Text, "'", "''") &
            "' GROUP BY Barcode, Nama ORDER BY StokOpnameTempDetail_ID "

        dsTempDetail.Clear()
        DataGridTempDetail.TableStyles.Clear()
        adapTempDetail = New SqlClient.SqlDataAdapter(query, myConn)
        adapTempDetail.Fill(dsTempDetail, "Detail")
        DataGridTempDetail.DataSource = dsTempDetail
        DataGridTempDetail.DataMember = "Detail"

        dgtsDetail = New DataGridTableStyle()
        dgtsDetail.MappingName = "Detail"
        DataGridTempDetail.TableStyles.Add(dgtsDetail)

        Set_Color_Grid(dgtsDetail)

        dgtsDetail.GridColumnStyles(0).Width = 110
        dgtsDetail.GridColumnStyles(1).Width = 220
        dgtsDetail.GridColumnStyles(2).Width = 50
        dgtsDetail.GridColumnStyles(3).Width = 50
        dgtsDetail.GridColumnStyles(3).Alignment = HorizontalAlignment.Right
        dgtsDetail.GridColumnStyles(4).Width = 80
        dgtsDetail.GridColumnStyles(4).Alignment = HorizontalAlignment.Right
    End Sub

    ''' <summary>
    ''' Selecting the hit cell before calling the click handler makes that handler read the row
    ''' under the pointer. Clicks outside cells do nothing.
    ''' </summary>
    Private Sub DataGridTempLihat_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridTempLihat.MouseUp
        Dim loc As Point = New Point(e.X, e.Y)
        Dim hti As DataGrid.HitTestInfo = DataGridTempLihat.HitTest(loc)
        If hti.Type = DataGrid.HitTestType.Cell Then
            DataGridTempLihat.CurrentCell = New DataGridCell(hti.Row, hti.Column)
            DataGridTempLihat.Select(hti.Row)
            DataGridTempLihat_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Giving the grid focus lets the mouse wheel scroll it.
    ''' </summary>
    Private Sub DataGridTempLihat_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridTempLihat.MouseWheel
        DataGridTempLihat.Select()
    End Sub

    ''' <summary>
    ''' Uses the same hit-test selection as the list grid, but loads nothing.
    ''' </summary>
    Private Sub DataGridTempDetail_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridTempDetail.MouseUp
        Dim loc As Point = New Point(e.X, e.Y)
        Dim hti As DataGrid.HitTestInfo = DataGridTempDetail.HitTest(loc)
        If hti.Type = DataGrid.HitTestType.Cell Then
            DataGridTempDetail.CurrentCell = New DataGridCell(hti.Row, hti.Column)
            DataGridTempDetail.Select(hti.Row)
        End If
    End Sub

    Private Sub DataGridTempDetail_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGridTempDetail.MouseWheel
        DataGridTempDetail.Select()
    End Sub


    ''' <summary>
    ''' Deletes the selected draft only after confirmation, then reloads the list.
    ''' </summary>
    Private Sub ButtonHapusTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonHapusTemp.Click
        Dim rsX As New Recordset
        'cek data
        If TextTempID.Text = "" Then
            WarningMsgBox("Harap pilih data")
            Exit Sub
        End If

        'ask message box
        If AskMsgBox("Yakin mau menghapus data?") = True Then
            'hapus data
            query = "delete from stokopnametemp where stokopnametemp_id = " & IA(TextTempID.Text)
            ' Header and details are removed by the same ID; nothing is deleted if the user
            ' declines.
            conn.Execute(query)

            query = "delete from stokopnametempdetail where stokopnametemp_id = " & IA(TextTempID.Text)
            conn.Execute(query)

            'tampilkan message box
            ShowMsgBox("Data berhasil dihapus!")

            'Reset Tampilan
            Cari_Temp()
        End If

    End Sub

    ''' <summary>
    ''' Fills the local Print table with one row per location and item of the selected draft,
    ''' holding the price, the counted quantity and the difference from current stock, then prints
    ''' it.
    ''' </summary>
    Private Sub ButtonCetakTemp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCetakTemp.Click
        Dim stok, stok_saat_ini, harga As Double
        Dim jumlah, jumlah2, jumlah3 As String
        Dim lokasi_id As String
        Dim kode, barang, size, waktu As String
        Dim kode_db, barang_db, size_db As String
        Dim tanggal As Date
        Dim del_tanggal, cari_data As String
        Dim index As Integer
        Dim selisih As Integer

        ' Print is emptied before the selection check, so pressing the button with nothing
        ' selected still clears it.
        query = "DELETE FROM Print"
        conn_temp.Execute(query)

        If TextTempID.Text = "" Then
            WarningMsgBox("Silahkan pilih data")
            Exit Sub
        End If

        query = "select b.gudang_id lokasi_id, m.barcode kode, m.nama Barang, m.satuan Size, m.HargaJual, sum(sd.jumlah) jumlah, jumlah2, jumlah3 from stokopnametempdetail sd " &
            "left join barang b on sd.barang_id = b.barang_id left join masterbarang m on b.masterbarang_id = m.masterbarang_id where stokopnametemp_id = '" & IP(TextTempID.Text) & "' " &
            "group by b.gudang_id, m.nama, m.barcode, m.satuan, m.hargajual "
        SQLCommand(conn, rs, query)

        While Not rs.EOF
            lokasi_id = IP(rs.Fields("lokasi_id").Value)
            kode_db = Field_Text(rs.Fields("kode").Value)
            barang_db = Field_Text(rs.Fields("barang").Value)
            size_db = Field_Text(rs.Fields("size").Value)
            kode = IP(rs.Fields("kode").Value)
            barang = IP(rs.Fields("barang").Value)
            size = IP(rs.Fields("size").Value)
            jumlah = IA(rs.Fields("jumlah").Value)
            jumlah2 = IA(rs.Fields("jumlah2").Value)
            jumlah3 = IA(rs.Fields("jumlah3").Value)
            harga = IA(rs.Fields("HargaJual").Value)

            ' Rebuilding the time from hour and minute drops the seconds. The result is then split
            ' into del_tanggal and waktu the same way as in Input_Temp.
            tanggal = CDate(Now.Date & ", " & Now.Hour & ":" & Now.Minute)
            cari_data = Format(tanggal, "G")
            index = cari_data.IndexOf(" ")
            del_tanggal = Format_Date(cari_data.Substring(0, index))
            waktu = cari_data.Substring(index + 1)

            ' Stock is read at the draft row's own location. Because selisih is an Integer, the
            ' Double difference is rounded on assignment: counting 12 against stock 9.6 stores 2.
            selisih = CDbl(jumlah) - Get_Stok(kode, barang, lokasi_id, del_tanggal, waktu)

            ' The three ? fill the first three columns with name, code and size, in the order
            ' Run_Query binds them.
            query = "INSERT INTO Print VALUES (?,?,?,'','','','','','','','','','','',0,0," & harga & "," & jumlah & "," & selisih & ",0)"

            Run_Query(conn_temp, query, barang_db, kode_db, size_db)

            rs.Move(1)
        End While

        query = "SELECT TOP 1 Field01 FROM Print"
        SQLCommand(conn_temp, rs, query)

        Print_StokOpname("", IP(TextTempID.Text))
        Cetak_Panel()

    End Sub

    ''' <summary>
    ''' Editing needs a draft selected in the list.
    ''' </summary>
    Public Sub ButtonEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonEdit.Click
        'if id_temp kosong
        If TextTempID.Text = "" Then
            ShowMsgBox("Silahkan pilih data")
            Exit Sub
        End If

        ' aktifkan edit mode
        Edit_Mode()
    End Sub


    ''' <summary>
    ''' Switches the form into edit mode and copies the selected draft's date and grouped lines into
    ''' new tCust rows, then recomputes the totals.
    ''' </summary>
    Private Sub Edit_Mode()
        'panggil edit form panel
        Call Buat_Panel()

        'clear data pada form
        Call Clear_Data()

        'edit label button
        ButtonMasuk.Visible = False
        ButtonMasuk.Enabled = False
        ButtonHapus.Visible = False
        ButtonHapus.Enabled = False

        ButtonUpdate.Visible = True
        ButtonUpdate.Enabled = True

        ButtonCancel.Visible = True
        ButtonCancel.Enabled = True

        LabelEditMode.Visible = True

        ButtonPrint.Visible = False

        'select data sesuai dengan id
        query = "SELECT * FROM StokOpnameTemp WHERE StokOpnameTemp_ID = '" & Replace(TextTempID.Text, "'", "''") & "'"
        SQLCommand(conn, rs, query)

        ' The picker takes the draft's stored timestamp, which Input_Temp later uses as the count
        ' time.
        DateTimeTanggal.Value = rs.Fields("Tanggal").Value

        'tampilkan data detail pada data grid
        query = "SELECT Barcode Kode, Nama Barang, Satuan Size, SUM(P.Jumlah) Lok1, SUM(P.Jumlah2) Lok2, SUM(P.Jumlah3) Lok3, Format(HargaJual,0) Harga, Grup FROM StokOpnameTempdetail AS P LEFT JOIN barang AS B ON " &
        "P.Barang_ID = B.Barang_ID LEFT JOIN MasterBarang M ON B.MasterBarang_ID = M.MasterBarang_ID WHERE StokOpnameTemp_ID = '" & Replace(TextTempID.Text, "'", "''") & "' GROUP BY Barcode, Nama ORDER BY StokOpnameTempDetail_ID "

        SQLCommand(conn, rs, query)
        While Not rs.EOF

            ' ComboKategori is set on every row, so the last row's Grup is the one left showing.
            ComboKategori.Text = IP(rs.Fields("GRUP").Value)
            Dim row As DataRow = tCust.NewRow
            row("Kode") = IP(rs.Fields("Kode").Value)
            row("Nama") = IP(rs.Fields("Barang").Value)
            row("Size") = IP(rs.Fields("Size").Value)
            row("Harga") = Angka(IA(rs.Fields("Harga").Value))
            ' Zero sums are left unset, so an unused location stays blank instead of showing 0.
            If IA(rs.Fields("Lok1").Value) <> 0 Then row("Jumlah") = IA(rs.Fields("Lok1").Value)
            If IA(rs.Fields("Lok2").Value) <> 0 Then row("Jumlah2") = IA(rs.Fields("Lok2").Value)
            If IA(rs.Fields("Lok3").Value) <> 0 Then row("Jumlah3") = IA(rs.Fields("Lok3").Value)
            tCust.Rows.Add(row)
            rs.Move(1)
        End While

        Call Hitung_Total()
    End Sub

    ''' <summary>
    ''' Restores the normal entry buttons and hides the edit controls.
    ''' </summary>
    Private Sub Edit_Mode_Off()
        'CLEAR DATA
        Clear_Data()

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
    ''' Leaves edit mode without saving; the draft in the database is not changed.
    ''' </summary>
    Public Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        Edit_Mode_Off()
        Temp_Panel()
        Cari_Temp()
    End Sub

    ''' <summary>
    ''' Saves the edit by removing the draft, its details and its log rows, then calling Input_Temp
    ''' to write the grid as a stock-opname record. All of this runs between the BEGIN and COMMIT
    ''' sent on conn.
    ''' </summary>
    Private Sub ButtonUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonUpdate.Click
        If Check_Value() = False Then
            Exit Sub
        End If
        Try
            conn.Execute("BEGIN")
            'hapus data yang lama
            'DELETE DATA
            query = "delete from stokopnametemp where stokopnametemp_id = " & IA(TextTempID.Text)
            conn.Execute(query)

            query = "delete from stokopnametempdetail where stokopnametemp_id = " & IA(TextTempID.Text)
            conn.Execute(query)

            query = "delete from log where modul = 'Stok Opname' and id = '" & Replace(TextTempID.Text, "'", "''") & "' "
            conn.Execute(query)

            'masukkan data menggunakan datagrid
            Call Input_Temp()
            conn.Execute("COMMIT")

            ShowMsgBox("Stok Opname berhasil diubah")

            'kembalikan ke keadaan semula
            Edit_Mode_Off()
            Temp_Panel()

            Cari_Temp()
            Exit Sub
        Catch ex As Exception
            ' Any failure, including an item lookup in Input_Temp that finds no match, sends
            ' ROLLBACK. The form stays in edit mode, so the user can retry or cancel.
            conn.Execute("ROLLBACK")
            WarningMsgBox("Error ditemukan pada saat mengubah data. " & ex.Message)

            Exit Sub
        End Try
    End Sub

End Class
