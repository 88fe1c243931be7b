' Loads, finds or creates a stock item that spans a MASTERBARANG row (the item definition and
' prices) and a BARANG row (the stock quantity), and then records purchases, returns, sales and
' refunds against it. Each constructor fills the public fields from a query keyed by a different
' combination of values, and two of them insert rows that are missing. The Add methods update the
' monthly saldobarang row first, then the Jumlah in barang, then (for purchases and refunds)
' MASTERBARANG, and finally adjust the in-memory Jumlah. All SQL goes through OpenQuery and
' ExecuteQuery, which bind text values to the ? placeholders in order, while numeric values are
' concatenated into the SQL text.
Imports ADODB

''' <summary>
''' One instance holds the state of one item. conn, rs and query are shared by every method, so each
''' call overwrites the query and recordset left by the previous one.
''' </summary>
Public Class BarangSys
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
    ''' Stock quantity taken from BARANG.JUMLAH. The Add methods change it by the same amount they
    ''' write to the database rather than reading it again.
    ''' </summary>
    Public Jumlah As Double = 0
    Public Penerimaan_ID As String = ""
    Public MinimumStok As Double = 0
    Public MaksimumStok As Double = 0
    Public ReTransaksiPoint As Double = 0
    Public ToleranceSupplier As Double = 0
    Public NilaiWarna As String = ""
    Public HargaBeli As Double = 0
    ''' <summary>
    ''' Only the fourth constructor sets this, from its Modal argument. AddPembelian writes it to
    ''' MASTERBARANG as it stands, so with the other constructors it writes 0.
    ''' </summary>
    Public HargaBeliTerakhir As Double = 0
    Public HargaJual As Double = 0
    ''' <summary>
    ''' The Status fields are integer flags. AddRetur, AddPenjualan and AddRefund compare
    ''' StatusInventory with 1, and AddPembelian and AddRefund write statusaktif = 1.
    ''' </summary>
    Public StatusPaket As Integer = 0
    Public StatusAktif As Integer = 0
    Public StatusInventory As Integer = 0
    Public StatusOpenItem As Integer = 0
    Public StatusResep As Integer = 0
    Public StatusJual As Integer = 0
    Public StatusOutOfOrder As Integer = 0
    ''' <summary>
    ''' Connection supplied by the caller and used for every command. The class never opens or
    ''' closes it.
    ''' </summary>
    Private conn As Connection
    Private rs, rs1, rs2, rs3 As Recordset
    Private query As String
    ''' <summary>
    ''' Looks up an item by MASTERBARANG_ID. The LEFT JOIN still returns the master row when it has
    ''' no BARANG row, and only the first row is read when several BARANG rows exist.
    ''' </summary>
    Sub New(ByVal cn As Connection, ByVal ID As String)
        conn = cn
        query = "SELECT MASTERBARANG.*, BARANG_ID, BARANG.JUMLAH " & _
                "FROM MASTERBARANG LEFT JOIN BARANG ON MASTERBARANG.MASTERBARANG_ID = BARANG.MASTERBARANG_ID " & _
                "WHERE MASTERBARANG.MASTERBARANG_ID = ? "
        rs = OpenQuery(query, ID)
        ' When nothing matches, every field keeps its initial value, including MasterBarang_ID.
        If Not rs.EOF Then
            MasterBarang_ID = ID
            Barang_ID = IP(rs("Barang_ID").Value)
            Nama = IP(rs("Nama").Value)
            NamaLain = IP(rs("NamaLain").Value)
            Grup = IP(rs("Grup").Value)
            SubGrup = IP(rs("SubGrup").Value)
            Barcode = IP(rs("Barcode").Value)
            Satuan = IP(rs("Satuan").Value)
            Jumlah = IA(rs("Jumlah").Value)
            MinimumStok = IA(rs("MinimumStok").Value)
            MaksimumStok = IA(rs("MaksimumStok").Value)
            ReTransaksiPoint = IA(rs("ReTransaksiPoint").Value)
            ToleranceSupplier = IA(rs("ToleranceSupplier").Value)
            HargaBeli = IA(rs("HargaBeli").Value)
            HargaJual = IA(rs("HargaJual").Value)
            StatusPaket = IA(rs("StatusPaket").Value)
            StatusAktif = IA(rs("StatusAktif").Value)
            StatusInventory = IA(rs("StatusInventory").Value)
            StatusOpenItem = IA(rs("StatusOpenItem").Value)
            StatusResep = IA(rs("StatusResep").Value)
            StatusJual = IA(rs("StatusJual").Value)
            StatusOutOfOrder = IA(rs("StatusOutOfOrder").Value)
        End If
        rs.Close()
    End Sub
    ''' <summary>
    ''' Looks up an item by BARANG_ID. The unused Double parameter exists only so this signature
    ''' differs from the (Connection, String) constructor above.
    ''' </summary>
    Sub New(ByVal cn As Connection, ByVal BarangID As String, ByVal nouse As Double)
        conn = cn
        query = "SELECT MASTERBARANG.*, BARANG_ID, BARANG.JUMLAH " & _
                "FROM MASTERBARANG LEFT JOIN BARANG ON MASTERBARANG.MASTERBARANG_ID = BARANG.MASTERBARANG_ID " & _
                "WHERE BARANG_ID = ? "
        rs = OpenQuery(query, BarangID)
        If Not rs.EOF Then
            MasterBarang_ID = IP(rs("MasterBarang_ID").Value)
            Barang_ID = IP(rs("Barang_ID").Value)
            Nama = IP(rs("Nama").Value)
            NamaLain = IP(rs("NamaLain").Value)
            Grup = IP(rs("Grup").Value)
            SubGrup = IP(rs("SubGrup").Value)
            Barcode = IP(rs("Barcode").Value)
            Satuan = IP(rs("Satuan").Value)
            Jumlah = IA(rs("Jumlah").Value)
            MinimumStok = IA(rs("MinimumStok").Value)
            MaksimumStok = IA(rs("MaksimumStok").Value)
            ReTransaksiPoint = IA(rs("ReTransaksiPoint").Value)
            ToleranceSupplier = IA(rs("ToleranceSupplier").Value)
            HargaBeli = IA(rs("HargaBeli").Value)
            HargaJual = IA(rs("HargaJual").Value)
            StatusPaket = IA(rs("StatusPaket").Value)
            StatusAktif = IA(rs("StatusAktif").Value)
            StatusInventory = IA(rs("StatusInventory").Value)
            StatusOpenItem = IA(rs("StatusOpenItem").Value)
            StatusResep = IA(rs("StatusResep").Value)
            StatusJual = IA(rs("StatusJual").Value)
            StatusOutOfOrder = IA(rs("StatusOutOfOrder").Value)
        End If
        rs.Close()
    End Sub
    ''' <summary>
    ''' Find-or-create constructor. It first looks for an existing row that matches every text value
    ''' and every status flag. If none exists, it inserts a new MASTERBARANG row and leaves
    ''' Barang_ID unset, because no BARANG row is created here.
    ''' </summary>
    Sub New(ByVal cn As Connection, ByVal Nm As String, ByVal Nml As String, ByVal Grp As String, ByVal SubGrp As String, ByVal Bc As String, ByVal Sat As String, ByVal Min As Double, ByVal Max As Double, ByVal TrxPt As Double, ByVal TlrSupp As Double, ByVal HrgJl As Double, ByVal Wrn As String, ByVal Paket As Integer, ByVal Aktif As Integer, ByVal Inv As Integer, ByVal Opn As Integer, ByVal Rsp As Integer, ByVal Jl As Integer, ByVal Order As Integer)
        conn = cn
        Nama = Nm
        NamaLain = Nml
        Grup = Grp
        SubGrup = SubGrp
        Barcode = Bc
        MinimumStok = IA(Min)
        MaksimumStok = IA(Max)
        ' The PCS default is applied before the lookup, so an empty unit matches and is stored as
        ' PCS.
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
        ' The status integers are written into the SQL text, while the six text values are bound
        ' to the ? placeholders in the order Nama, NamaLain, Grup, SubGrup, Barcode, Satuan.
        query = "SELECT TOP 1 MasterBarang.*, Barang_ID, Jumlah " & _
                "FROM MasterBarang LEFT JOIN Barang ON MasterBarang.MasterBarang_ID = Barang.MasterBarang_ID " & _
                "WHERE Nama = ? AND NamaLain = ? " & _
                "AND Grup = ? AND SubGrup = ? AND Barcode = ? " & _
                "AND Satuan = ? AND StatusPaket = " & StatusPaket & " AND StatusAktif = " & StatusAktif & " " & _
                "AND StatusInventory = " & StatusInventory & " AND StatusOpenItem = " & StatusOpenItem & " AND StatusResep = " & StatusResep & " " & _
                "AND StatusJual = " & StatusJual & " AND StatusOutOfOrder = " & StatusOutOfOrder & " "
        ' When several rows match, TOP 1 together with the descending sort returns the one with
        ' the highest MasterBarang_ID.
        query += "ORDER BY MasterBarang.MasterBarang_ID DESC "
        rs = OpenQuery(query, Nama, NamaLain, Grup, SubGrup, Barcode, Satuan)
        If Not rs.EOF Then
            MasterBarang_ID = IP(rs("MasterBarang_ID").Value)
            Barang_ID = IP(rs("Barang_ID").Value)
            Nama = IP(rs("Nama").Value)
            NamaLain = IP(rs("NamaLain").Value)
            Grup = IP(rs("Grup").Value)
            SubGrup = IP(rs("SubGrup").Value)
            Barcode = IP(rs("Barcode").Value)
            Satuan = IP(rs("Satuan").Value)
            Jumlah = IA(rs("Jumlah").Value)
            MinimumStok = IA(rs("MinimumStok").Value)
            MaksimumStok = IA(rs("MaksimumStok").Value)
            ReTransaksiPoint = IA(rs("ReTransaksiPoint").Value)
            ToleranceSupplier = IA(rs("ToleranceSupplier").Value)
            HargaBeli = IA(rs("HargaBeli").Value)
            HargaJual = IA(rs("HargaJual").Value)
            StatusPaket = IA(rs("StatusPaket").Value)
            StatusAktif = IA(rs("StatusAktif").Value)
            StatusInventory = IA(rs("StatusInventory").Value)
            StatusOpenItem = IA(rs("StatusOpenItem").Value)
            StatusResep = IA(rs("StatusResep").Value)
            StatusJual = IA(rs("StatusJual").Value)
            StatusOutOfOrder = IA(rs("StatusOutOfOrder").Value)
        Else
            ' The ID is generated before the second lookup, and the new row is only written at the
            ' INSERT further down.
            MasterBarang_ID = Generate_ID(conn, "MasterBarang")
            ' This looser match ignores NamaLain, Barcode and the flags. When it finds a row,
            ' NamaLain, the stock limits, the tolerance and the selling price are copied from that
            ' row and replace the values passed in.
            query = "SELECT TOP 1 * " & _
                    "FROM MasterBarang " & _
                    "WHERE Nama = ? " & _
                    "AND Grup = ? AND SubGrup = ? " & _
                    "AND Satuan = ? " & _
                    "ORDER BY MasterBarang_ID DESC "
            ' The first recordset must be closed before rs is reassigned. The final rs.Close below
            ' then closes this second one.
            rs.Close()
            rs = OpenQuery(query, Nama, Grup, SubGrup, Satuan)
            If Not rs.EOF Then
                NamaLain = IP(rs("NamaLain").Value)
                MinimumStok = IA(rs("MinimumStok").Value)
                MaksimumStok = IA(rs("MaksimumStok").Value)
                ReTransaksiPoint = IA(rs("ReTransaksiPoint").Value)
                ToleranceSupplier = IA(rs("ToleranceSupplier").Value)
                HargaJual = IA(rs("HargaJual").Value)
            End If
            ' A positional INSERT with no column list, so the order of values must match the
            ' table's column order. The eight ? placeholders take, in order, MasterBarang_ID,
            ' Nama, NamaLain, Grup, SubGrup, Barcode, Satuan and NilaiWarna. The numbers and flags
            ' are concatenated, and the literal zeros fill the remaining columns.
            query = "INSERT INTO MasterBarang VALUES(" & _
                    "?,?,?," & _
                    "?,?,?,?," & _
                    "" & IA(MinimumStok) & "," & IA(MaksimumStok) & "," & _
                    "" & IA(ReTransaksiPoint) & "," & IA(ToleranceSupplier) & ",0,0," & _
                    "" & IA(HargaJual) & "," & " ?, " & _
                    "" & StatusPaket & "," & StatusAktif & "," & StatusInventory & "," & _
                    "" & StatusOpenItem & "," & StatusResep & "," & StatusJual & "," & _
                    "" & StatusOutOfOrder & ",0)"
            ExecuteQuery(query, MasterBarang_ID, Nama, NamaLain, Grup, SubGrup, Barcode, Satuan, NilaiWarna)
        End If
        rs.Close()
    End Sub
    ''' <summary>
    ''' Looks up an item by name, group and unit, and records Modal as the last purchase price. It
    ''' prefers an existing BARANG row and falls back to creating one for a matching MASTERBARANG
    ''' row.
    ''' </summary>
    Sub New(ByVal cn As Connection, ByVal Nm As String, ByVal Grp As String, ByVal Sat As String, ByVal Modal As Double)
        conn = cn
        Nama = Nm
        Grup = Grp
        Satuan = Sat
        HargaBeliTerakhir = Modal
        ' The inner join only returns masters that already have a BARANG row. The sort by
        ' Barang_ID DESC picks the newest stock row.
        query = "SELECT TOP 1 MasterBarang.*, Barang_ID, Jumlah " & _
                "FROM Barang, MasterBarang " & _
                "WHERE Barang.MasterBarang_ID = MasterBarang.MasterBarang_ID AND Nama = ? " & _
                "AND Grup = ? " & _
                "AND Satuan = ? "
        query += "ORDER BY Barang_ID DESC "
        rs = OpenQuery(query, Nama, Grup, Satuan)
        If Not rs.EOF Then
            MasterBarang_ID = IP(rs("MasterBarang_ID").Value)
            Barang_ID = IP(rs("Barang_ID").Value)
            NamaLain = IP(rs("NamaLain").Value)
            Barcode = IP(rs("Barcode").Value)
            SubGrup = IP(rs("SubGrup").Value)
            Jumlah = IA(rs("Jumlah").Value)
            MinimumStok = IA(rs("MinimumStok").Value)
            MaksimumStok = IA(rs("MaksimumStok").Value)
            ReTransaksiPoint = IA(rs("ReTransaksiPoint").Value)
            ToleranceSupplier = IA(rs("ToleranceSupplier").Value)
            HargaBeli = IA(rs("HargaBeli").Value)
            HargaJual = IA(rs("HargaJual").Value)
            StatusPaket = IA(rs("StatusPaket").Value)
            StatusAktif = IA(rs("StatusAktif").Value)
            StatusInventory = IA(rs("StatusInventory").Value)
            StatusOpenItem = IA(rs("StatusOpenItem").Value)
            StatusResep = IA(rs("StatusResep").Value)
            StatusJual = IA(rs("StatusJual").Value)
        Else
            ' Runs when no stock row exists. If a matching MASTERBARANG row exists, its values are
            ' loaded and a BARANG row is created for it. If none exists, nothing is inserted and
            ' both IDs stay unset.
            query = "SELECT TOP 1 * " & _
                    "FROM MasterBarang WHERE Nama = ? " & _
                    "AND Grup = ? " & _
                    "AND Satuan = ? "
            query += "ORDER BY MasterBarang_ID DESC "
            rs1 = OpenQuery(query, Nama, Grup, Satuan)
            If Not rs1.EOF Then
                MasterBarang_ID = IP(rs1("MasterBarang_ID").Value)
                NamaLain = IP(rs1("NamaLain").Value)
                Barcode = IP(rs1("Barcode").Value)
                SubGrup = IP(rs1("SubGrup").Value)
                ' A freshly created BARANG row starts with zero stock, matching the 0 in the
                ' INSERT below.
                Jumlah = 0
                MinimumStok = IA(rs1("MinimumStok").Value)
                MaksimumStok = IA(rs1("MaksimumStok").Value)
                ReTransaksiPoint = IA(rs1("ReTransaksiPoint").Value)
                ToleranceSupplier = IA(rs1("ToleranceSupplier").Value)
                HargaBeli = IA(rs1("HargaBeli").Value)
                HargaJual = IA(rs1("HargaJual").Value)
                StatusPaket = IA(rs1("StatusPaket").Value)
                StatusAktif = IA(rs1("StatusAktif").Value)
                StatusInventory = IA(rs1("StatusInventory").Value)
                StatusOpenItem = IA(rs1("StatusOpenItem").Value)
                StatusResep = IA(rs1("StatusResep").Value)
                StatusJual = IA(rs1("StatusJual").Value)
                Barang_ID = Generate_ID(conn, "BARANG")
                ' Positional insert into BARANG: the new ID, its master ID, a quantity of 0 and an
                ' empty text column.
                query = "INSERT INTO BARANG VALUES (?,?,0,'')"
                ExecuteQuery(query, Barang_ID, MasterBarang_ID)
            End If
            rs1.Close()
        End If
        rs.Close()
    End Sub
    Public Sub Set_HargaBeli(ByVal JumlahBaru As Double, ByVal HargaBeliBaru As Double)
    End Sub
    ''' <summary>
    ''' Records a purchase of total units at unit cost mdl. Unlike the other Add methods, it runs
    ''' regardless of StatusInventory.
    ''' </summary>
    Public Sub AddPembelian(ByVal total As Double, ByVal tanggal As DateTime, ByVal mdl As Double)
        Dim TahunBulan As String
        ' The purchase price is only recalculated when a positive cost is given. The WHERE clause
        ' matches on Barcode, Nama, Grup and Satuan, so every MASTERBARANG row sharing those four
        ' values is updated.
        If mdl > 0 Then
            ' Jumlah here is still the stock before this purchase. When the old stock and the new
            ' quantity cancel out (for example -5 and 5), averaging would divide by zero, so the
            ' new cost replaces the old one.
            If Jumlah + total = 0 Then
                HargaBeli = Math.Round(mdl)
                query = "update masterbarang set hargabeli = " & Math.Round(mdl) & " where barcode = ? and nama = ? and grup = ? and satuan = ? "
            ElseIf Jumlah > 0 Then
                If HargaBeli <> 0 Then
                    ' Weighted average of old and new cost, rounded with Math.Round (ties go to
                    ' the even value). Example: 10 units at 1000 plus 5 units at 1300 gives (10000
                    ' + 6500) / 15 = 1100.
                    HargaBeli = Math.Round((HargaBeli * Jumlah + mdl * total) / (Jumlah + total))
                    query = "update masterbarang set hargabeli = " & HargaBeli & " where barcode = ? and nama = ? and grup = ? and satuan = ? "
                Else
                    HargaBeli = Math.Round(mdl)
                    query = "update masterbarang set hargabeli = " & Math.Round(mdl) & " where barcode = ? and nama = ? and grup = ? and satuan = ? "
                End If
            Else
                HargaBeli = Math.Round(mdl)
                query = "update masterbarang set hargabeli = " & Math.Round(mdl) & " where barcode = ? and nama = ? and grup = ? and satuan = ? "
            End If
            ' The new price is concatenated into the query, and only the four match values are
            ' bound.
            ExecuteQuery(query, Barcode, Nama, Grup, Satuan)
        End If
        ' Builds the period key as the last two digits of the year followed by a two-digit month.
        ' Month 3 appends "0" then "3", and month 11 appends "11" with no padding.
        TahunBulan = tanggal.Year.ToString.Substring(2)
        If tanggal.Month < 10 Then TahunBulan &= "0"
        TahunBulan &= tanggal.Month
        query = "SELECT * FROM saldobarang WHERE Barang_ID=? AND TahunBulan=?"
        rs = OpenQuery(query, Barang_ID, TahunBulan)
        ' One saldobarang row per item per period. Purchases are added to the existing row, or a
        ' new row is inserted with only the Pembelian column filled.
        If Not rs.EOF Then
            query = "UPDATE saldobarang SET Pembelian = Pembelian + " & total & " WHERE Barang_ID = ? AND TahunBulan=?"
        Else
            query = "INSERT INTO saldobarang(SaldoBarang_ID, Barang_ID, TahunBulan, Pembelian) " & _
                    "VALUES(" & Generate_DetailID(conn, "saldobarang") & ",?,?," & total & ")"
        End If
        rs.Close()
        ' Both the UPDATE and the INSERT use their ? placeholders in the order Barang_ID,
        ' TahunBulan, so a single call binds either query.
        ExecuteQuery(query, Barang_ID, TahunBulan)
        query = "UPDATE barang SET Jumlah=Jumlah + " & total & " WHERE Barang_ID=?"
        ExecuteQuery(query, Barang_ID)
        ' Reactivates the item and stores HargaBeliTerakhir. It matches on the same four values as
        ' the price update above.
        query = "update masterbarang set statusaktif = 1 , HargaBeliTerakhir = " & HargaBeliTerakhir & _
                " WHERE Barcode = ? AND Nama = ? " & _
                "AND Grup = ? AND Satuan = ? "
        ExecuteQuery(query, Barcode, Nama, Grup, Satuan)
        ' Updated last, so the averaging above used the stock from before this purchase.
        Jumlah += total
    End Sub
    ''' <summary>
    ''' Records goods returned, which lowers stock. It follows the same saldobarang steps as
    ''' AddPembelian but fills the Retur column.
    ''' </summary>
    Public Sub AddRetur(ByVal total As Double, ByVal tanggal As DateTime)
        Dim TahunBulan As String
        ' Items that are not stock-tracked are skipped entirely, so neither the monthly totals nor
        ' the quantity change.
        If StatusInventory <> 1 Then Exit Sub
        TahunBulan = tanggal.Year.ToString.Substring(2)
        If tanggal.Month < 10 Then TahunBulan &= "0"
        TahunBulan &= tanggal.Month
        query = "SELECT * FROM saldobarang WHERE Barang_ID = ? AND TahunBulan=?"
        rs = OpenQuery(query, Barang_ID, TahunBulan)
        If Not rs.EOF Then
            query = "UPDATE saldobarang SET Retur = Retur + " & total & " WHERE Barang_ID=? AND TahunBulan=?"
        Else
            query = "INSERT INTO saldobarang(SaldoBarang_ID, Barang_ID, TahunBulan, Retur) " & _
                    "VALUES(" & Generate_DetailID(conn, "saldobarang") & ",?,?," & total & ")"
        End If
        rs.Close()
        ExecuteQuery(query, Barang_ID, TahunBulan)
        ' The quantity is concatenated into the SQL. A negative total therefore raises the stock
        ' instead of lowering it.
        query = "UPDATE barang SET Jumlah = Jumlah - " & total & " WHERE Barang_ID=?"
        ExecuteQuery(query, Barang_ID)
        Jumlah -= total
    End Sub
    ''' <summary>
    ''' Records a sale: it adds to the period's Penjualan total and lowers stock by the same amount.
    ''' </summary>
    Public Sub AddPenjualan(ByVal total As Double, ByVal tanggal As DateTime)
        Dim TahunBulan As String
        ' As in AddRetur, nothing is recorded unless StatusInventory is 1.
        If StatusInventory <> 1 Then Exit Sub
        TahunBulan = tanggal.Year.ToString.Substring(2)
        If tanggal.Month < 10 Then TahunBulan &= "0"
        TahunBulan &= tanggal.Month
        query = "SELECT * FROM saldobarang WHERE Barang_ID=? AND TahunBulan=?"
        rs = OpenQuery(query, Barang_ID, TahunBulan)
        If Not rs.EOF Then
            query = "UPDATE saldobarang SET Penjualan = Penjualan + " & total & " WHERE Barang_ID=? AND TahunBulan=?"
        Else
            query = "INSERT INTO saldobarang(SaldoBarang_ID, Barang_ID, TahunBulan, Penjualan) " & _
                    "VALUES(" & Generate_DetailID(conn, "saldobarang") & ",?,?," & total & ")"
        End If
        rs.Close()
        ExecuteQuery(query, Barang_ID, TahunBulan)
        query = "UPDATE barang SET Jumlah = Jumlah - " & total & " WHERE Barang_ID=?"
        ExecuteQuery(query, Barang_ID)
        Jumlah -= total
    End Sub
    ''' <summary>
    ''' Records a refund: it adds to the period's Refund total, restores the stock and reactivates
    ''' the item, again only when StatusInventory is 1.
    ''' </summary>
    Public Sub AddRefund(ByVal total As Double, ByVal tanggal As DateTime)
        Dim TahunBulan As String
        If StatusInventory <> 1 Then Exit Sub
        TahunBulan = tanggal.Year.ToString.Substring(2)
        If tanggal.Month < 10 Then TahunBulan &= "0"
        TahunBulan &= tanggal.Month
        query = "SELECT * FROM saldobarang WHERE Barang_ID = ? AND TahunBulan=?"
        rs = OpenQuery(query, Barang_ID, TahunBulan)
        If Not rs.EOF Then
            query = "UPDATE saldobarang SET Refund = Refund + " & total & " WHERE Barang_ID=? AND TahunBulan=?"
        Else
            query = "INSERT INTO saldobarang(SaldoBarang_ID, Barang_ID, TahunBulan, Refund) " & _
                    " VALUES(" & Generate_DetailID(conn, "saldobarang") & ",?,?," & total & ")"
        End If
        rs.Close()
        ExecuteQuery(query, Barang_ID, TahunBulan)
        query = "UPDATE barang SET Jumlah = Jumlah + " & total & " WHERE Barang_ID=?"
        ExecuteQuery(query, Barang_ID)
        ' Like the purchase update, this matches every MASTERBARANG row with the same Barcode,
        ' Nama, Grup and Satuan.
        query = "update masterbarang set statusaktif = 1 WHERE Barcode = ? " & _
                "AND Nama = ? AND Grup = ? AND Satuan = ? "
        ExecuteQuery(query, Barcode, Nama, Grup, Satuan)
        Jumlah += total
    End Sub
    ''' <summary>
    ''' Returns an open, read-only static recordset for a parameterised query. Callers test EOF and
    ''' must Close it themselves.
    ''' </summary>
    Private Function OpenQuery(ByVal sql As String, ByVal ParamArray values() As String) As Recordset
        Dim result As New Recordset
        ' A client-side cursor fetches the results to the client. Combined with the static,
        ' read-only options, the rows can only be read, not edited through the recordset.
        result.CursorLocation = CursorLocationEnum.adUseClient
        result.Open(BuildCommand(sql, values), , CursorTypeEnum.adOpenStatic, LockTypeEnum.adLockReadOnly)
        Return result
    End Function
    ''' <summary>
    ''' Runs a parameterised statement without returning rows. Values are bound exactly as in
    ''' OpenQuery.
    ''' </summary>
    Private Sub ExecuteQuery(ByVal sql As String, ByVal ParamArray values() As String)
        BuildCommand(sql, values).Execute()
    End Sub
    ''' <summary>
    ''' Creates a text command on the shared connection, with one input parameter per value in
    ''' order. The number of values must match the number of ? marks in the SQL.
    ''' </summary>
    Private Function BuildCommand(ByVal sql As String, ByVal values() As String) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conn
        cmd.CommandType = CommandTypeEnum.adCmdText
        cmd.CommandText = sql
        For Each value As String In values
            ' A Nothing value is bound as an empty string.
            Dim text As String = If(value, "")
            ' Every parameter is declared as a Unicode string. Math.Max keeps the declared size at
            ' least 1, so an empty value still gets a positive length.
            cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, text.Length), text))
        Next
        Return cmd
    End Function

End Class
