' Loads one stock item by joining a BARANG row to its MASTERBARANG record, looked up either by
' BARANG_ID or by name, and fills the public fields from that row. When looked up by name and only
' the master exists, it creates the missing BARANG row, and for converted units it also creates a
' MASTERBARANG row. AddPenjualan books a sale into the monthly saldobarang row and lowers the
' BARANG stock. It then passes the sale on to recipe ingredients, an open item's parent, or the
' base item of a converted unit, building new Barang objects by name. A name of the form "base
' *unit" marks a converted unit.
Imports ADODB

Public Class Barang
    ''' <summary>
    ''' Every field keeps its default of "" or 0 when no matching row is found, so callers cannot
    ''' tell a missing item from an empty one by the fields alone.
    ''' </summary>
    Public MasterBarang_ID As String = ""
    Public Nama As String = ""
    ''' <summary>
    ''' NamaAsli keeps the full name, including any " *unit" suffix; AddPenjualan decides between
    ''' its two branches on it, while Nama may have the suffix removed.
    ''' </summary>
    Public NamaAsli As String = ""
    Public NamaLain As String = ""
    Public Grup As String = ""
    Public SubGrup As String = ""
    Public Barcode As String = ""
    Public Satuan As String = ""
    Public MinimumStok As Double = 0
    Public MaksimumStok As Double = 0
    Public ReTransaksiPoint As Double = 0
    Public ToleranceSupplier As Double = 0
    Public HargaBeli As Double = 0
    Public HargaBeliTerakhir As Double = 0
    Public HargaJual As Double = 0
    Public Warna As String = ""
    Public StatusPaket As Integer = 0
    Public StatusAktif As Integer = 0
    Public StatusInventory As Integer = 0
    Public StatusOpenItem As Integer = 0
    Public StatusResep As Integer = 0
    Public StatusJual As Integer = 0
    Public StatusOutOfOrder As Integer = 0
    Public StatusPosisiStok As Integer = 0
    Public Barang_ID As String = ""
    Public Jumlah As Double = 0
    Public Gudang_ID As String = ""

    ''' <summary>
    ''' Connection and recordsets are shared by the constructor and AddPenjualan of one instance;
    ''' cascaded sales use fresh Barang instances, each with its own recordsets.
    ''' </summary>
    Dim conn As ADODB.Connection
    Dim rs, rs1, rs2, rs3 As ADODB.Recordset
    Dim query As String

    ''' <summary>
    ''' Lookup by BARANG_ID; the LEFT JOIN still returns a BARANG row that has no master, leaving
    ''' the master columns empty. Only the first row is read.
    ''' </summary>
    Public Sub New(ByVal cn As ADODB.Connection, ByVal ID As String)
        Conn = cn
        query = "SELECT MASTERBARANG.*, BARANG.* FROM BARANG LEFT JOIN MASTERBARANG ON BARANG.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID WHERE BARANG_ID = '" & Replace(ID, "'", "''") & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
            MasterBarang_ID = IP(rs.Fields("MasterBarang_ID").Value)
            Nama = IP(rs.Fields("Nama").Value)
            ' No suffix parsing happens in this path, so NamaAsli simply equals the stored name.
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
            ' Barang_ID is taken from the argument and is set only when a row was found.
            Barang_ID = ID
            Jumlah = IA(rs.Fields("Jumlah").Value)
            Gudang_ID = IP(rs.Fields("Gudang_ID").Value)
        End If
    End Sub

    ''' <summary>
    ''' Lookup by name, falling back to the master record and creating rows as needed. For "Kopi
    ''' *Box", Nama becomes "Kopi" and, with StatusConversi, satuanAkhir becomes "Box".
    ''' </summary>
    Public Sub New(ByVal Nm As String, ByVal cn As ADODB.Connection, ByVal StatusConversi As Boolean)
        conn = cn
        Nama = Nm
        NamaAsli = Nm
        Dim satuanAkhir As String = ""
        ' The test is > 0, so a name that starts with " *" keeps its full text in Nama.
        If Nm.IndexOf(" *") > 0 Then Nama = Nama.Substring(0, Nama.IndexOf(" *"))
        If StatusConversi Then satuanAkhir = Nm.Substring(Nm.IndexOf(" *") + 2)
        ' The first query matches the full name, suffix included, so a converted unit is found
        ' here only once its own master record exists.
        query = "SELECT MASTERBARANG.*, BARANG.* FROM BARANG LEFT JOIN MASTERBARANG ON BARANG.MASTERBARANG_ID = MASTERBARANG.MASTERBARANG_ID WHERE Nama = '" & Replace(Nm, "'", "''") & "' "
        SQLCommand(conn, rs, query)
        If rs.EOF = False Then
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
            Barang_ID = IP(rs.Fields("Barang_ID").Value)
            Jumlah = IA(rs.Fields("Jumlah").Value)
            Gudang_ID = IP(rs.Fields("Gudang_ID").Value)
        Else
            ' Fallback: BARANG has no row under the full name, so the master is searched by the
            ' base name with the suffix removed.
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
                ' A new BARANG_ID is generated for the BARANG row inserted on either branch below.
                Barang_ID = Generate_ID(conn, "Barang")
                If Not StatusConversi Then
                    ' A plain item only needs a BARANG row linked to the existing master, with
                    ' Jumlah 0 and an empty final column.
                    query = "insert into barang values ('" & Barang_ID & "','" & MasterBarang_ID & "',0,'') "
                    conn.Execute(query)
                Else
                    ' The conversion price is looked up by base name and unit; when no row
                    ' matches, HargaJual keeps the base master's price.
                    query = "select c.harga from conversibarang c left join masterbarang on c.masterbarang_id = masterbarang.masterbarang_id where nama = '" & Replace(Nama, "'", "''") & "' and unit1 = '" & Replace(satuanAkhir, "'", "''") & "' "
                    SQLCommand(conn, rs1, query)
                    If Not rs1.EOF Then HargaJual = IA(rs1.Fields("harga").Value)
                    Satuan = satuanAkhir
                    ' A new master is created under the full suffixed name, with the unit as
                    ' Satuan. The next lookup by that name then succeeds in the first query. Stock
                    ' limits and the other prices are zeroed, and the remaining attributes are
                    ' copied from the base master.
                    MasterBarang_ID = Generate_ID(conn, "MasterBarang")
                    query = "INSERT INTO MasterBarang VALUES('" & MasterBarang_ID & "','" & Replace(Nm, "'", "''") & "','" & Replace(NamaLain, "'", "''") & "','" & Replace(Grup, "'", "''") & "','" & Replace(SubGrup, "'", "''") & "','" & Replace(Barcode, "'", "''") & "','" & Replace(satuanAkhir, "'", "''") & "',0,0,0,0,0,0," & CStr(HargaJual) & ",'" & Replace(Warna, "'", "''") & "'," & CStr(StatusPaket) & ",0," & CStr(StatusInventory) & "," & CStr(StatusOpenItem) & "," & CStr(StatusResep) & ",0,1,0)"
                    conn.Execute(query)
                    query = "insert into barang values ('" & Barang_ID & "','" & MasterBarang_ID & "',0,'') "
                    conn.Execute(query)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Books a sale of total units dated tanggal. A negative total adds stock back, which the
    ''' recipe BJ step relies on.
    ''' </summary>
    Public Sub AddPenjualan(ByVal total As Double, ByVal tanggal As Date)
        Dim tahunBulan As String

        If NamaAsli.IndexOf(" *") < 0 Then
            ' tahunBulan is two-digit year plus two-digit month; year 2031 with month 7 gives "31"
            ' & "0" & "7" = "3107".
            tahunBulan = tanggal.Year.ToString().Substring(2)
            If tanggal.Month < 10 Then tahunBulan = tahunBulan & "0"
            tahunBulan = tahunBulan & CStr(tanggal.Month)

            ' Only inventory items touch saldobarang and BARANG.Jumlah; the cascades below run
            ' either way.
            If StatusInventory = 1 Then
                query = "SELECT * FROM saldobarang WHERE Barang_ID='" & Barang_ID & "' AND TahunBulan='" & tahunBulan & "'"
                SQLCommand(conn, rs, query)
                If Not rs.EOF Then
                    ' InvariantCulture keeps a dot as the decimal separator in the SQL text,
                    ' whatever the machine's locale.
                    query = "UPDATE saldobarang SET Penjualan = Penjualan + " & total.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE Barang_ID='" & Barang_ID & "' AND TahunBulan='" & tahunBulan & "'"
                Else
                    ' No row exists yet for this item and month, so one is inserted.
                    ' Generate_DetailID's value goes in unquoted.
                    query = "INSERT INTO saldobarang(SaldoBarang_ID, Barang_ID, TahunBulan, Penjualan) VALUES(" & Generate_DetailID(conn, "saldobarang") & ",'" & Barang_ID & "','" & tahunBulan & "'," & total.ToString(System.Globalization.CultureInfo.InvariantCulture) & ")"
                End If
                conn.Execute(query)
                query = "UPDATE barang SET Jumlah = Jumlah - " & total.ToString(System.Globalization.CultureInfo.InvariantCulture) & " WHERE Barang_ID='" & Barang_ID & "'"
                conn.Execute(query)

                ' Keeps the in-memory Jumlah in step with the UPDATE just executed.
                Jumlah = Jumlah - total
            End If

            Dim Bmp As Barang
            ' For a recipe, each BB ingredient is sold at total times its jumlah, for example 2 ×
            ' 0.5 = 1. Each BJ line is booked negated, which adds stock back. Only the first resep
            ' row for the master is used.
            If StatusResep = 1 Then
                query = "select resep_id from resep where masterbarang_id = '" & MasterBarang_ID & "' "
                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    query = "select nama, jumlah from resepdetail left join masterbarang on resepdetail.masterbarang_id = masterbarang.masterbarang_id where resep_id = '" & rs1.Fields("resep_id").Value & "' and type = 'BB' "
                    SQLCommand(conn, rs2, query)
                    While Not rs2.EOF
                        ' Building by name with StatusConversi False can insert a BARANG row for
                        ' an ingredient that has only a master record.
                        Bmp = New Barang(rs2.Fields("nama").Value, conn, False)
                        Bmp.AddPenjualan(total * IA(rs2.Fields("jumlah").Value), tanggal)
                        rs2.Move(1)
                    End While
                    query = "select nama, jumlah from resepdetail left join masterbarang on resepdetail.masterbarang_id = masterbarang.masterbarang_id where resep_id = '" & rs1.Fields("resep_id").Value & "' and type = 'BJ' "
                    SQLCommand(conn, rs2, query)
                    While Not rs2.EOF
                        Bmp = New Barang(rs2.Fields("nama").Value, conn, False)
                        Bmp.AddPenjualan(-1 * total * IA(rs2.Fields("jumlah").Value), tanggal)
                        rs2.Move(1)
                    End While
                End If
            End If

            ' An open item forwards total × jumlah to its parent item, and only when that parent
            ' master has statusinventory 1. Only the first openitem row is read.
            If StatusOpenItem = 1 Then
                query = "select indukbarang_id, jumlah from openitem where masterbarang_id = '" & MasterBarang_ID & "' "
                SQLCommand(conn, rs1, query)
                If Not rs1.EOF Then
                    query = "select nama from masterbarang where masterbarang_id = '" & rs1.Fields("indukbarang_id").Value & "' " & _
                            "and statusinventory = 1 "
                    SQLCommand(conn, rs2, query)
                    If Not rs2.EOF Then
                        Bmp = New Barang(rs2.Fields("nama").Value, conn, False)
                        Bmp.AddPenjualan(total * IA(rs1.Fields("jumlah").Value), tanggal)
                    End If
                End If
            End If
        Else
            ' Converted unit: the sale is not booked on this item itself but on the base item
            ' named before " *".
            Dim AsliBrg As String

            AsliBrg = NamaAsli.Substring(0, NamaAsli.IndexOf(" *"))

            ' Satuan holds the unit that the constructor parsed from the suffix or stored on the
            ' converted master.
            query = "select jumlah1, jumlah2 from conversibarang left join masterbarang on conversibarang.masterbarang_id = masterbarang.masterbarang_id where nama = '" & Replace(AsliBrg, "'", "''") & "' and unit1 = '" & Replace(Satuan, "'", "''") & "' "
            SQLCommand(conn, rs2, query)
            If Not rs2.EOF Then
                Dim brgAsli As New Barang(AsliBrg, conn, False)
                ' The base quantity is total divided by jumlah1/jumlah2. For example, jumlah1 1,
                ' jumlah2 12 and total 3 give 3 / (1/12) = 36 base units.
                brgAsli.AddPenjualan(total / (IA(rs2.Fields("jumlah1").Value) / IA(rs2.Fields("jumlah2").Value)), tanggal)
            End If
        End If
    End Sub

End Class
