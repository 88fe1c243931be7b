''' <summary>
''' Loads one stock item, a BARANG row joined to its MASTERBARANG row, into public fields, looking
''' it up either by Barang_ID or by name. AddPenjualan posts a sold quantity for the item. It adds
''' the quantity to the month's saldobarang row and lowers the stored stock. It then cascades to
''' other items by building new Brg objects by name and calling AddPenjualan on them: recipe
''' ingredients, recipe end products, an open-item parent, or the base item behind a " *" conversion
''' name. A constructor must run first, since AddPenjualan relies on the Barang_ID, MasterBarang_ID,
''' Satuan, NamaAsli and status fields it fills.
''' </summary>
Public Class Brg
    ''' <summary>
    ''' Each field mirrors a column of the same name. When no row is found, the defaults "" and 0
    ''' remain, so callers can test Barang_ID = "" for a miss.
    ''' </summary>
    Public MasterBarang_ID As String = "", Nama As String = "", NamaAsli As String = "", NamaLain As String = "", Grup As String = "", SubGrup As String = "", Barcode As String = ""
    Public Satuan As String = "", MinimumStok As Double = 0, MaksimumStok As Double = 0, ReTransaksiPoint As Double = 0, ToleranceSupplier As Double = 0, HargaBeli As Double = 0, HargaBeliTerakhir As Double = 0, HargaJual As Double = 0, Warna As String = "", StatusPaket As Integer = 0, StatusAktif As Integer = 0, StatusInventory As Integer = 0, StatusOpenItem As Integer = 0, StatusResep As Integer = 0, StatusJual As Integer = 0, StatusOutOfOrder As Integer = 0, StatusPosisiStok As Integer = 0
    Public Barang_ID As String = "", Jumlah As Double = 0, Gudang_ID As String = ""

    ''' <summary>
    ''' The connection is the caller's. The recordsets and the query text are reused by every query
    ''' of an instance, so each new query replaces the previous result.
    ''' </summary>
    Dim conn As ADODB.Connection
    Dim rs, rs1, rs2, rs3 As ADODB.Recordset
    Dim query As String
    ''' <summary>
    ''' Looks up by Barang_ID, with single quotes doubled for the SQL literal. Only the first
    ''' matching row is read.
    ''' </summary>
    Public Sub New(ByVal cn As ADODB.Connection, ByVal ID As String)
        conn = cn
        query = "SELECT MASTERBARANG.*, BARANG.* FROM BARANG LEFT JOIN MASTERBARANG ON BARANG.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID WHERE BARANG_ID = '" & Replace(ID, "'", "''") & "' "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            MasterBarang_ID = IP(rs.Fields("MasterBarang_ID").Value)
            Nama = IP(rs.Fields("Nama").Value)
            ' NamaAsli is a copy of the stored name here, so AddPenjualan's " *" test checks the
            ' name as it is in the database.
            NamaAsli = Nama
            NamaLain = IP(rs.Fields("NamaLain").Value)
            Grup = IP(rs.Fields("Grup").Value)
            SubGrup = IP(rs.Fields("SubGrup").Value)
            Barcode = IP(rs.Fields("Barcode").Value)
            Satuan = IP(rs.Fields("Satuan").Value)
            MinimumStok = IA(rs.Fields("MinimumStok").Value)
            MaksimumStok = IA(rs.Fields("MaksimumStok").Value)
            ReTransaksiPoint = IA(rs.Fields("ReTransaksiPoint").Value)
            ToleranceSupplier = IA(rs.Fields("ToleranceSupplier").Value)
            HargaBeli = IA(rs.Fields("HargaBeli").Value)
            HargaBeliTerakhir = IA(rs.Fields("HargaBeliTerakhir").Value)
            HargaJual = IA(rs.Fields("HargaJual").Value)
            Warna = IP(rs.Fields("Warna").Value)
            StatusPaket = IA(rs.Fields("StatusPaket").Value)
            StatusAktif = IA(rs.Fields("StatusAktif").Value)
            StatusInventory = IA(rs.Fields("StatusInventory").Value)
            StatusOpenItem = IA(rs.Fields("StatusOpenItem").Value)
            StatusResep = IA(rs.Fields("StatusResep").Value)
            StatusJual = IA(rs.Fields("StatusJual").Value)
            StatusOutOfOrder = IA(rs.Fields("StatusOutOfOrder").Value)
            StatusPosisiStok = IA(rs.Fields("StatusPosisiStok").Value)
            'Updated dec 2010
            Barang_ID = ID
            Jumlah = IA(rs.Fields("Jumlah").Value)
            Gudang_ID = IP(rs.Fields("Gudang_ID").Value)
        End If
    End Sub

    ''' <summary>
    ''' Looks up by name. A name like "Teh *Dus" gives Nama "Teh", while NamaAsli keeps the full
    ''' text for AddPenjualan's conversion test.
    ''' </summary>
    Public Sub New(ByVal Nm As String, ByVal cn As ADODB.Connection, ByVal StatusConversi As Boolean)
        conn = cn
        Nama = Nm
        NamaAsli = Nm
        Dim Satkon As String = ""

        ' The test is > 0, so a name that starts with " *" is not cut.
        If Nm.IndexOf(" *") > 0 Then
            Nama = Nama.Substring(0, Nama.IndexOf(" *"))
        End If
        If StatusConversi = True Then
            ' When Nm has no " *", IndexOf gives -1 and Substring starts at index 1.
            Satkon = Nm.Substring(Nm.IndexOf(" *") + 2)
        End If
        ' The full name, suffix included, is matched first. A conversion name finds a row only if
        ' it is stored under that exact name.
        query = "SELECT MASTERBARANG.*, BARANG.* FROM BARANG LEFT JOIN MASTERBARANG ON BARANG.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID WHERE Nama = '" & Replace(Nm, "'", "''") & "' "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            MasterBarang_ID = IP(rs.Fields("MasterBarang_ID").Value)
            NamaLain = IP(rs.Fields("NamaLain").Value)
            Grup = IP(rs.Fields("Grup").Value)
            SubGrup = IP(rs.Fields("SubGrup").Value)
            Barcode = IP(rs.Fields("Barcode").Value)
            Satuan = IP(rs.Fields("Satuan").Value)
            MinimumStok = IA(rs.Fields("MinimumStok").Value)
            MaksimumStok = IA(rs.Fields("MaksimumStok").Value)
            ReTransaksiPoint = IA(rs.Fields("ReTransaksiPoint").Value)
            ToleranceSupplier = IA(rs.Fields("ToleranceSupplier").Value)
            HargaBeli = IA(rs.Fields("HargaBeli").Value)
            HargaBeliTerakhir = IA(rs.Fields("HargaBeliTerakhir").Value)
            HargaJual = IA(rs.Fields("HargaJual").Value)
            Warna = IP(rs.Fields("Warna").Value)
            StatusPaket = IA(rs.Fields("StatusPaket").Value)
            StatusAktif = IA(rs.Fields("StatusAktif").Value)
            StatusInventory = IA(rs.Fields("StatusInventory").Value)
            StatusOpenItem = IA(rs.Fields("StatusOpenItem").Value)
            StatusResep = IA(rs.Fields("StatusResep").Value)
            StatusJual = IA(rs.Fields("StatusJual").Value)
            StatusOutOfOrder = IA(rs.Fields("StatusOutOfOrder").Value)
            StatusPosisiStok = IA(rs.Fields("StatusPosisiStok").Value)
            ' Unlike the ID constructor, Barang_ID comes from the row found.
            Barang_ID = IP(rs.Fields("Barang_ID").Value)
            Jumlah = IA(rs.Fields("Jumlah").Value)
            Gudang_ID = IP(rs.Fields("Gudang_ID").Value)
        Else
            ' Fallback for a master item that has no BARANG row yet. The search uses the name
            ' without its " *" suffix.
            query = "select * from masterbarang where nama = '" & Replace(Nama, "'", "''") & "' "
            SQLCommand(conn, rs, query)
            If Not rs.EOF Then
                MasterBarang_ID = IP(rs.Fields("MasterBarang_ID").Value)
                NamaLain = IP(rs.Fields("NamaLain").Value)
                Grup = IP(rs.Fields("Grup").Value)
                SubGrup = IP(rs.Fields("SubGrup").Value)
                Barcode = IP(rs.Fields("Barcode").Value)
                Satuan = IP(rs.Fields("Satuan").Value)
                MinimumStok = IA(rs.Fields("MinimumStok").Value)
                MaksimumStok = IA(rs.Fields("MaksimumStok").Value)
                ReTransaksiPoint = IA(rs.Fields("ReTransaksiPoint").Value)
                ToleranceSupplier = IA(rs.Fields("ToleranceSupplier").Value)
                HargaBeli = IA(rs.Fields("HargaBeli").Value)
                HargaBeliTerakhir = IA(rs.Fields("HargaBeliTerakhir").Value)
                HargaJual = IA(rs.Fields("HargaJual").Value)
                Warna = IP(rs.Fields("Warna").Value)
                StatusPaket = IA(rs.Fields("StatusPaket").Value)
                StatusAktif = IA(rs.Fields("StatusAktif").Value)
                StatusInventory = IA(rs.Fields("StatusInventory").Value)
                StatusOpenItem = IA(rs.Fields("StatusOpenItem").Value)
                StatusResep = IA(rs.Fields("StatusResep").Value)
                StatusJual = IA(rs.Fields("StatusJual").Value)
                StatusOutOfOrder = IA(rs.Fields("StatusOutOfOrder").Value)
                StatusPosisiStok = IA(rs.Fields("StatusPosisiStok").Value)
                ' A new BARANG row is created so later stock postings have a Barang_ID to update.
                ' If this master name is not found either, every field keeps its default.
                Barang_ID = Generate_ID(conn, "Barang")
                ' The positional insert depends on the column order of BARANG. Jumlah in memory
                ' stays at its default 0, matching the 0 written.
                query = "insert into barang values ('" & Barang_ID & "','" & MasterBarang_ID & "',0,'') "
                conn.Execute(query)
                'Updated dec 2011
            End If
        End If
    End Sub
    ''' <summary>
    ''' total is the quantity sold in this item's own unit. A negative total reverses the effect.
    ''' tanggal selects the monthly saldobarang bucket.
    ''' </summary>
    Sub AddPenjualan(ByVal total As Double, ByVal tanggal As Date)
        Dim TahunBulan As String

        'Added Feb 2013
        'Penyusun Dengan atau Tanpa Conversi Barang Kena Dampak Langsung
        'Namun untuk End Product, yang dikurangin adalah Resep Dengan Conversi
        'Untuk Item Resep TIdak Ada Conversi Barang
        'Berlaku Hanya Untuk Resto
        Dim objBrg, brg1, brg2 As Brg
        Dim comp As Integer


        ' Names without " *" are posted directly. Conversion names are turned into a quantity of
        ' the base item instead.
        If NamaAsli.IndexOf(" *") < 0 Then
            'Updated dec 2010
            'Tidak berlaku untuk barang conversi, yang bermasalah adalah konversinya, lebih tepat bila masalah cek di conversi
            comp = tanggal.Year
            ' Takes the last two digits of a four-digit year. Together with the padded month,
            ' March 2013 becomes "13" & "0" & "3" = "1303".
            TahunBulan = comp.ToString.Substring(2)
            If tanggal.Month < 10 Then
                TahunBulan = TahunBulan & "0"
            End If
            TahunBulan = TahunBulan & tanggal.Month
            ' Only inventory items touch saldobarang and stock. Recipe and open-item cascades
            ' below run whether or not this flag is set.
            If StatusInventory = 1 Then
                ' Updates the month's row if it exists, otherwise inserts one. Invariant culture
                ' keeps "." as the decimal separator in the SQL whatever the regional setting.
                query = "SELECT * FROM saldobarang WHERE Barang_ID='" & Barang_ID & "' AND TahunBulan='" & TahunBulan & "'"
                SQLCommand(conn, rs, query)
                If Not rs.EOF Then
                    query = "UPDATE saldobarang SET Penjualan = Penjualan + " & total.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE Barang_ID='" & Barang_ID & "' AND TahunBulan='" & TahunBulan & "'"
                Else
                    query = "INSERT INTO saldobarang(SaldoBarang_ID, Barang_ID, TahunBulan, Penjualan) VALUES(" & Generate_DetailID(conn, "saldobarang") & ",'" & Barang_ID & "','" & TahunBulan & "'," & total.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                End If
                conn.Execute(query)

                ' The stored stock and the in-memory copy both drop by total, so a later call on
                ' this same object sees the new balance.
                query = "UPDATE barang SET Jumlah = Jumlah - " & total.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE Barang_ID='" & Barang_ID & "'"
                conn.Execute(query)
                Me.Jumlah = Me.Jumlah - total
            End If
            ' Only the first resep row for this master item is used.
            If StatusResep = 1 Then
                query = "select resep_id from resep where masterbarang_id = '" & MasterBarang_ID & "' "
                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    query = "select nama, jumlah from resepdetail left join masterbarang on resepdetail.masterbarang_id = masterbarang.masterbarang_id where resep_id = '" & rs1.Fields("resep_id").Value & "' and type = 'BB' "
                    SQLCommand(conn, rs2, query)
                    ' Each BB line is posted recursively for total × its per-unit amount. Selling
                    ' 2 with jumlah 0.5 posts 1 to that ingredient. An ingredient name with " *"
                    ' goes through the conversion branch of its own call.
                    Do While Not rs2.EOF
                        objBrg = New Brg(CStr(rs2.Fields("nama").Value), conn, False)
                        objBrg.AddPenjualan(total * IA(rs2.Fields("jumlah").Value), tanggal)
                        rs2.Move(1)
                    Loop
                    'Updated Feb 2013
                    query = "select nama, jumlah from resepdetail left join masterbarang on resepdetail.masterbarang_id = masterbarang.masterbarang_id where resep_id = '" & rs1.Fields("resep_id").Value & "' and type = 'BJ' "
                    ' BJ lines are posted with the sign flipped. Selling 2 with jumlah 1 posts -2,
                    ' so that item's Penjualan falls by 2 and its stock rises by 2.
                    SQLCommand(conn, rs2, query)
                    Do While Not rs2.EOF
                        brg1 = New Brg(CStr(rs2.Fields("nama").Value), conn, False)
                        brg1.AddPenjualan(-1 * total * IA(rs2.Fields("jumlah").Value), tanggal)
                        rs2.Move(1)
                    Loop
                End If
            End If
            ' Only the first openitem row is read. Its parent is posted only when that parent's
            ' master has statusinventory = 1, for total × the openitem jumlah.
            If StatusOpenItem = 1 Then
                'Ada Resep tapi Ada Open Item
                query = "select indukbarang_id, jumlah from openitem where masterbarang_id = '" & MasterBarang_ID & "' "
                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    query = "select nama from masterbarang where masterbarang_id = '" & rs1.Fields("indukbarang_id").Value & "' " & _
                            "and statusinventory = 1 "
                    SQLCommand(conn, rs2, query)
                    If Not rs2.EOF Then
                        brg2 = New Brg(CStr(rs2.Fields("nama").Value), conn, False)
                        brg2.AddPenjualan(total * IA(rs1.Fields("jumlah").Value), tanggal)
                    End If
                End If
            End If
        Else
            'Updated Feb 2013
            'Kasus Khusus unutk Resto
            'Master dan Detail Resep Mengacu Conversi Barang (krn mengacu ke premis yang skrg), 
            'namun untuk End Product Harus Tanpa Conversi Barang
            'Khususnya End Product diasumsikan yang diproduksi menu, sehingga tanpa conversi barang 
            'Khusus Barang Retail, dengan / tanpa resep dengan jesi produksi yang mengacu ke premis awal
            'berlaku untuk Master Resto maupun Retail

            Dim Nm As String
            ' Strips the " *" suffix to reach the base item, whose call then takes the direct
            ' branch above.
            Nm = NamaAsli.Substring(0, NamaAsli.IndexOf(" *"))
            ' Finds the conversion row of the base item whose unit1 equals this item's Satuan.
            ' With no such row, nothing is posted at all.
            query = "select jumlah1, jumlah2 from conversibarang left join masterbarang on conversibarang.masterbarang_id = masterbarang.masterbarang_id where nama = '" & Replace(Nm, "'", "''") & "' and unit1 = '" & Replace(Satuan, "'", "''") & "' "
            SQLCommand(conn, rs2, query)
            If Not rs2.EOF Then
                objBrg = New Brg(Nm, conn, False)
                ' Converts the quantity as total ÷ (jumlah1 ÷ jumlah2). With jumlah1 = 1, jumlah2
                ' = 12 and total 3, this gives 3 ÷ (1/12) = 36 base units. No saldobarang row is
                ' written for the suffixed name itself.
                objBrg.AddPenjualan(total / (IA(rs2.Fields("jumlah1").Value) / IA(rs2.Fields("jumlah2").Value)), tanggal)
            End If
        End If
    End Sub
End Class
