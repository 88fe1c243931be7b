' Writes the sales of a date range into a workbook opened through Jet's Excel provider, sheets SLPOSA
' (sold lines), SLPOSB (payments) and SLPOSC (groups), and the same rows into the SLPOS* tables of
' the database. Used by VelteVan's end-of-day mail (SendExcel) and NorroRel's FormSynchron.
Imports System.IO

Module ModulExcelSend

    ''' <summary>
    ''' Writes today's sales into fileName in the current directory, for the end-of-day mail.
    ''' </summary>
    Public Sub SendExcel(ByVal conn As ADODB.Connection, ByVal fileName As String)
        ' An old workbook of the same name is deleted first, because Create_Sheets issues CREATE
        ' TABLE for each sheet and those sheets would already exist in it. Dir returns an empty
        ' string when nothing matches, and both the check and Kill resolve fileName against the
        ' current directory.
        If Dir(Directory.GetCurrentDirectory() & "\" & fileName) <> "" Then Kill(fileName)
        Dim conX As New ADODB.Connection
        ' The Data Source is the bare fileName, so Jet opens the same file in the current
        ' directory that the check above looked at.
        conX.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Extended Properties=Excel 8.0;" & _
            "Data Source=" & fileName
        conX.Open()
        ' The sheets have to exist before Kirim_Data inserts into them, so this order matters;
        ' both range ends are today's date, so only one day is sent.
        Create_Sheets(conX)
        Kirim_Data(conn, conX, Now.Date, Now.Date)
        ' Closing the connection writes the workbook.
        conX.Close()
    End Sub

    ''' <summary>
    ''' Creates the three sheets in a new workbook.
    ''' </summary>
    Public Sub Create_Sheets(ByVal conX As ADODB.Connection)
        Dim query As String

        'CREATE CASHIER TABLE
        query = "CREATE TABLE SLPOSA (" & vbTab & "StoreCode" & vbTab & vbTab & "memo, TransDate" & vbTab & vbTab & "memo, " & _
            "ProdCode" & vbTab & vbTab & "memo, CatName" & vbTab & vbTab & "memo, " & _
            "TransQty" & vbTab & vbTab & "Double, TransBruto" & vbTab & "Double, " & _
            "DiscPrice" & vbTab & vbTab & "Double, FgSls" & vbTab & vbTab & vbTab & "memo, " & _
            "SalesNo" & vbTab & vbTab & "memo, Covers" & vbTab & vbTab & "Double, " & _
            "FOCType" & vbTab & vbTab & "Double, ReceiptNo" & vbTab & vbTab & "memo, " & _
            "POSID" & vbTab & vbTab & vbTab & "memo, TableNo" & vbTab & vbTab & "memo, " & _
            "TransSeq" & vbTab & vbTab & "Double, [Group]" & vbTab & "    memo, " & _
            "Department    memo " & _
            ") "
        ' Kirim_Data inserts with VALUES and no column list, so its statements depend on this
        ' order of 17 columns. Group is bracketed because it is a reserved word; the tabs are only
        ' whitespace.
        conX.Execute(query)

        'CREATE CASHIER PAYMENT TABLE
        query = "CREATE TABLE SLPOSB (" & vbTab & "StoreCode" & vbTab & vbTab & "memo, TransDate" & vbTab & vbTab & "memo, " & _
            "PaymentType" & vbTab & "memo, TransBruto" & vbTab & "Double, " & _
            "DiscPrice" & vbTab & vbTab & "Double, ServCharge" & vbTab & "Double, " & _
            "GovTax" & vbTab & vbTab & "Double, TransNetto" & vbTab & "Double, " & _
            "SalesNo" & vbTab & vbTab & "memo, Covers" & vbTab & vbTab & "Double, " & _
            "FOCType" & vbTab & vbTab & "Double, ReceiptNo" & vbTab & vbTab & "memo, " & _
            "POSID" & vbTab & "        memo, TableNo       memo, " & _
            "TransSeq" & vbTab & vbTab & "Double " & _
            ") "
        ' 15 columns. The workbook insert in Kirim_Data fills all of them, while the database
        ' insert for SLPOSB leaves out covers, FOC flag and table and passes 12 values.
        conX.Execute(query)

        'CREATE CASHIER CATEGORY TABLE
        query = "CREATE TABLE SLPOSC (" & vbTab & "GroupCode" & vbTab & vbTab & "    memo, GroupName" & vbTab & vbTab & "    memo, " & _
            "DepartmentCode" & vbTab & "memo, DepartmentName" & vbTab & "memo " & _
        ") "
        conX.Execute(query)
    End Sub

    ''' <summary>
    ''' For each finished sale in the date range, the sold lines go to SLPOSA, the groups to SLPOSC
    ''' and the payments to SLPOSB, in both conn (database) and connX (workbook). SLPOSA and SLPOSC
    ''' use one statement for both targets; SLPOSB builds a separate statement for each.
    ''' </summary>
    Public Sub Kirim_Data(ByVal conn As ADODB.Connection, ByVal connX As ADODB.Connection, ByVal dari As Date, ByVal sampai As Date)
        Dim query As String
        Dim rs1 As New ADODB.Recordset, rs2 As New ADODB.Recordset, rs3 As New ADODB.Recordset, rs4 As New ADODB.Recordset
        ' SLPOSC is emptied in the database before the loop, so the group check further down
        ' starts empty and each group reaches the workbook once per run.
        query = "DELETE FROM SLPOSC "
        conn.Execute(query)

        Dim cust As String
        Dim lanjut As Boolean
        Dim box As Barang
        Dim scode As String 'Barang
        Dim disc As Double 'TransaksiDetail
        Dim qty As Double 'TransaksiDetail
        Dim Price As Double 'TransaksiDetail
        Dim Nama As String 'Barang
        Dim FOC As Integer 'TransaksiDetail
        ' Style 20 turns TANGGALOUT into yyyy-mm-dd text, and the range is compared as strings
        ' with both ends included, so Format_Date must return the same form. With dari = sampai =
        ' today, only sales closed today qualify.
        query = "SELECT * FROM TRANSAKSI T " & _
                "WHERE T.STATUSSELESAI = 1 " & _
                "AND CONVERT(VARCHAR(10),TANGGALOUT, 20) >= '" & Format_Date(dari) & "' " & _
                "AND CONVERT(VARCHAR(10),TANGGALOUT, 20) <= '" & Format_Date(sampai) & "' " & _
                "ORDER BY TRANSAKSI_ID "

        SQLCommand(conn, rs1, query)
        ' totP holds the NOSPLIT whose line totals were last read from SLPOSA.
        Dim totP As Double
        Dim tot, vTot As Double
        Dim discpot, nilpot, svc, ppn, node As Double
        Dim jmlx As Double
        Dim memo As String
        Dim jmlp As String
        Dim fc As Integer
        While Not rs1.EOF
            ' cust fills TableNo in every SLPOSA row of this sale.
            cust = Cari_Nama(conn, "MEJA", "NOMOR", rs1.Fields("MEJA_ID").Value)
            ' lanjut stays True only when the sale has a detail line with nonzero JUMLAH;
            ' otherwise no payment rows are written for it.
            lanjut = True

            ' Earlier database rows of this sale are removed so a rerun replaces them instead of
            ' duplicating them; the workbook is new each time.
            query = "DELETE FROM SLPOSA WHERE SALESNO = '" & rs1.Fields("TRANSAKSI_ID").Value & "' "
            conn.Execute(query)
            query = "DELETE FROM SLPOSB WHERE SALESNO = '" & rs1.Fields("TRANSAKSI_ID").Value & "' "
            conn.Execute(query)

            query = "SELECT * FROM TRANSAKSIDETAIL WHERE TRANSAKSI_ID = '" & rs1.Fields("TRANSAKSI_ID").Value & "' AND JUMLAH <> 0 "
            SQLCommand(conn, rs2, query)
            If rs2.EOF Then lanjut = False
            While Not rs2.EOF

                box = New Barang(conn, rs2.Fields("BARANG_ID").Value)
                scode = box.Barcode

                qty = IA(rs2.Fields("jumlah").Value)
                Price = IA(rs2.Fields("harga").Value)
                ' A negative quantity also negates the price, e.g. jumlah -2 and harga 15000 give
                ' TransQty -2 and TransBruto -15000.
                If qty < 0 Then
                    Price = Price * -1
                End If
                FOC = IA(rs2.Fields("statusfoc").Value)
                ' diskon is a percentage. The DiscPrice column receives disc / 100 * Price, so 10
                ' and 15000 give 1500.
                disc = IA(rs2.Fields("diskon").Value)
                Nama = box.Nama

                'jika paket
                query = "select statuspaket from masterbarang where masterbarang_id = '" & box.MasterBarang_ID & "' "
                SQLCommand(conn, rs3, query)
                ' For a package, the first visible main component (by TransaksiPaketDetail_ID)
                ' supplies the name, barcode, quantity, price, FOC and discount. box still holds
                ' the package itself, so the group written is the package's.
                If IA(rs3.Fields("statuspaket").Value) = 1 Then
                    query = "select nama, barcode, td.jumlah, td.harga, diskon, statusfoc from TransaksiPaketDetail td " & _
                    "left join barang on td.barang_id = barang.barang_id " & _
                    "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                    "where transaksidetail_id = '" & rs2.Fields("transaksidetail_id").Value & "' " & _
                    "and statusvisible = 1 and statusmain = 1 " & _
                    "order by TransaksiPaketDetail_ID "
                    SQLCommand(conn, rs3, query)
                    If Not rs3.EOF Then
                        Nama = IP(rs3.Fields("nama").Value)
                        scode = IP(rs3.Fields("barcode").Value)

                        qty = Angka(IA(rs3.Fields("jumlah").Value))

                        Price = Angka(IA(rs3.Fields("harga").Value))
                        If qty < 0 Then
                            Price = Price * -1
                        End If
                        FOC = IA(rs3.Fields("statusfoc").Value)
                        disc = Angka(IA(rs3.Fields("diskon").Value))
                    End If
                End If

                ' ReceiptNo is TRANSAKSI_ID & "." & NOSPLIT, e.g. 1234.1. The payment part sums
                ' SLPOSA by this value. TransSeq is always 1 and Department always '000'.
                query = "INSERT INTO SLPOSA VALUES ('" & GID & "','" & Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "") & "','" & _
                        SqlText(scode) & "','" & SqlText(Nama) & "'," & _
                        qty & "," & Price & "," & disc / 100 * Price & ",'Y','" & rs1.Fields("TRANSAKSI_ID").Value & "'," & _
                        IA(rs1.Fields("JUMLAHORANG").Value) & "," & FOC & ",'" & rs1.Fields("TRANSAKSI_ID").Value & "." & rs2.Fields("NOSPLIT").Value & "','" & _
                        rs1.Fields("NOMESIN").Value & "','" & SqlText(cust) & "',1,'" & Grup_ID(conn, box.Grup) & "','000')"

                conn.Execute(query)
                connX.Execute(query)
                'Grup
                query = "SELECT * FROM SLPOSC WHERE GROUPNAME = '" & SqlText(box.Grup) & "' "
                SQLCommand(conn, rs3, query)
                If rs3.EOF Then
                    query = "INSERT INTO SLPOSC VALUES ('" & Grup_ID(conn, box.Grup) & "','" & SqlText(box.Grup) & "','000','')"
                    conn.Execute(query)
                    connX.Execute(query)
                End If

                'varian
                query = "select td.jumlah, td.barang_id, harga, diskon, statusfoc from TransaksiPaketDetail td " & _
                "left join barang on td.barang_id = barang.barang_id " & _
                "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id " & _
                "where transaksidetail_id = '" & rs2.Fields("transaksidetail_id").Value & "' " & _
                "and TRANSAKSI_ID = '" & rs1.Fields("TRANSAKSI_ID").Value & "' " & _
                "and statusvisible = 1 and harga <> 0 and statusmain <> 1 "
                SQLCommand(conn, rs3, query)
                While Not rs3.EOF
                    box = New Barang(conn, rs3.Fields("BARANG_ID").Value)
                    query = "INSERT INTO SLPOSA VALUES ('" & GID & "','" & Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "") & "','" & _
                        SqlText(box.Barcode) & "','" & SqlText(box.Nama) & "'," & _
                        IA(rs3.Fields("JUMLAH").Value) & "," & IA(rs3.Fields("harga").Value) & "," & _
                        IA(rs3.Fields("DISKON").Value) / 100 * IA(rs3.Fields("harga").Value) & ",'Y','" & rs1.Fields("TRANSAKSI_ID").Value & "'," & _
                        IA(rs1.Fields("JUMLAHORANG").Value) & "," & IA(rs3.Fields("STATUSFOC").Value) & ",'" & rs1.Fields("TRANSAKSI_ID").Value & "." & rs2.Fields("NOSPLIT").Value & "','" & _
                        rs1.Fields("NOMESIN").Value & "','" & SqlText(cust) & "',1,'" & Grup_ID(conn, box.Grup) & "','000')"
                    conn.Execute(query)
                    connX.Execute(query)
                    query = "SELECT * FROM SLPOSC WHERE GROUPNAME = '" & SqlText(box.Grup) & "' "
                    ' rs4 is used here because rs3 is the recordset being walked; reusing it would
                    ' replace the rows the loop is moving through.
                    SQLCommand(conn, rs4, query)
                    If rs4.EOF Then
                        query = "INSERT INTO SLPOSC VALUES ('" & Grup_ID(conn, box.Grup) & "','" & SqlText(box.Grup) & "','000','')"
                        conn.Execute(query)
                        connX.Execute(query)
                    End If
                    rs3.Move(1)
                End While
                rs2.Move(1)
            End While

            If lanjut Then
                ' Payments are summed per split and type and ordered by NOSPLIT, so all rows of
                ' one split come together. The totP check below relies on this.
                query = "SELECT TRANSAKSI_ID, NOSPLIT, TIPEPEMBAYARAN, SUM(JUMLAHBAYAR) JUMLAHBAYAR FROM PEMBAYARAN WHERE TRANSAKSI_ID = '" & rs1.Fields("TRANSAKSI_ID").Value & "' " & _
                "GROUP BY TRANSAKSI_ID, NOSPLIT, TIPEPEMBAYARAN ORDER BY NOSPLIT "
                SQLCommand(conn, rs2, query)
                ' -1 makes the first payment row always trigger the SLPOSA lookup.
                totP = -1
                'jika foc
                If rs2.EOF Then
                    query = "INSERT INTO SLPOSB VALUES ('" & GID & "','" & Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "") & "','" & _
                        "FOC',0,0,0,0,0,'" & rs1.Fields("TRANSAKSI_ID").Value & "','" & rs1.Fields("TRANSAKSI_ID").Value & ".0','" & rs1.Fields("NOMESIN").Value & "',1)"
                    conn.Execute(query)
                    query = "INSERT INTO SLPOSB VALUES ('" & GID & "','" & Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "") & "','" & _
                        "FOC',0,0,0,0,0,'" & rs1.Fields("TRANSAKSI_ID").Value & "'," & IA(rs1.Fields("JUMLAHORANG").Value) & _
                        ",1,'" & rs1.Fields("TRANSAKSI_ID").Value & ".0','" & IP(rs1.Fields("NOMESIN").Value) & "','" & SqlText(cust) & "',1)"
                    connX.Execute(query)
                End If

                While Not rs2.EOF
                    discpot = 0
                    nilpot = 0
                    ' discpot (sum of TRANSBRUTO) and nilpot (sum of DISCPRICE) are reset each row
                    ' and read only on the first row of a split. When a split is paid with cash
                    ' and card, only the first row returned carries that split's discount.
                    If totP <> IA(rs2.Fields("NOSPLIT").Value) Then
                        'utk bandingkan jika dari 1 kwitansi menjadi bbrp recspayment utk hitung disc
                        query = "SELECT SUM(TRANSBRUTO), SUM(DISCPRICE) FROM SLPOSA WHERE RECEIPTNO = '" & rs2.Fields("TRANSAKSI_ID").Value & "." & rs2.Fields("NOSPLIT").Value & "' "
                        SQLCommand(conn, rs3, query)
                        If Not rs3.EOF Then
                            discpot = IA(rs3.Fields(0).Value)
                            nilpot = IA(rs3.Fields(1).Value)
                        End If
                        totP = IA(rs2.Fields("NOSPLIT").Value)
                    End If
                    vTot = IA(rs2.Fields("JUMLAHBAYAR").Value)
                    ppn = 0
                    tot = 0
                    ' A zero payment falls back to gross minus discount of its split.
                    If vTot = 0 Then vTot = discpot - nilpot
                    ' Tax is taken out of the paid amount: 121000 with PPN1 10 gives ppn 110000
                    ' and tot 11000.
                    If IA(rs1.Fields("PPN1").Value) <> 0 Then
                        ppn = vTot / (1 + (IA(rs1.Fields("PPN1").Value) / 100))
                        tot = ppn * (IA(rs1.Fields("PPN1").Value) / 100)
                    Else
                        ppn = vTot
                    End If
                    svc = 0
                    node = 0
                    ' Service is then taken out of the tax-free amount: 110000 with SERVICE 10
                    ' gives svc 100000 and node 10000, so 121000 = 100000 + 10000 + 11000.
                    If IA(rs1.Fields("SERVICE").Value) <> 0 Then
                        svc = ppn / (1 + (IA(rs1.Fields("SERVICE").Value) / 100))
                        node = svc * (IA(rs1.Fields("SERVICE").Value) / 100)
                    Else
                        svc = ppn
                    End If
                    fc = 0
                    jmlx = 0
                    memo = ""
                    cust = ""
                    ' ToUpper makes the FOC prefix test case-insensitive; FOCType is 1 only when
                    ' the type starts with FOC.
                    If rs2.Fields("TIPEPEMBAYARAN").Value.ToString.ToUpper.IndexOf("FOC") = 0 Then fc = 1

                    ' cust is cleared above, so when this lookup finds no row the table stays
                    ' empty in the sheet row.
                    query = "SELECT MEJA_ID, JUMLAHORANG, nomesin FROM TRANSAKSI WHERE TRANSAKSI_ID = '" & rs2.Fields("TRANSAKSI_ID").Value & "' "
                    SQLCommand(conn, rs3, query)
                    If Not rs3.EOF Then
                        jmlx = IA(rs3.Fields("JUMLAHORANG").Value)
                        memo = IP(rs3.Fields("NOMESIN").Value)
                        cust = Cari_Nama(conn, "MEJA", "NOMOR", rs3.Fields("MEJA_ID").Value)
                    End If

                    jmlp = rs2.Fields("TIPEPEMBAYARAN").Value
                    ' The payment type is cut to its first 20 characters.
                    If jmlp.Length > 20 Then jmlp = jmlp.Substring(0, 20)
                    ' TransBruto is svc + nilpot, i.e. the amount before service and tax with the
                    ' discount added back. Continuing the example with nilpot 5000, TransBruto is
                    ' 105000 and TransNetto is 121000.
                    query = "INSERT INTO SLPOSB VALUES ('" & GID & "','" & Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "") & "','" & _
                        SqlText(jmlp) & "'," & svc + nilpot & "," & nilpot & "," & node & "," & tot & "," & vTot & ",'" & rs1.Fields("TRANSAKSI_ID").Value & "','" & rs1.Fields("TRANSAKSI_ID").Value & "." & rs2.Fields("NOSPLIT").Value & "','" & rs1.Fields("NOMESIN").Value & "',1)"
                    conn.Execute(query)
                    query = "INSERT INTO SLPOSB VALUES ('" & GID & "','" & Format_Date(CDate(rs1.Fields("TANGGALOUT").Value)).Replace("-", "") & "','" & _
                        SqlText(jmlp) & "'," & svc + nilpot & "," & nilpot & "," & node & "," & tot & "," & vTot & ",'" & rs1.Fields("TRANSAKSI_ID").Value & "'," & jmlx & "," & fc & ",'" & rs1.Fields("TRANSAKSI_ID").Value & "." & rs2.Fields("NOSPLIT").Value & "','" & SqlText(memo) & "','" & SqlText(cust) & "',1)"
                    connX.Execute(query)
                    rs2.Move(1)
                End While
            End If
            rs1.Move(1)
        End While
       
    End Sub

    ''' <summary>
    ''' The code is GID &amp; "-" &amp; the 1-based position of the group in the unordered grup
    ''' rows, e.g. GID-3 for the third row. A name that is not found gives "". Without an ORDER BY,
    ''' the number follows the order in which the server returns the rows.
    ''' </summary>
    Private Function Grup_ID(ByVal conn As ADODB.Connection, ByVal Grup As String) As String
        Dim query As String
        Dim rs As New ADODB.Recordset
        Dim i As Integer
        i = 1
        query = "select * from grup "
        SQLCommand(conn, rs, query)
        While Not rs.EOF
            If rs.Fields("grup").Value = Grup Then Exit While
            rs.Move(1)
            i = i + 1
        End While
        If rs.EOF Then
            Return ""
        Else
            Return GID & "-" & i
        End If
    End Function

    ''' <summary>
    ''' Doubles each single quote so text can sit inside '...' literals, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function
End Module
