''' <summary>
''' Loads or creates a stock item from the MasterBarang and Barang tables, and keeps its stock
''' quantity and monthly totals in step as purchases and sales are recorded. Each constructor fills
''' the public fields from one row found by ID, by exact attributes or by name and group; two of
''' them insert a MasterBarang or Barang row when no match exists. AddPembelian and AddPenjualan
''' then use MasterBarang_ID, Barang_ID, UnitHitungan and StatusInventory from that constructor.
''' They convert the quantity into the base unit, add it to the saldobarang row for the month, and
''' change Barang.Jumlah both in the database and in this object.
''' </summary>
Public Class Barang
    Public Barang_ID As String = ""
    Public MasterBarang_ID As String = ""
    Public OpenItem_ID As String = ""
    Public Item As String = ""
    Public Nama As String = ""
    Public NamaLain As String = ""
    Public Grup As String = ""
    Public SubGrup As String = ""
    Public Barcode As String = ""
    Public Satuan As String = ""
    ''' <summary>
    ''' Stock on hand read from Barang.JUMLAH; AddPembelian and AddPenjualan change it by the same
    ''' amount they write to the database.
    ''' </summary>
    Public Jumlah As Double = 0
    Public Penerimaan_ID As String = ""
    Public MinimumStok As Double = 0
    Public MaksimumStok As Double = 0
    Public ReTransaksiPoint As Double = 0
    Public ToleranceSupplier As Double = 0
    Public NilaiWarna As String = ""
    Public HargaBeli As Double = 0
    Public HargaBeliTerakhir As Double = 0
    Public HargaJual As Double = 0
	''' <summary>
	''' The status flags are Integers, and the SQL built below inserts them without quotes, so they
	''' compare and store as numbers.
	''' </summary>
	Public StatusPaket As Integer = 0
	Public StatusAktif As Integer = 0
	Public StatusInventory As Integer = 0
	Public StatusOpenItem As Integer = 0
	Public StatusResep As Integer = 0
    Public StatusJual As Integer = 0
    Public StatusOutOfOrder As Integer = 0
    Public StatusPosisiStok As Integer = 0
    ''' <summary>
    ''' Holds a unit name other than Satuan when set by the name-and-group constructor; an empty
    ''' value makes both Add methods skip unit conversion.
    ''' </summary>
    Public UnitHitungan As String = ""
    ''' <summary>
    ''' The connection and recordsets are kept in fields, so the Add methods reuse the connection
    ''' given to the constructor and overwrite whatever rs or rs2 held before.
    ''' </summary>
    Private conn As ADODB.Connection
    Private rs As ADODB.Recordset
    Private rs1 As ADODB.Recordset
    Private rs2 As ADODB.Recordset
    Private rs3 As ADODB.Recordset
    Private query As String

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a quoted SQL literal, e.g. O'Brien
    ''' becomes O''Brien; every string put into the queries below passes through here.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Loads by MasterBarang_ID; fields keep their defaults when no row matches, and
    ''' MasterBarang_ID is set from the argument only on a match.
    ''' </summary>
    Sub New(ByVal cn As ADODB.Connection, ByVal ID As String)
        conn = cn

        ' LEFT JOIN keeps a master row that has no Barang row yet, and if several Barang rows
        ' exist only the first one returned is read.
        query = "SELECT MASTERBARANG.*, BARANG_ID, BARANG.JUMLAH FROM MASTERBARANG LEFT JOIN BARANG ON MASTERBARANG.MASTERBARANG_ID = BARANG.MASTERBARANG_ID WHERE MASTERBARANG.MASTERBARANG_ID = '" & SqlText(ID) & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            MasterBarang_ID = ID
            Barang_ID = IP(rs.Fields("Barang_ID").Value)
            Nama = IP(rs.Fields("Nama").Value)
            NamaLain = IP(rs.Fields("NamaLain").Value)
            Grup = IP(rs.Fields("Grup").Value)
            SubGrup = IP(rs.Fields("SubGrup").Value)
            Barcode = IP(rs.Fields("Barcode").Value)
            Satuan = IP(rs.Fields("Satuan").Value)
            Jumlah = IA(rs.Fields("Jumlah").Value)
            MinimumStok = IA(rs.Fields("MinimumStok").Value)
            MaksimumStok = IA(rs.Fields("MaksimumStok").Value)
            ReTransaksiPoint = IA(rs.Fields("ReTransaksiPoint").Value)
            ToleranceSupplier = IA(rs.Fields("ToleranceSupplier").Value)
            HargaBeli = IA(rs.Fields("HargaBeli").Value)
            HargaJual = IA(rs.Fields("HargaJual").Value)
            StatusPaket = IA(rs.Fields("StatusPaket").Value)
            StatusAktif = IA(rs.Fields("StatusAktif").Value)
            StatusInventory = IA(rs.Fields("StatusInventory").Value)
            StatusOpenItem = IA(rs.Fields("StatusOpenItem").Value)
            StatusResep = IA(rs.Fields("StatusResep").Value)
            StatusJual = IA(rs.Fields("StatusJual").Value)
            StatusOutOfOrder = IA(rs.Fields("StatusOutOfOrder").Value)
            StatusPosisiStok = IA(rs.Fields("StatusPosisiStok").Value)

        End If

    End Sub

    ''' <summary>
    ''' The unused Double parameter exists only to give this overload a different signature from the
    ''' MasterBarang_ID constructor, since both otherwise take a connection and one String.
    ''' </summary>
    Public Sub New(ByVal cn As ADODB.Connection, ByVal BarangID As String, ByVal nouse As Double)
        conn = cn
        ' Filters on BARANG_ID, so a match always has a Barang row, and MasterBarang_ID is read
        ' from that row rather than passed in.
        query = "SELECT MASTERBARANG.*, BARANG_ID, BARANG.JUMLAH FROM MASTERBARANG LEFT JOIN BARANG ON MASTERBARANG.MASTERBARANG_ID = BARANG.MASTERBARANG_ID WHERE BARANG_ID = '" & SqlText(BarangID) & "' "
        SQLCommand(cn, rs, query)
        If rs.EOF = False Then
            MasterBarang_ID = IP(rs.Fields("MasterBarang_ID").Value)
            Barang_ID = IP(rs.Fields("Barang_ID").Value)
            Nama = IP(rs.Fields("Nama").Value)
            NamaLain = IP(rs.Fields("NamaLain").Value)
            Grup = IP(rs.Fields("Grup").Value)
            SubGrup = IP(rs.Fields("SubGrup").Value)
            Barcode = IP(rs.Fields("Barcode").Value)
            Satuan = IP(rs.Fields("Satuan").Value)
            Jumlah = IA(rs.Fields("Jumlah").Value)
            MinimumStok = IA(rs.Fields("MinimumStok").Value)
            MaksimumStok = IA(rs.Fields("MaksimumStok").Value)
            ReTransaksiPoint = IA(rs.Fields("ReTransaksiPoint").Value)
            ToleranceSupplier = IA(rs.Fields("ToleranceSupplier").Value)
            HargaBeli = IA(rs.Fields("HargaBeli").Value)
            HargaJual = IA(rs.Fields("HargaJual").Value)
            StatusPaket = IA(rs.Fields("StatusPaket").Value)
            StatusAktif = IA(rs.Fields("StatusAktif").Value)
            StatusInventory = IA(rs.Fields("StatusInventory").Value)
            StatusOpenItem = IA(rs.Fields("StatusOpenItem").Value)
            StatusResep = IA(rs.Fields("StatusResep").Value)
            StatusJual = IA(rs.Fields("StatusJual").Value)
            StatusOutOfOrder = IA(rs.Fields("StatusOutOfOrder").Value)
            StatusPosisiStok = IA(rs.Fields("StatusPosisiStok").Value)
        End If
    End Sub

    ''' <summary>
    ''' Finds or creates a MasterBarang row from the given attributes; it does not create a Barang
    ''' row, so Barang_ID stays empty when a new master row is inserted.
    ''' </summary>
    Public Sub New(ByVal cn As ADODB.Connection, ByVal Nm As String, ByVal Nml As String, ByVal Grp As String, ByVal SubGrp As String, ByVal Bc As String, ByVal Sat As String, ByVal Min As Double, ByVal Max As Double, ByVal TrxPt As Double, ByVal TlrSupp As Double, ByVal HrgJl As Double, ByVal Wrn As String, ByVal Paket As Integer, ByVal Aktif As Integer, ByVal Inv As Integer, ByVal Opn As Integer, ByVal Rsp As Integer, ByVal Jl As Integer, ByVal Order As Integer, ByVal PosisiStok As Integer)
        conn = cn
        Nama = Nm
        NamaLain = Nml
        Grup = Grp
        SubGrup = SubGrp
        Barcode = Bc
        MinimumStok = IA(Min)
        MaksimumStok = IA(Max)
        ' An empty unit becomes PCS before the lookup, so the query and any insert both use PCS.
        If Sat <> "" Then
            Satuan = Sat
        Else
            Satuan = "PCS"
        End If
        ReTransaksiPoint = IA(TrxPt)
        NilaiWarna = Wrn
        ToleranceSupplier = IA(TlrSupp)
        HargaJual = IA(HrgJl)
        StatusAktif = Aktif
        StatusPaket = Paket
        StatusInventory = Inv
        StatusOpenItem = Opn
        StatusResep = Rsp
        StatusJual = Jl
        StatusOutOfOrder = Order
        StatusPosisiStok = PosisiStok

        ' Exact match on the text fields and all eight flags; the thresholds and prices from the
        ' caller are not part of the match.
        query = "SELECT TOP 1 MasterBarang.*, Barang_ID, Jumlah FROM MasterBarang LEFT JOIN Barang ON MasterBarang.MasterBarang_ID = Barang.MasterBarang_ID WHERE Nama = '" & SqlText(Nama) & "' AND NamaLain = '" & SqlText(NamaLain) & "' AND Grup = '" & SqlText(Grup) & "' AND SubGrup = '" & SqlText(SubGrup) & "' AND Barcode = '" & SqlText(Barcode) & "' AND Satuan = '" & SqlText(Satuan) & "' AND StatusPaket = " & StatusPaket & " AND StatusAktif = " & StatusAktif & " AND StatusInventory = " & StatusInventory & " AND StatusOpenItem = " & StatusOpenItem & " AND StatusResep = " & StatusResep & " AND StatusJual = " & StatusJual & " AND StatusOutOfOrder = " & StatusOutOfOrder & " AND StatusPosisiStok = " & StatusPosisiStok & " "
        ' With more than one identical row, the highest MasterBarang_ID wins.
        query += "ORDER BY MasterBarang.MasterBarang_ID DESC "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            MasterBarang_ID = IP(rs.Fields("MasterBarang_ID").Value)
            Barang_ID = IP(rs.Fields("Barang_ID").Value)
            Nama = IP(rs.Fields("Nama").Value)
            NamaLain = IP(rs.Fields("NamaLain").Value)
            Grup = IP(rs.Fields("Grup").Value)
            SubGrup = IP(rs.Fields("SubGrup").Value)
            Barcode = IP(rs.Fields("Barcode").Value)
            Satuan = IP(rs.Fields("Satuan").Value)
            Jumlah = IA(rs.Fields("Jumlah").Value)
            MinimumStok = IA(rs.Fields("MinimumStok").Value)
            MaksimumStok = IA(rs.Fields("MaksimumStok").Value)
            ReTransaksiPoint = IA(rs.Fields("ReTransaksiPoint").Value)
            ToleranceSupplier = IA(rs.Fields("ToleranceSupplier").Value)
            HargaBeli = IA(rs.Fields("HargaBeli").Value)
            HargaJual = IA(rs.Fields("HargaJual").Value)
            StatusPaket = IA(rs.Fields("StatusPaket").Value)
            StatusAktif = IA(rs.Fields("StatusAktif").Value)
            StatusInventory = IA(rs.Fields("StatusInventory").Value)
            StatusOpenItem = IA(rs.Fields("StatusOpenItem").Value)
            StatusResep = IA(rs.Fields("StatusResep").Value)
            StatusJual = IA(rs.Fields("StatusJual").Value)
            StatusOutOfOrder = IA(rs.Fields("StatusOutOfOrder").Value)
            StatusPosisiStok = IA(rs.Fields("StatusPosisiStok").Value)
            ' An exact match is reused as is and nothing is inserted.
            Exit Sub
        Else
            ' The new ID is taken before the looser lookup, so the copied values below never
            ' replace it.
            MasterBarang_ID = Generate_ID(conn, "MasterBarang")
            ' A looser match on name, group, subgroup and unit; when found, its NamaLain, stock
            ' thresholds and HargaJual replace the caller's values for the new row, while barcode,
            ' colour and flags stay as given.
            query = "SELECT TOP 1 * FROM MasterBarang WHERE Nama = '" & SqlText(Nama) & "' AND Grup = '" & SqlText(Grup) & "' AND SubGrup = '" & SqlText(SubGrup) & "' AND Satuan = '" & SqlText(Satuan) & "' ORDER BY MasterBarang_ID DESC "
            SQLCommand(conn, rs, query)
            If rs.EOF = False Then
                NamaLain = IP(rs.Fields("NamaLain").Value)
                MinimumStok = IA(rs.Fields("MinimumStok").Value)
                MaksimumStok = IA(rs.Fields("MaksimumStok").Value)
                ReTransaksiPoint = IA(rs.Fields("ReTransaksiPoint").Value)
                ToleranceSupplier = IA(rs.Fields("ToleranceSupplier").Value)
                HargaJual = IA(rs.Fields("HargaJual").Value)
            End If
        End If


        ' Positional insert, so the value order must follow the MasterBarang column order; two
        ' literal zeros sit between ToleranceSupplier and HargaJual, and numbers are written
        ' through IA.
        query = "INSERT INTO MasterBarang VALUES('" & SqlText(MasterBarang_ID) & "','" & SqlText(Nama) & "','" & SqlText(NamaLain) & "','" & SqlText(Grup) & "','" & SqlText(SubGrup) & "','" & SqlText(Barcode) & "','" & SqlText(Satuan) & "'," & IA(MinimumStok) & "," & IA(MaksimumStok) & "," & IA(ReTransaksiPoint) & "," & IA(ToleranceSupplier) & ",0,0," & IA(HargaJual) & ", '" & SqlText(NilaiWarna) & "', " & StatusPaket & "," & StatusAktif & "," & StatusInventory & "," & StatusOpenItem & "," & StatusResep & "," & StatusJual & "," & StatusOutOfOrder & "," & StatusPosisiStok & ")"
        cn.Execute(query)
    End Sub


    ''' <summary>
    ''' Finds an item by name and group for a transaction in unit Sat at cost Modal, and creates a
    ''' Barang row for an existing master that has none; if neither table matches, nothing is
    ''' inserted and both IDs stay empty.
    ''' </summary>
    Public Sub New(ByVal cn As ADODB.Connection, ByVal Nm As String, ByVal Grp As String, ByVal Sat As String, ByVal Modal As Double)
        conn = cn

        Nama = Nm
        Grup = Grp
        HargaBeliTerakhir = Modal
        UnitHitungan = Sat 'Conversi Helper
        ' The inner join only finds masters that already have a Barang row; the highest Barang_ID
        ' is taken when several exist.
        query = "SELECT TOP 1 MasterBarang.*, Barang_ID, Jumlah FROM Barang, MasterBarang WHERE Barang.MasterBarang_ID = MasterBarang.MasterBarang_ID AND Nama = '" & SqlText(Nama) & "' AND Grup = '" & SqlText(Grup) & "' ORDER BY Barang_ID DESC "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            MasterBarang_ID = IP(rs.Fields("MasterBarang_ID").Value)
            Barang_ID = IP(rs.Fields("Barang_ID").Value)
            NamaLain = IP(rs.Fields("NamaLain").Value)
            Barcode = IP(rs.Fields("Barcode").Value)
            SubGrup = IP(rs.Fields("SubGrup").Value)
            Jumlah = IA(rs.Fields("Jumlah").Value)
            MinimumStok = IA(rs.Fields("MinimumStok").Value)
            MaksimumStok = IA(rs.Fields("MaksimumStok").Value)
            ReTransaksiPoint = IA(rs.Fields("ReTransaksiPoint").Value)
            ToleranceSupplier = IA(rs.Fields("ToleranceSupplier").Value)
            HargaBeli = IA(rs.Fields("HargaBeli").Value)
            HargaJual = IA(rs.Fields("HargaJual").Value)
            StatusPaket = IA(rs.Fields("StatusPaket").Value)
            StatusAktif = IA(rs.Fields("StatusAktif").Value)
            StatusInventory = IA(rs.Fields("StatusInventory").Value)
            StatusOpenItem = IA(rs.Fields("StatusOpenItem").Value)
            StatusResep = IA(rs.Fields("StatusResep").Value)
            StatusJual = IA(rs.Fields("StatusJual").Value)
            Satuan = IP(rs.Fields("Satuan").Value)
            ' When the transaction unit equals the base unit, UnitHitungan is cleared so no
            ' conversion lookup happens later.
            If UnitHitungan = Satuan Then
                UnitHitungan = ""
            End If
        Else
            ' Fallback for a master with no Barang row; StatusOutOfOrder and StatusPosisiStok are
            ' not read in either branch of this constructor and keep their default of 0.
            query = "SELECT TOP 1 * FROM MasterBarang WHERE Nama = '" & SqlText(Nama) & "' AND Grup = '" & SqlText(Grup) & "' ORDER BY MasterBarang_ID DESC "
            SQLCommand(conn, rs1, query)
            If rs1.EOF = False Then
                MasterBarang_ID = IP(rs1.Fields("MasterBarang_ID").Value)
                NamaLain = IP(rs1.Fields("NamaLain").Value)
                Barcode = IP(rs1.Fields("Barcode").Value)
                SubGrup = IP(rs1.Fields("SubGrup").Value)
                ' The Barang row created below starts at quantity 0, so the in-memory stock
                ' matches it.
                Jumlah = 0
                MinimumStok = IA(rs1.Fields("MinimumStok").Value)
                MaksimumStok = IA(rs1.Fields("MaksimumStok").Value)
                ReTransaksiPoint = IA(rs1.Fields("ReTransaksiPoint").Value)
                ToleranceSupplier = IA(rs1.Fields("ToleranceSupplier").Value)
                HargaBeli = IA(rs1.Fields("HargaBeli").Value)
                HargaJual = IA(rs1.Fields("HargaJual").Value)

                StatusPaket = IA(rs1.Fields("StatusPaket").Value)
                StatusAktif = IA(rs1.Fields("StatusAktif").Value)
                StatusInventory = IA(rs1.Fields("StatusInventory").Value)
                StatusOpenItem = IA(rs1.Fields("StatusOpenItem").Value)
                StatusResep = IA(rs1.Fields("StatusResep").Value)
                StatusJual = IA(rs1.Fields("StatusJual").Value)

                Satuan = IP(rs1.Fields("Satuan").Value)
                If UnitHitungan = Satuan Then
                    UnitHitungan = ""
                End If
                ' A new Barang row links to the found master, which lets the Add methods update
                ' stock by Barang_ID.
                Barang_ID = Generate_ID(conn, "BARANG")
                query = "INSERT INTO BARANG VALUES ('" & SqlText(Barang_ID) & "','" & SqlText(MasterBarang_ID) & "',0,'')"
                cn.Execute(query)
            End If
        End If
    End Sub

    Sub Set_HargaBeli(ByVal JumlahBaru As Double, ByVal HargaBeliBaru As Double)

    End Sub

    ''' <summary>
    ''' Records a purchase of total units on date tanggal; no StatusInventory check is made here,
    ''' unlike AddPenjualan.
    ''' </summary>
    Public Sub AddPembelian(ByVal total As Double, ByVal tanggal As Date)
        Dim tempTahunBulan As String
        Dim unit As Double = total

        ' Looks up a conversion row for this master whose unit1 is the transaction unit; without
        ' one, total is used unchanged.
        If UnitHitungan <> "" Then 'mengecek unit lain
            query = "select jumlah1, jumlah2 from conversibarang where masterbarang_id = '" & SqlText(MasterBarang_ID) & "' and unit1 = '" & SqlText(UnitHitungan) & "' "
            SQLCommand(conn, rs2, query)
            If Not rs2.EOF Then
                ' Divides by jumlah1/jumlah2, e.g. jumlah1 = 12, jumlah2 = 1 and total = 24 gives
                ' 24 / (12 / 1) = 2 base units.
                unit = total / (IA(rs2.Fields("jumlah1").Value) / IA(rs2.Fields("jumlah2").Value))
            End If
        End If

        ' Builds a four-character year-month key from the last two year digits and a zero-padded
        ' month, e.g. March 2024 gives 2403 and November 2024 gives 2411.
        tempTahunBulan = tanggal.Year.ToString.Substring(2)
        If tanggal.Month < 10 Then
            tempTahunBulan &= "0"
        End If
        tempTahunBulan &= tanggal.Month

        ' One saldobarang row per item per month; an existing row is incremented, otherwise a new
        ' row starts with this purchase.
        query = "SELECT * FROM saldobarang WHERE Barang_ID='" & SqlText(Barang_ID) & "' AND TahunBulan='" & tempTahunBulan & "'"
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            query = "UPDATE saldobarang SET Pembelian = Pembelian + " & unit.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE Barang_ID = '" & SqlText(Barang_ID) & "' AND TahunBulan='" & tempTahunBulan & "'"
        Else
            query = "INSERT INTO saldobarang(SaldoBarang_ID, Barang_ID, TahunBulan, Pembelian) VALUES(" & Generate_DetailID(conn, "saldobarang") & ",'" & SqlText(Barang_ID) & "','" & tempTahunBulan & "'," & unit.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
        End If
        ' The monthly total is written before the stock change; the two statements run separately,
        ' each on its own.
        conn.Execute(query)

        ' InvariantCulture keeps a point as the decimal separator in the SQL whatever the machine
        ' locale, e.g. 2.5 rather than 2,5.
        query = "UPDATE barang SET Jumlah=Jumlah + " & unit.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE Barang_ID='" & SqlText(Barang_ID) & "'"
        conn.Execute(query)
        ' Keeps the in-memory stock equal to what was just added in the database, without reading
        ' it back.
        Jumlah += unit
    End Sub

    Public Sub AddPenjualan(ByVal total As Double, ByVal tanggal As Date)
        ' Only items with StatusInventory equal to 1 record sales; for any other value the method
        ' returns before touching the database.
        If StatusInventory <> 1 Then
            Exit Sub
        End If

        Dim tempTahunBulan As String
        Dim unit As Double = total

        ' Same conversion as in AddPembelian: the sold amount is divided by jumlah1/jumlah2 when
        ' the transaction unit has a conversion row.
        If UnitHitungan <> "" Then 'mengecek unit lain
            query = "select jumlah1, jumlah2 from conversibarang where masterbarang_id = '" & SqlText(MasterBarang_ID) & "' and unit1 = '" & SqlText(UnitHitungan) & "' "
            SQLCommand(conn, rs2, query)
            If Not rs2.EOF Then
                unit = total / (IA(rs2.Fields("jumlah1").Value) / IA(rs2.Fields("jumlah2").Value))
            End If
        End If


        ' Same year-month key as in AddPembelian, so purchases and sales of one month land on the
        ' same saldobarang row.
        tempTahunBulan = tanggal.Year.ToString.Substring(2)
        If tanggal.Month < 10 Then
            tempTahunBulan &= "0"
        End If
        tempTahunBulan &= tanggal.Month

        query = "SELECT * FROM saldobarang WHERE Barang_ID='" & SqlText(Barang_ID) & "' AND TahunBulan='" & tempTahunBulan & "'"
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            query = "UPDATE saldobarang SET Penjualan = Penjualan + " & unit.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE Barang_ID='" & SqlText(Barang_ID) & "' AND TahunBulan='" & tempTahunBulan & "'"
        Else
            ' A new month row gets only Penjualan set; the other columns are left to the table's
            ' defaults.
            query = "INSERT INTO saldobarang(SaldoBarang_ID, Barang_ID, TahunBulan, Penjualan) VALUES(" & Generate_DetailID(conn, "saldobarang") & ",'" & SqlText(Barang_ID) & "','" & tempTahunBulan & "'," & unit.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
        End If
        conn.Execute(query)

        ' Stock is reduced by the converted amount, with no lower bound, so a sale larger than
        ' Jumlah leaves a negative quantity.
        query = "UPDATE barang SET Jumlah = Jumlah - " & unit.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE Barang_ID='" & SqlText(Barang_ID) & "'"
        conn.Execute(query)
        Jumlah -= unit
    End Sub
End Class
