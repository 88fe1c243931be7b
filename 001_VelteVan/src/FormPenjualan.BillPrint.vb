' Builds and prints a customer bill for one transaction, optionally limited to one split. Item
' lines are read through conn, flattened into the temporary PRINT table on conn_temp with matching
' lines merged, and payment lines are written to PRINT2. Header, branch, payment and change values
' are passed as parameters to a ReportBon report, which is bound to CRViewer1 and printed through
' CetakBon. PRINT and PRINT2 are emptied before any rows are written, so they hold only the bill
' being built.
Imports System.Data.SqlClient
Imports System.Math
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

Partial Public Class FormPenjualan
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' NoID selects the transaction. An empty NoSplit prints every item of the transaction, while a
    ''' non-empty one limits the items to that split.
    ''' </summary>
    Sub PrintBill(ByVal NoID As String, ByVal NoSplit As String)
        Dim rs As New ADODB.Recordset
        Dim rs1 As New ADODB.Recordset
        Dim rs2 As New ADODB.Recordset

        ' harga is the unit price after the percentage discount, forced to 0 for free-of-charge
        ' lines, and diskon is the discount amount per unit. For example, a price of 20000 with
        ' diskon 10 gives harga 18000 and diskon 2000.
        query = "select masterbarang.nama, statuspaket, transaksidetail_id, transaksidetail.jumlah, statusfoc, case when statusfoc = 1 then 0 else harga * (1 - (diskon/100)) end harga, " & _
            "(diskon/100 * harga) as diskon, catatan from transaksidetail left join barang on transaksidetail.barang_id = barang.barang_id " & _
            "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where transaksi_id = '" & Replace(NoID, "'", "''") & "' "
        If NoSplit <> "" Then query = query & "and nosplit = '" & Replace(NoSplit, "'", "''") & "' "
        query = query & "order by transaksidetail_id "
        SQLCommand(conn, rs, query)
        ' The method leaves before the cursor changes and before the temporary tables are touched,
        ' so their earlier contents stay as they were.
        If rs.EOF Then WarningMsgBox("Data can not be found") : Exit Sub
        Me.Cursor = Cursors.WaitCursor

        ' Both temporary tables are cleared so rows from a previous bill cannot be merged into
        ' this one.
        query = "DELETE FROM PRINT"
        conn_temp.Execute(query)

        query = "DELETE FROM PRINT2"
        conn_temp.Execute(query)

        cc = New ReportBon
        cc.Refresh()

        TextTipePrint.Text = "BILL"
        TextIDPrint.Text = NoID

        ' urut numbers every row inserted into PRINT. urut2 numbers only the top-level item lines,
        ' and component rows store 0 in that position.
        Dim urut As Integer = 1
        Dim urut2 As Integer = 1
        Dim tot As Integer = 0
        Dim nama As String
        Dim namatotal As String
        Dim jmlpaket As Double
        Dim harga As Double
        Dim jumlah As Double
        Dim totalrp As Double
        If Not rs.EOF Then
            Do Until rs.EOF
                jumlah = IA(rs.Fields("jumlah").Value)
                harga = IA(rs.Fields("harga").Value)
                ' totalrp is the line's total discount. Quantity 3 at 2000 discount per unit gives
                ' 6000.
                totalrp = jumlah * IA(rs.Fields("diskon").Value)
                nama = IP(rs.Fields("nama").Value)
                namatotal = IP(rs.Fields("nama").Value)
                ' For a package, the printed name, quantity and price come from its main component
                ' rather than from the package row itself.
                If IA(rs.Fields("statuspaket").Value) = 1 Then
                    query = "select nama, td.jumlah, td.harga * (1 - (td.diskon/100)) harga, (td.diskon/100 * td.harga) as diskon, statusfoc from TransaksiPaketDetail td left join barang on td.barang_id = barang.barang_id " & _
                        "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' " & _
                        "and statusvisible = 1 and statusmain = 1 " & _
                        "order by TransaksiPaketDetail_ID "
                    SQLCommand(conn, rs1, query)
                    If Not rs1.EOF Then
                        namatotal = IP(rs1.Fields("nama").Value)
                        ' nama becomes a grouping key made from the main component's name and the
                        ' package row's statusfoc. The remaining components' names and flags are
                        ' appended to it below.
                        nama = IP(rs1.Fields("nama").Value) & IA(rs.Fields("statusfoc").Value)
                        jumlah = Angka(IA(rs1.Fields("jumlah").Value))
                        ' If the main component is free of charge, the package line prints with a
                        ' zero price and no discount.
                        If IA(rs1.Fields("statusfoc").Value) <> 1 Then
                            harga = Angka(IA(rs1.Fields("harga").Value))
                            totalrp = jumlah * IA(rs1.Fields("diskon").Value)
                        Else
                            harga = 0
                            totalrp = 0
                        End If
                    End If

                    ' Sorting the extra components by name keeps the key independent of entry
                    ' order. A package with the same main item and the same extras therefore
                    ' produces the same nama and merges with an earlier line, while different
                    ' extras keep the packages apart.
                    query = "select nama, statusfoc from TransaksiPaketDetail td left join barang on td.barang_id = barang.barang_id " & _
                        "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' " & _
                        "and statusvisible = 1 and (harga <> 0 or statusopenitem = 1) and statusmain <> 1 " & _
                        "order by nama "
                    SQLCommand(conn, rs1, query)
                    Do Until rs1.EOF
                        nama = nama & IP(rs1.Fields("nama").Value) & IA(rs1.Fields("statusfoc").Value)
                        rs1.Move(1)
                    Loop
                End If

                ' A line matches an existing PRINT row only if the displayed name, the grouping
                ' key and the free-of-charge flag are all equal. Paid and free copies of the same
                ' item therefore stay on separate lines.
                query = "select field20 from print where field01 = '" & Replace(namatotal, "'", "''") & "' " & _
                    "and field03 = '" & Replace(nama, "'", "''") & "' " & _
                    "and field18 = " & IA(rs.Fields("statusfoc").Value) & " "
                SQLCommand(conn_temp, rs2, query)
                If rs2.EOF Then
                    query = "insert into print values ('" & Replace(namatotal, "'", "''") & _
                                "','','" & Replace(nama, "'", "''") & _
                                "','','','','','','','','','','','', " & jumlah & ",0," & harga & "," & _
                                IA(rs.Fields("statusfoc").Value) & "," & urut2 & "," & urut & ")"
                    conn_temp.Execute(query)
                    urut = urut + 1
                    urut2 = urut2 + 1
                Else
                    ' A matching line only raises the stored quantity in field15. The quantity
                    ' added is the detail row's own jumlah, even when a package line was inserted
                    ' with its main component's quantity.
                    query = "update print set field15 = field15 + " & IA(rs.Fields("jumlah").Value) & " " & _
                        "where field20 = " & rs2.Fields("field20").Value & " "
                    conn_temp.Execute(query)
                End If

                tot = tot + totalrp

                ' The visible priced or open components of the current detail row are listed as
                ' indented rows under their parent. The query runs for every detail row, not only
                ' for rows flagged as packages.
                query = "select td.jumlah, nama, harga * (1 - (diskon/100)) as harga, (diskon/100 * harga) as diskon, statusfoc from TransaksiPaketDetail td left join barang on td.barang_id = barang.barang_id " & _
                    "left join masterbarang on barang.masterbarang_id = masterbarang.masterbarang_id where transaksidetail_id = '" & rs.Fields("transaksidetail_id").Value & "' " & _
                    "and statusvisible = 1 and (harga <> 0 or statusopenitem = 1) and statusmain <> 1 "
                SQLCommand(conn, rs1, query)
                Do Until rs1.EOF
                    harga = IA(rs1.Fields("harga").Value)
                    totalrp = IA(rs1.Fields("jumlah").Value) * IA(rs1.Fields("diskon").Value)
                    If IA(rs1.Fields("statusfoc").Value) = 1 Then
                        harga = 0
                        totalrp = 0
                    End If

                    ' A component row is keyed by its own name in field02 plus the parent's key in
                    ' field03. The same component under two different parent lines is therefore
                    ' kept twice.
                    query = "select field20 from print where field02 = '" & Replace(IP(rs1.Fields("nama").Value), "'", "''") & "' " & _
                        "and field03 = '" & Replace(nama, "'", "''") & "' " & _
                        "and field18 = " & IA(rs1.Fields("statusfoc").Value) & " "
                    SQLCommand(conn_temp, rs2, query)
                    If rs2.EOF Then
                        ' field01 is left empty so the row prints as a sub-line, and field03
                        ' carries the parent's nama to tie it to that parent.
                        query = "insert into print values ('','" & Replace(IP(rs1.Fields("nama").Value), "'", "''") & "','" & Replace(nama, "'", "''") & "','','','','','','','','','','',''," & _
                            IA(rs1.Fields("jumlah").Value) & ",0," & harga & "," & IA(rs1.Fields("statusfoc").Value) & ",0," & urut & ")"
                        conn_temp.Execute(query)
                        urut = urut + 1
                    Else
                        ' As with parent lines, a repeated component adds the detail row's
                        ' quantity rather than its own quantity.
                        query = "update print set field15 = field15 + " & IA(rs.Fields("jumlah").Value) & " " & _
                            "where field20 = " & rs2.Fields("field20").Value & " "
                        conn_temp.Execute(query)
                    End If

                    rs1.Move(1)
                    tot = tot + totalrp
                Loop
                rs.Move(1)
            Loop
        End If

        ' The same nd and pd objects are reused for every report parameter. Each block sets the
        ' value, adds nd and applies the collection to one named parameter.
        Dim nd As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim pd As New CrystalDecisions.Shared.ParameterValues
        nd.Value = NoID
        pd.Add(nd)
        cc.DataDefinition.ParameterFields("ID").ApplyCurrentValues(pd)

        ' The first row is read without an EOF check, so the transaction header is expected to
        ' exist whenever detail rows were found.
        query = "select transaksi.*, karyawan.nama karyawan from transaksi left join karyawan on transaksi.karyawan_id = karyawan.karyawan_id where transaksi_id = '" & Replace(NoID, "'", "''") & "' "
        SQLCommand(conn, rs1, query)
        nd.Value = IP(rs1.Fields("karyawan").Value)
        pd.Add(nd)
        cc.DataDefinition.ParameterFields("PIC").ApplyCurrentValues(pd)
        nd.Value = rs1.Fields("idhari").Value
        pd.Add(nd)
        cc.DataDefinition.ParameterFields("Meja").ApplyCurrentValues(pd)

        ' The customer name comes from the form's label, not from the transaction row.
        nd.Value = LabelNamaC.Text
        pd.Add(nd)
        cc.DataDefinition.ParameterFields("Nama").ApplyCurrentValues(pd)

        nd.Value = rs1.Fields("service").Value
        pd.Add(nd)
        cc.DataDefinition.ParameterFields("service1").ApplyCurrentValues(pd)

        nd.Value = rs1.Fields("PPN1").Value
        pd.Add(nd)
        cc.DataDefinition.ParameterFields("PPN").ApplyCurrentValues(pd)

        ' keterangan starts from the transaction's note. A card reference may be appended to it
        ' further down before it is passed on.
        Dim keterangan As String = ""
        If IP(rs1.Fields("keterangan").Value) <> "" Then
            keterangan = IP(rs1.Fields("keterangan").Value)
        End If

        ' Any statusdinein value other than 1 prints as Take Away.
        If rs1.Fields("statusdinein").Value = 1 Then
            nd.Value = "Dine In"
        Else
            nd.Value = "Take Away"
        End If
        pd.Add(nd)
        cc.DataDefinition.ParameterFields("DineIn").ApplyCurrentValues(pd)

        ' Only the first row of master is used.
        query = "select PrintIDKasir from master "
        SQLCommand(conn, rs1, query)
        nd.Value = IA(rs1.Fields("PrintIDKasir").Value)
        pd.Add(nd)
        cc.DataDefinition.ParameterFields("PrintIDKasir").ApplyCurrentValues(pd)

        Dim info As String = ""
        Dim infobwh As String = ""
        ' The header block joins Name, Address, City, Phone and Email on separate lines, skipping
        ' blank fields, and the footer joins Info1 and Info2 the same way. With no branch row,
        ' both parameters stay empty.
        query = "select * from branch "
        SQLCommand(conn, rs, query)
        If Not rs.EOF Then
            info = IP(rs.Fields("Name").Value)
            If IP(rs.Fields("Address").Value) <> "" Then
                If info.Length > 0 Then
                    info = info & vbNewLine
                End If
                info = info & IP(rs.Fields("Address").Value)
            End If
            If IP(rs.Fields("City").Value) <> "" Then
                If info.Length > 0 Then
                    info = info & vbNewLine
                End If
                info = info & IP(rs.Fields("City").Value)
            End If
            If IP(rs.Fields("Phone").Value) <> "" Then
                If info.Length > 0 Then
                    info = info & vbNewLine
                End If
                info = info & IP(rs.Fields("Phone").Value)
            End If
            If IP(rs.Fields("Email").Value) <> "" Then
                If info.Length > 0 Then
                    info = info & vbNewLine
                End If
                info = info & IP(rs.Fields("Email").Value)
            End If

            If IP(rs.Fields("Info1").Value) <> "" Then
                If infobwh.Length > 0 Then
                    infobwh = infobwh & vbNewLine
                End If
                infobwh = infobwh & IP(rs.Fields("Info1").Value)
            End If
            If IP(rs.Fields("Info2").Value) <> "" Then
                If infobwh.Length > 0 Then
                    infobwh = infobwh & vbNewLine
                End If
                infobwh = infobwh & IP(rs.Fields("Info2").Value)
            End If
        End If

        nd.Value = info
        pd.Add(nd)
        cc.DataDefinition.ParameterFields("Info").ApplyCurrentValues(pd)

        nd.Value = infobwh
        pd.Add(nd)
        cc.DataDefinition.ParameterFields("InfoBawah").ApplyCurrentValues(pd)

        Dim temp As String
        Dim bayar As Double = 0

        ' Payments are grouped by type and only positive amounts are counted. A type paid more
        ' than once shows its count, e.g. "X   [2]". Unlike the item query, an empty NoSplit
        ' matches only payments with nosplit 0 (SQL Server reads '' as 0), those taken on All or Un-Grup.
        query = "select TipePembayaran, SUM(JumlahBayar) as JumlahBayar, COUNT(*) as jml from Pembayaran where transaksi_id = '" & Replace(NoID, "'", "''") & "' and nosplit = '" & Replace(NoSplit, "'", "''") & "' and jumlahbayar > 0 group by tipepembayaran "
        SQLCommand(conn, rs1, query)
        temp = ""
        Do Until rs1.EOF
            temp = IP(rs1.Fields("TipePembayaran").Value)
            If IA(rs1.Fields("jml").Value) > 1 Then
                temp = temp & "   [" & IA(rs1.Fields("jml").Value) & "]"
            End If
            ' Each payment type becomes one PRINT2 row carrying its summed positive amount. bayar
            ' totals these amounts for the Bayar parameter.
            query = "insert into print2 values ('" & Replace(temp, "'", "''") & "','" & "','','','','','','','','','','','','',0,0," & IA(rs1.Fields("JumlahBayar").Value) & ",0,0,0)"
            conn_temp.Execute(query)
            bayar = bayar + IA(rs1.Fields("JumlahBayar").Value)
            rs1.Move(1)
        Loop

        nd.Value = bayar
        pd.Add(nd)
        cc.DataDefinition.ParameterFields("Bayar").ApplyCurrentValues(pd)

        ' When no positive payment exists, the first payment that has a card number is added to
        ' the note as type [number], so a card-only settlement still shows on the bill.
        If bayar = 0 Then
            query = "select tipepembayaran, nomorkartu from Pembayaran where transaksi_id = '" & Replace(NoID, "'", "''") & "' and nosplit = '" & Replace(NoSplit, "'", "''") & "' and nomorkartu <> '' "
            SQLCommand(conn, rs1, query)
            If Not rs1.EOF Then
                If keterangan <> "" Then
                    keterangan = keterangan & vbNewLine
                End If
                keterangan = keterangan & rs1.Fields("tipepembayaran").Value & " [" & rs1.Fields("nomorkartu").Value & "] "
            End If
        End If

        nd.Value = keterangan
        pd.Add(nd)
        cc.DataDefinition.ParameterFields("Keterangan").ApplyCurrentValues(pd)

        ' Negative payment amounts represent change. Only the first type group is used: CASH is
        ' labelled Change, any other type keeps its own name, and the amount is negated to print
        ' as a positive figure.
        query = "select TipePembayaran, SUM(JumlahBayar) as JumlahBayar from Pembayaran where transaksi_id = '" & Replace(NoID, "'", "''") & "' and nosplit = '" & Replace(NoSplit, "'", "''") & "' and jumlahbayar < 0 group by tipepembayaran "
        SQLCommand(conn, rs1, query)
        If Not rs1.EOF Then
            If IP(rs1.Fields("tipepembayaran").Value) = "CASH" Then
                nd.Value = "Change"
            Else
                nd.Value = IP(rs1.Fields("tipepembayaran").Value)
            End If
            pd.Add(nd)
            cc.DataDefinition.ParameterFields("ChangeStr").ApplyCurrentValues(pd)

            nd.Value = IA(rs1.Fields("JumlahBayar").Value) * -1
            pd.Add(nd)
            cc.DataDefinition.ParameterFields("ChangeJml").ApplyCurrentValues(pd)
        Else
            nd.Value = ""
            pd.Add(nd)
            cc.DataDefinition.ParameterFields("ChangeStr").ApplyCurrentValues(pd)
            nd.Value = 0
            pd.Add(nd)
            cc.DataDefinition.ParameterFields("ChangeJml").ApplyCurrentValues(pd)
        End If

        ' PRINT and then PRINT2 are each read through to the end before the report is bound to the
        ' viewer.
        query = "SELECT * FROM PRINT"
        SQLCommand(conn_temp, rs1, query)
        Do Until rs1.EOF
            rs1.Move(1)
        Loop

        query = "SELECT * FROM PRINT2"
        SQLCommand(conn_temp, rs1, query)
        Do Until rs1.EOF
            rs1.Move(1)
        Loop

        ' The report is attached to the viewer before printing, and the wait cursor is restored
        ' only after CetakBon returns.
        CRViewer1.ReportSource = cc
        CetakBon()
        Me.Cursor = Cursors.Default
    End Sub
End Class
